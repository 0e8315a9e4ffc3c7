/*
 * Wraps a COM report class that also raises events. Its methods forward to the COM object to add
 * and delete groups, preview, export, print, save and read records. ComSourceInterfaces ties
 * Start, Stop and ReadingRecords to the COM object's _DReportEvents source interface, so handlers
 * added to those events are called back when the COM object fires them.
 */
namespace CRPEAuto
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// FCanCreate lets callers construct the class with new, which creates the COM object
    /// identified by the Guid.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), ComSourceInterfaces("CRPEAuto._DReportEvents\0\0"), ComImport, Guid("66589890-8F68-11D0-AA69-00A0C9274B91"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class ReportClass : ICRReport, Report, _DReportEvents_Event
    {
        /// <summary>
        /// ConditionField is a VARIANT, so any field value the COM side accepts can be passed
        /// alongside the group number, condition and sort direction.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x1f)]
        public virtual extern void AddGroup(short GroupNumber, [MarshalAs(UnmanagedType.Struct)] object ConditionField, CRGroupCondition Condition, CRSortDirection SortDirection);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x20)]
        public virtual extern void DeleteGroup(short GroupNumber);
        /// <summary>
        /// Every parameter is an optional VARIANT, so callers may pass only the ones they need. The
        /// result is an IDispatch object.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x21)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Preview([MarshalAs(UnmanagedType.Struct), Optional] object Title, [MarshalAs(UnmanagedType.Struct), Optional] object Left, [MarshalAs(UnmanagedType.Struct), Optional] object Top, [MarshalAs(UnmanagedType.Struct), Optional] object Width, [MarshalAs(UnmanagedType.Struct), Optional] object Height, [MarshalAs(UnmanagedType.Struct), Optional] object Style, [MarshalAs(UnmanagedType.Struct), Optional] object ParentWindow);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x22)]
        public virtual extern void Export([MarshalAs(UnmanagedType.Struct), Optional] object PromptUser);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x23)]
        public virtual extern void CancelPrinting();
        /// <summary>
        /// The subreport is chosen by name, passed as a BSTR, and returned as an IDispatch object.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x24)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object OpenSubreport([MarshalAs(UnmanagedType.BStr)] string SubreportName);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x25)]
        public virtual extern void DiscardSavedData();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x26)]
        public virtual extern void SelectPrinter([MarshalAs(UnmanagedType.BStr)] string DriverName, [MarshalAs(UnmanagedType.BStr)] string PrinterName, [MarshalAs(UnmanagedType.BStr)] string PortName);
        /// <summary>
        /// All five print options are optional VARIANTs, so a bare PrintOut() call leaves each of
        /// them unset and sends missing-argument markers.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x27)]
        public virtual extern void PrintOut([MarshalAs(UnmanagedType.Struct), Optional] object PromptUser, [MarshalAs(UnmanagedType.Struct), Optional] object NumberOfCopy, [MarshalAs(UnmanagedType.Struct), Optional] object Collated, [MarshalAs(UnmanagedType.Struct), Optional] object StartPageNumber, [MarshalAs(UnmanagedType.Struct), Optional] object StopPageNumber);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(40)]
        public virtual extern void ClearError();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x29)]
        public virtual extern void Save([MarshalAs(UnmanagedType.BStr)] string ReportFileName);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x2a)]
        public virtual extern void ReadRecords();
        /// <summary>
        /// These extern events have no managed add or remove body. Subscribing goes through the COM
        /// event interface, which connects the handler to the report's outgoing event calls.
        /// </summary>
        public virtual extern event _DReportEvents_StartEventHandler Start;
        public virtual extern event _DReportEvents_StopEventHandler Stop;
        public virtual extern event _DReportEvents_ReadingRecordsEventHandler ReadingRecords;
    }
}
