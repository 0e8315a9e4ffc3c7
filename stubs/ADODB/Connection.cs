// Stand-in for the ADO (ActiveX Data Objects) COM library's interop assembly (ADODB), which cannot be had
// here. ResReport's launcher creates an ADODB.Connection and never uses it; no member is called, so
// the connection has none.
namespace ADODB
{
    public class Connection
    {
    }
}
