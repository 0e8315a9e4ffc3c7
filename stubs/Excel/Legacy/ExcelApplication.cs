// Stand-in for the older Excel interop assembly ("Excel" namespace) that upgraded VB6 code names.
// Kept in its own assembly: a root namespace "Excel" would clash with the files that import
// "Excel = Microsoft.Office.Interop.Excel".
namespace Excel
{
    /// <summary>The older interop's application type, as upgraded VB6 code names it.</summary>
    public interface _ExcelApplication { }
    public class _ExcelApplicationClass : Microsoft.Office.Interop.Excel.ApplicationClass, _ExcelApplication { }
}
