/*
 * Declares the interface types that callers name and construct to reach the report engine's COM
 * objects. Each is an empty ComImport interface whose members all come from the dispatch interface
 * it extends. Its CoClass attribute lets C# compile new Application() into creating an
 * ApplicationClass and casting it to Application. Report and Window also extend event interfaces,
 * so handlers attach through the same variable that calls the methods. Casting a COM object to one
 * of these types queries it for the Guid shown, so each Guid has to stay equal to the Guid of its
 * base dispatch interface.
 */
namespace CRPEAuto
{
    using System.Runtime.InteropServices;

    // Coclass interfaces: each names its dispatch interface and, through CoClass, the class that
    // "new" on the interface creates. The Guid is the dispatch interface's.
    [ComImport, Guid("66589881-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(ApplicationClass))]
    public interface Application : ICRApplication
    {
    }

    /// <summary>
    /// Areas adds nothing to ICRAreas, and because ICRAreas extends IEnumerable, a foreach over an
    /// Areas value uses the DispId -4 enumerator declared there.
    /// </summary>
    [ComImport, Guid("665898D1-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(AreasClass))]
    public interface Areas : ICRAreas
    {
    }

    [ComImport, Guid("66589B91-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(CrossTabGroupsClass))]
    public interface CrossTabGroups : ICRCrossTabGroups
    {
    }

    /// <summary>
    /// This Guid, 66589941-…, matches ICRDatabase, while DatabaseClass, named by CoClass, carries
    /// 66589940-…. The same pairing, differing only in that digit, holds for every coclass in the
    /// database wrapper file and its interface here.
    /// </summary>
    [ComImport, Guid("66589941-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(DatabaseClass))]
    public interface Database : ICRDatabase
    {
    }

    [ComImport, Guid("66589C21-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(DatabaseTableClass))]
    public interface DatabaseTable : ICRDatabaseTable
    {
    }

    [ComImport, Guid("66589C51-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(DatabaseFieldDefinitionsClass))]
    public interface DatabaseFieldDefinitions : ICRDatabaseFieldDefinitions
    {
    }

    [ComImport, Guid("66589C31-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(DatabaseLinksClass))]
    public interface DatabaseLinks : ICRDatabaseLinks
    {
    }

    [ComImport, Guid("66589C41-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(DatabaseParametersClass))]
    public interface DatabaseParameters : ICRDatabaseParameters
    {
    }

    [ComImport, Guid("66589981-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(FormulaFieldDefinitionClass))]
    public interface FormulaFieldDefinition : ICRFormulaFieldDefinition
    {
    }

    [ComImport, Guid("66589A01-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(FormulaFieldDefinitionsClass))]
    public interface FormulaFieldDefinitions : ICRFormulaFieldDefinitions
    {
    }

    [ComImport, Guid("66589BA1-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(FieldDefinitionsClass))]
    public interface FieldDefinitions : ICRFieldDefinitions
    {
    }

    [ComImport, Guid("66589A51-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(ExportOptionsClass))]
    public interface ExportOptions : ICRExportOptions
    {
    }

    [ComImport, Guid("665899D1-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(DatabaseTablesClass))]
    public interface DatabaseTables : ICRDatabaseTables
    {
    }

    [ComImport, Guid("66589B51-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(EmbeddedFieldsClass))]
    public interface EmbeddedFields : ICREmbeddedFields
    {
    }

    [ComImport, Guid("66589901-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(SectionClass))]
    public interface Section : ICRSection
    {
    }

    [ComImport, Guid("665898F1-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(SectionsClass))]
    public interface Sections : ICRSections
    {
    }

    [ComImport, Guid("66589951-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(SortFieldsClass))]
    public interface SortFields : ICRSortFields
    {
    }

    /// <summary>
    /// The base interface is IRSubreportLinks, used as declared, and this Guid has to match that
    /// interface's Guid for casts to succeed.
    /// </summary>
    [ComImport, Guid("66589BB1-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(SubreportLinksClass))]
    public interface SubreportLinks : IRSubreportLinks
    {
    }

    [ComImport, Guid("66589B81-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(SummaryFieldDefinitionsClass))]
    public interface SummaryFieldDefinitions : ICRSummaryFieldDefinitions
    {
    }

    [ComImport, Guid("66589BD1-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(TabStopsClass))]
    public interface TabStops : ICRTabStops
    {
    }

    [ComImport, Guid("66589931-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(TextObjectClass))]
    public interface TextObject : ICRTextObject
    {
    }

    [ComImport, Guid("665898A1-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(ViewClass))]
    public interface View : ICRView
    {
    }

    [ComImport, Guid("665898B1-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(ViewsClass))]
    public interface Views : ICRViews
    {
    }

    /// <summary>
    /// Besides ICRWindow it extends _DWindowEvents_Event, so the window's events are added and
    /// removed on the same Window reference. The callbacks reach handlers through
    /// _DWindowEvents_SinkHelper.
    /// </summary>
    [ComImport, Guid("665898C1-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(WindowClass))]
    public interface Window : ICRWindow, _DWindowEvents_Event
    {
    }

    [ComImport, Guid("66589CC1-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(PageClass))]
    public interface Page : ICRPage
    {
    }

    /// <summary>
    /// PageEngine, PageGenerator, Pages and Page follow the same pattern, each pairing one ICR
    /// dispatch interface with the coclass that new creates.
    /// </summary>
    [ComImport, Guid("66589C91-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(PageEngineClass))]
    public interface PageEngine : ICRPageEngine
    {
    }

    [ComImport, Guid("66589CA1-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(PageGeneratorClass))]
    public interface PageGenerator : ICRPageGenerator
    {
    }

    [ComImport, Guid("66589CB1-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(PagesClass))]
    public interface Pages : ICRPages
    {
    }

    [ComImport, Guid("66589B41-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(ParagraphsClass))]
    public interface Paragraphs : ICRParagraphs
    {
    }

    [ComImport, Guid("665899C1-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(ParameterFieldDefinitionClass))]
    public interface ParameterFieldDefinition : ICRParameterFieldDefinition
    {
    }

    [ComImport, Guid("66589A11-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(ParameterFieldDefinitionsClass))]
    public interface ParameterFieldDefinitions : ICRParameterFieldDefinitions
    {
    }

    /// <summary>
    /// Through _DReportEvents_Event, Start, Stop and ReadingRecords handlers attach here.
    /// _DReportEvents_EventProvider, which implements that interface, gives each added handler its
    /// own sink and connects to the engine only on the first add.
    /// </summary>
    [ComImport, Guid("66589891-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(ReportClass))]
    public interface Report : ICRReport, _DReportEvents_Event
    {
    }

    /// <summary>
    /// ReportObjects only forwards to its dispatch base, so any member callers use is declared on
    /// ICRReportObjects.
    /// </summary>
    [ComImport, Guid("66589911-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(ReportObjectsClass))]
    public interface ReportObjects : ICRReportObjects
    {
    }
}
