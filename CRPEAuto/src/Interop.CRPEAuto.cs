/*
 * Bridges COM connection-point events from a report object and its preview window into .NET
 * delegates. Each handler attached through the report event provider gets its own sink helper,
 * which is registered with the COM source through IConnectionPoint.Advise. The returned cookie is
 * kept on that helper so the same registration can later be passed to Unadvise. When the COM
 * source fires an event, it calls the matching method on every advised sink, and each sink
 * forwards the arguments to the delegate stored for that event, if it has one. The provider looks
 * up its connection point lazily on the first add and drops it when the last sink is removed, so
 * add and remove must pair up by delegate equality.
 */
namespace CRPEAuto
{
    /// <summary>
    /// Report Events
    /// </summary>
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class _DReportEvents_SinkHelper : _DReportEvents
    {
        /// <summary>
        /// Filled only by the provider's Start add accessor. A helper created there carries just
        /// this delegate, so its Stop and ReadingRecords slots stay null on that instance.
        /// </summary>
        public _DReportEvents_StartEventHandler m_StartDelegate;

        public _DReportEvents_StopEventHandler m_StopDelegate;

        public _DReportEvents_ReadingRecordsEventHandler m_ReadingRecordsDelegate;

        /// <summary>
        /// Cookie returned by IConnectionPoint.Advise for this sink. The remove accessors pass it
        /// to Unadvise to end exactly this sink's subscription. It stays zero until the provider
        /// sets it right after Advise.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Called by the COM source. useDefault is passed by reference so a handler can write a
        /// value back to the caller. With no delegate set, the call returns without touching
        /// useDefault.
        /// </summary>
        public void Start(CRPrintingDestination destination, ref bool useDefault)
        {
            if (m_StartDelegate != null)
            {
                m_StartDelegate(destination, ref useDefault);
                return;
            }
        }

        /// <summary>
        /// Because Advise registers a sink for the whole event interface, sinks made for Start or
        /// ReadingRecords also receive this call and drop it, since their Stop slot is null.
        /// </summary>
        public void Stop(CRPrintingDestination destination, CRPrintingProgress progress)
        {
            if (m_StopDelegate != null)
            {
                m_StopDelegate(destination, progress);
                return;
            }
        }

        /// <summary>
        /// Forwards record counts and the done and cancelled flags unchanged. Sinks created for the
        /// other two events ignore the call.
        /// </summary>
        public void ReadingRecords(int recordsRead, int recordsSelected, bool done, bool cancelled, object reserved)
        {
            if (m_ReadingRecordsDelegate != null)
            {
                m_ReadingRecordsDelegate(recordsRead, recordsSelected, done, cancelled, reserved);
                return;
            }
        }

        /// <summary>
        /// Internal, so only code in this assembly, such as the event provider, creates sinks. All
        /// delegates start null and the cookie starts at zero until Advise succeeds.
        /// </summary>
        internal _DReportEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_StartDelegate = null;
            m_StopDelegate = null;
            m_ReadingRecordsDelegate = null;
        }
    }

    internal sealed partial class _DReportEvents_EventProvider : _DReportEvents_Event, global::System.IDisposable
    {
        /// <summary>
        /// Set from the constructor argument. Only Init reads it, to find the connection point for
        /// the report event interface.
        /// </summary>
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

        /// <summary>
        /// Holds one entry per attached handler, shared by all three events, in the order they were
        /// added. It is null until the first add and is set back to null when the last sink is
        /// removed.
        /// </summary>
        private global::System.Collections.ArrayList m_aEventSinkHelpers;

        /// <summary>
        /// Null means no handler is attached. Each add accessor checks it to decide whether Init
        /// must run first.
        /// </summary>
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Looks up the connection point whose interface ID is built from the sixteen bytes below,
        /// then starts a new empty sink list. Callers run it under the provider lock and only while
        /// m_ConnectionPoint is null, so a live list is never replaced.
        /// </summary>
        private void Init()
        {
            global::System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
            global::System.Guid eventsGuid;
            byte[] guidBytes = new byte[16];
            guidBytes[0] = 0x93;
            guidBytes[1] = 0x98;
            guidBytes[2] = 0x58;
            guidBytes[3] = 0x66;
            guidBytes[4] = 0x68;
            guidBytes[5] = 0x8F;
            guidBytes[6] = 0xd0;
            guidBytes[7] = 0x11;
            guidBytes[8] = 0xAA;
            guidBytes[9] = 0x69;
            guidBytes[10] = 0x00;
            guidBytes[11] = 0xA0;
            guidBytes[12] = 0xC9;
            guidBytes[13] = 0x27;
            guidBytes[14] = 0x4B;
            guidBytes[15] = 0x91;
            eventsGuid = new global::System.Guid(guidBytes);
            // The interop signature takes the interface ID by reference and returns the connection
            // point through an out parameter, which is why a local Guid and a local
            // connectionPoint are used.
            m_ConnectionPointContainer.FindConnectionPoint(ref eventsGuid, out connectionPoint);
            m_ConnectionPoint = connectionPoint;
            m_aEventSinkHelpers = new global::System.Collections.ArrayList();
            return;
        }

        /// <summary>
        /// Each add creates a new sink, so attaching the same delegate twice gives two sinks, two
        /// cookies and two calls per event. Removing it once unadvises only the first match in the
        /// list.
        /// </summary>
        public event _DReportEvents_StartEventHandler Start
        {
            add
            {
                // The lock keeps Init, Advise and the list update together, so two threads adding
                // at once cannot both run Init or interleave writes to the list.
                lock (this)
                {
                    if (m_ConnectionPoint == null)
                    {
                        Init();
                    }
                    _DReportEvents_SinkHelper sinkHelper = new _DReportEvents_SinkHelper();
                    int cookie = 0;
                    // Advise runs before the delegate is stored, so an event raised during Advise
                    // finds an empty slot and is ignored. If Advise throws, the sink is never
                    // added to the list.
                    m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_StartDelegate = value;
                    m_aEventSinkHelpers.Add(sinkHelper);
                }
            }
            // Matches by delegate equality, so a handler is found only if an equal delegate is
            // passed in. An unknown or null value leaves the list and the connection point
            // unchanged.
            remove
            {
                lock (this)
                {
                    // A null list means nothing was added yet or the last sink is already gone, so
                    // removal does nothing.
                    if (m_aEventSinkHelpers != null)
                    {
                        // Count is read once before the loop. This works because the loop breaks
                        // right after RemoveAt, so the shifted indexes are never walked.
                        int count = m_aEventSinkHelpers.Count;
                        for (int index = 0; index < count; index++)
                        {
                            _DReportEvents_SinkHelper sinkHelper = (_DReportEvents_SinkHelper)m_aEventSinkHelpers[index];
                            // Sinks created for Stop or ReadingRecords have a null Start delegate
                            // and are skipped here.
                            if (sinkHelper.m_StartDelegate != null && sinkHelper.m_StartDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // count is the size before removal, so this is true only when the
                                // removed sink was the last one. Example: with one Start sink and
                                // one Stop sink, count is 2 and the connection point stays.
                                // Removing the remaining sink later sees count 1 and releases it.
                                if (count <= 1)
                                {
                                    // Releasing the connection point and nulling both fields
                                    // returns the provider to its initial state, so the next add
                                    // runs Init again.
                                    global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Follows the same pattern as Start, but the new sink carries only the Stop delegate. It
        /// shares the single sink list and connection point with the other two events.
        /// </summary>
        public event _DReportEvents_StopEventHandler Stop
        {
            add
            {
                lock (this)
                {
                    if (m_ConnectionPoint == null)
                    {
                        Init();
                    }
                    _DReportEvents_SinkHelper sinkHelper = new _DReportEvents_SinkHelper();
                    int cookie = 0;
                    m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_StopDelegate = value;
                    m_aEventSinkHelpers.Add(sinkHelper);
                }
            }
            remove
            {
                lock (this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        int count = m_aEventSinkHelpers.Count;
                        for (int index = 0; index < count; index++)
                        {
                            _DReportEvents_SinkHelper sinkHelper = (_DReportEvents_SinkHelper)m_aEventSinkHelpers[index];
                            // Only a sink whose Stop delegate equals value matches. Start and
                            // ReadingRecords sinks in the shared list are passed over.
                            if (sinkHelper.m_StopDelegate != null && sinkHelper.m_StopDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // The count covers sinks of all three events, so the connection
                                // point is kept while any Start or ReadingRecords sink remains.
                                if (count <= 1)
                                {
                                    global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Uses the same add and remove scheme as Start and Stop, storing the handler in the sink's
        /// ReadingRecords slot.
        /// </summary>
        public event _DReportEvents_ReadingRecordsEventHandler ReadingRecords
        {
            add
            {
                lock (this)
                {
                    if (m_ConnectionPoint == null)
                    {
                        Init();
                    }
                    _DReportEvents_SinkHelper sinkHelper = new _DReportEvents_SinkHelper();
                    int cookie = 0;
                    m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_ReadingRecordsDelegate = value;
                    m_aEventSinkHelpers.Add(sinkHelper);
                }
            }
            remove
            {
                lock (this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        int count = m_aEventSinkHelpers.Count;
                        for (int index = 0; index < count; index++)
                        {
                            _DReportEvents_SinkHelper sinkHelper = (_DReportEvents_SinkHelper)m_aEventSinkHelpers[index];
                            // A sink matches only if its ReadingRecords slot is set and equal to
                            // value. Otherwise the loop moves on, and if no sink matches, nothing
                            // changes.
                            if (sinkHelper.m_ReadingRecordsDelegate != null && sinkHelper.m_ReadingRecordsDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if (count <= 1)
                                {
                                    global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// The cast queries the COM object for IConnectionPointContainer and throws
        /// InvalidCastException if the object lacks it. Nothing is looked up until the first
        /// handler is added.
        /// </summary>
        public _DReportEvents_EventProvider(object connectionPointContainer)
        {
            m_ConnectionPointContainer = (global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)connectionPointContainer;
        }

        /// <summary>
        /// Runs ReleaseSinks first, then tells the runtime not to call this object's finalizer.
        /// </summary>
        public void Dispose()
        {
            ReleaseSinks();
            global::System.GC.SuppressFinalize(this);
        }
    }

    /// <summary>
    /// Report Window Events
    /// </summary>
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class _DWindowEvents_SinkHelper : _DWindowEvents
    {
        /// <summary>
        /// This field begins a run of one public delegate slot per window event, twenty in all.
        /// Each forwarding method below calls its slot only when that slot is not null.
        /// </summary>
        public _DWindowEvents_ClosePrintWindowEventHandler m_ClosePrintWindowDelegate;

        public _DWindowEvents_ExportButtonClickedEventHandler m_ExportButtonClickedDelegate;

        public _DWindowEvents_FirstPageButtonClickedEventHandler m_FirstPageButtonClickedDelegate;

        public _DWindowEvents_LastPageButtonClickedEventHandler m_LastPageButtonClickedDelegate;

        public _DWindowEvents_PrevPageButtonClickedEventHandler m_PrevPageButtonClickedDelegate;

        public _DWindowEvents_NextPageButtonClickedEventHandler m_NextPageButtonClickedDelegate;

        public _DWindowEvents_PrintButtonClickedEventHandler m_PrintButtonClickedDelegate;

        public _DWindowEvents_CancelButtonClickedEventHandler m_CancelButtonClickedDelegate;

        public _DWindowEvents_DeactivatePrintWindowEventHandler m_DeactivatePrintWindowDelegate;

        public _DWindowEvents_ActivatePrintWindowEventHandler m_ActivatePrintWindowDelegate;

        public _DWindowEvents_CloseButtonClickedEventHandler m_CloseButtonClickedDelegate;

        public _DWindowEvents_SearchButtonClickedEventHandler m_SearchButtonClickedDelegate;

        public _DWindowEvents_PrintSetupButtonClickedEventHandler m_PrintSetupButtonClickedDelegate;

        public _DWindowEvents_RefreshButtonClickedEventHandler m_RefreshButtonClickedDelegate;

        public _DWindowEvents_ZoomLevelChangingEventHandler m_ZoomLevelChangingDelegate;

        public _DWindowEvents_GroupTreeButtonClickedEventHandler m_GroupTreeButtonClickedDelegate;

        public _DWindowEvents_DrillOnGroupEventHandler m_DrillOnGroupDelegate;

        public _DWindowEvents_DrillOnDetailEventHandler m_DrillOnDetailDelegate;

        public _DWindowEvents_ShowGroupEventHandler m_ShowGroupDelegate;

        public _DWindowEvents_RightMouseClickedEventHandler m_RightMouseClickedDelegate;

        /// <summary>
        /// Cookie from Advise for this sink, used to unadvise it. It stays zero until set.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// useDefault is passed by reference so whatever the handler writes goes back to the COM
        /// caller. With no delegate set, the value is left as received.
        /// </summary>
        public void ClosePrintWindow(ref bool useDefault)
        {
            if (m_ClosePrintWindowDelegate != null)
            {
                m_ClosePrintWindowDelegate(ref useDefault);
                return;
            }
        }

        public void ExportButtonClicked(ref bool useDefault)
        {
            if (m_ExportButtonClickedDelegate != null)
            {
                m_ExportButtonClickedDelegate(ref useDefault);
                return;
            }
        }

        public void FirstPageButtonClicked(ref bool useDefault)
        {
            if (m_FirstPageButtonClickedDelegate != null)
            {
                m_FirstPageButtonClickedDelegate(ref useDefault);
                return;
            }
        }

        public void LastPageButtonClicked(ref bool useDefault)
        {
            if (m_LastPageButtonClickedDelegate != null)
            {
                m_LastPageButtonClickedDelegate(ref useDefault);
                return;
            }
        }

        public void PrevPageButtonClicked(ref bool useDefault)
        {
            if (m_PrevPageButtonClickedDelegate != null)
            {
                m_PrevPageButtonClickedDelegate(ref useDefault);
                return;
            }
        }

        public void NextPageButtonClicked(ref bool useDefault)
        {
            if (m_NextPageButtonClickedDelegate != null)
            {
                m_NextPageButtonClickedDelegate(ref useDefault);
                return;
            }
        }

        public void PrintButtonClicked(ref bool useDefault)
        {
            if (m_PrintButtonClickedDelegate != null)
            {
                m_PrintButtonClickedDelegate(ref useDefault);
                return;
            }
        }

        public void CancelButtonClicked(ref bool useDefault)
        {
            if (m_CancelButtonClickedDelegate != null)
            {
                m_CancelButtonClickedDelegate(ref useDefault);
                return;
            }
        }

        /// <summary>
        /// Takes no arguments and has nothing to write back. The call is dropped when no delegate
        /// is set.
        /// </summary>
        public void DeactivatePrintWindow()
        {
            if (m_DeactivatePrintWindowDelegate != null)
            {
                m_DeactivatePrintWindowDelegate();
                return;
            }
        }

        public void ActivatePrintWindow()
        {
            if (m_ActivatePrintWindowDelegate != null)
            {
                m_ActivatePrintWindowDelegate();
                return;
            }
        }

        /// <summary>
        /// viewIndex is passed through as received, along with useDefault by reference.
        /// </summary>
        public void CloseButtonClicked(short viewIndex, ref bool useDefault)
        {
            if (m_CloseButtonClickedDelegate != null)
            {
                m_CloseButtonClickedDelegate(viewIndex, ref useDefault);
                return;
            }
        }

        /// <summary>
        /// searchText is handed on unchanged, with useDefault by reference so the handler can
        /// answer the caller.
        /// </summary>
        public void SearchButtonClicked(string searchText, ref bool useDefault)
        {
            if (m_SearchButtonClickedDelegate != null)
            {
                m_SearchButtonClickedDelegate(searchText, ref useDefault);
                return;
            }
        }

        public void PrintSetupButtonClicked(ref bool useDefault)
        {
            if (m_PrintSetupButtonClickedDelegate != null)
            {
                m_PrintSetupButtonClickedDelegate(ref useDefault);
                return;
            }
        }

        public void RefreshButtonClicked(ref bool useDefault)
        {
            if (m_RefreshButtonClickedDelegate != null)
            {
                m_RefreshButtonClickedDelegate(ref useDefault);
                return;
            }
        }

        /// <summary>
        /// Only notifies. The handler gets the zoom level but has no useDefault to write back.
        /// </summary>
        public void ZoomLevelChanging(short zoomLevel)
        {
            if (m_ZoomLevelChangingDelegate != null)
            {
                m_ZoomLevelChangingDelegate(zoomLevel);
                return;
            }
        }

        /// <summary>
        /// Passes the visible flag straight through. Like the zoom event, it gives the handler
        /// nothing to write back.
        /// </summary>
        public void GroupTreeButtonClicked(bool visible)
        {
            if (m_GroupTreeButtonClickedDelegate != null)
            {
                m_GroupTreeButtonClickedDelegate(visible);
                return;
            }
        }

        /// <summary>
        /// groupNames and parameter arrive typed as object, so their contents are whatever the COM
        /// source supplies. They are forwarded without inspection.
        /// </summary>
        public void DrillOnGroup(object groupNames, CRDrillType drillType, ref bool useDefault, object parameter)
        {
            if (m_DrillOnGroupDelegate != null)
            {
                m_DrillOnGroupDelegate(groupNames, drillType, ref useDefault, parameter);
                return;
            }
        }

        /// <summary>
        /// fieldValues and selectedFieldIndex go to the handler exactly as received. Only
        /// useDefault can carry a value back.
        /// </summary>
        public void DrillOnDetail(object fieldValues, int selectedFieldIndex, ref bool useDefault, object parameter)
        {
            if (m_DrillOnDetailDelegate != null)
            {
                m_DrillOnDetailDelegate(fieldValues, selectedFieldIndex, ref useDefault, parameter);
                return;
            }
        }

        /// <summary>
        /// Forwards the group names and the extra parameter untouched, with useDefault by
        /// reference.
        /// </summary>
        public void ShowGroup(object groupNames, ref bool useDefault, object parameter)
        {
            if (m_ShowGroupDelegate != null)
            {
                m_ShowGroupDelegate(groupNames, ref useDefault, parameter);
                return;
            }
        }

        /// <summary>
        /// Forwards all nine arguments in the same order. Only useDefault goes back to the caller.
        /// </summary>
        public void RightMouseClicked(CRClickAction clickAction, short button, int x, int y, object fieldValue, int fieldIndex, short shiftState, ref bool useDefault, object parameter)
        {
            if (m_RightMouseClickedDelegate != null)
            {
                m_RightMouseClickedDelegate(clickAction, button, x, y, fieldValue, fieldIndex, shiftState, ref useDefault, parameter);
                return;
            }
        }

        /// <summary>
        /// All twenty delegate slots and the cookie start empty, so a new sink ignores every event
        /// until a delegate is stored in one of its slots.
        /// </summary>
        internal _DWindowEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_ClosePrintWindowDelegate = null;
            m_ExportButtonClickedDelegate = null;
            m_FirstPageButtonClickedDelegate = null;
            m_LastPageButtonClickedDelegate = null;
            m_PrevPageButtonClickedDelegate = null;
            m_NextPageButtonClickedDelegate = null;
            m_PrintButtonClickedDelegate = null;
            m_CancelButtonClickedDelegate = null;
            m_DeactivatePrintWindowDelegate = null;
            m_ActivatePrintWindowDelegate = null;
            m_CloseButtonClickedDelegate = null;
            m_SearchButtonClickedDelegate = null;
            m_PrintSetupButtonClickedDelegate = null;
            m_RefreshButtonClickedDelegate = null;
            m_ZoomLevelChangingDelegate = null;
            m_GroupTreeButtonClickedDelegate = null;
            m_DrillOnGroupDelegate = null;
            m_DrillOnDetailDelegate = null;
            m_ShowGroupDelegate = null;
            m_RightMouseClickedDelegate = null;
        }
    }
}
