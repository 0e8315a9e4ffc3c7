/*
 * Declares the managed delegate types for the three report events, with parameter lists that match
 * Start, Stop and ReadingRecords on _DReportEvents, so handlers can be attached to those COM
 * events.
 */
using System.Runtime.InteropServices;

namespace CRPEAuto
{
    [ComVisible(false)]
    public delegate void _DReportEvents_ReadingRecordsEventHandler(int RecordsRead, int RecordsSelected, bool Cancelled, bool Done, [MarshalAs(UnmanagedType.Struct)] object ReportName);
    [ComVisible(false)]
    public delegate void _DReportEvents_StartEventHandler(CRPrintingDestination Destination, ref bool useDefault);
    [ComVisible(false)]
    public delegate void _DReportEvents_StopEventHandler(CRPrintingDestination Destination, CRPrintingProgress Status);
}
