/*
 * Declares the .NET events for two engine callback interfaces: the report's processing
 * notifications and the preview window's user actions. On each interface, the ComEventInterface
 * attribute names the COM source interface and the provider class that implements its events. A
 * handler added through one of these events therefore goes to that provider, which advises the
 * engine's connection point. Both interfaces are hidden in the type library and not visible to
 * COM, so COM clients do not see them.
 */
namespace CRPEAuto
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// The .NET events of the _DReportEvents source interface; _DReportEvents_EventProvider joins them to the
    /// engine's connection point.
    /// </summary>
    [ComEventInterface(typeof(_DReportEvents), typeof(_DReportEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface _DReportEvents_Event
    {
        /// <summary>
        /// The provider named in the attribute supplies the add and remove accessors for these
        /// three events.
        /// </summary>
        event _DReportEvents_StartEventHandler Start;
        event _DReportEvents_StopEventHandler Stop;
        event _DReportEvents_ReadingRecordsEventHandler ReadingRecords;
    }

    /// <summary>
    /// The .NET events of the _DWindowEvents source interface; _DWindowEvents_EventProvider joins them to the
    /// engine's connection point.
    /// </summary>
    [ComEventInterface(typeof(_DWindowEvents), typeof(_DWindowEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface _DWindowEvents_Event
    {
        /// <summary>
        /// There are twenty window events here. _DWindowEvents_EventProvider gives each its own add
        /// and remove, but all of them share one sink list and one connection point, so handlers on
        /// different events are counted together.
        /// </summary>
        event _DWindowEvents_ClosePrintWindowEventHandler ClosePrintWindow;
        event _DWindowEvents_ActivatePrintWindowEventHandler ActivatePrintWindow;
        event _DWindowEvents_ExportButtonClickedEventHandler ExportButtonClicked;
        event _DWindowEvents_FirstPageButtonClickedEventHandler FirstPageButtonClicked;
        event _DWindowEvents_LastPageButtonClickedEventHandler LastPageButtonClicked;
        event _DWindowEvents_PrevPageButtonClickedEventHandler PrevPageButtonClicked;
        event _DWindowEvents_NextPageButtonClickedEventHandler NextPageButtonClicked;
        event _DWindowEvents_PrintButtonClickedEventHandler PrintButtonClicked;
        event _DWindowEvents_CancelButtonClickedEventHandler CancelButtonClicked;
        event _DWindowEvents_DeactivatePrintWindowEventHandler DeactivatePrintWindow;
        event _DWindowEvents_CloseButtonClickedEventHandler CloseButtonClicked;
        event _DWindowEvents_SearchButtonClickedEventHandler SearchButtonClicked;
        event _DWindowEvents_PrintSetupButtonClickedEventHandler PrintSetupButtonClicked;
        event _DWindowEvents_RefreshButtonClickedEventHandler RefreshButtonClicked;
        event _DWindowEvents_ZoomLevelChangingEventHandler ZoomLevelChanging;
        event _DWindowEvents_GroupTreeButtonClickedEventHandler GroupTreeButtonClicked;
        event _DWindowEvents_DrillOnGroupEventHandler DrillOnGroup;
        event _DWindowEvents_DrillOnDetailEventHandler DrillOnDetail;
        event _DWindowEvents_ShowGroupEventHandler ShowGroup;
        event _DWindowEvents_RightMouseClickedEventHandler RightMouseClicked;
    }
}
