/*
 * Bridges the preview window's COM events to .NET delegates. The constructor only stores the
 * connection-point container. The first handler added to any event looks up the connection point
 * through Init; every add then advises one new sink helper, records its cookie and delegate, and
 * appends it to a list shared by all twenty events. A remove unadvises the first sink holding an
 * equal delegate for that event, and when that was the last sink it releases the connection point
 * so the next add looks it up again. Dispose or the finalizer unadvises whatever remains, and
 * every one of these steps locks the provider instance.
 */
namespace CRPEAuto
{
    /// <summary>
    /// Joins handlers of the preview window's events to its connection point, one sink per added
    /// handler, in the same way as _DReportEvents_EventProvider.
    /// </summary>
    internal sealed partial class _DWindowEvents_EventProvider : _DWindowEvents_Event, global::System.IDisposable
    {
        /// <summary>
        /// Set once by the constructor and read only by Init. Init may run several times over the
        /// provider's life, once each time the connection point has been released.
        /// </summary>
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds the sinks of all twenty events in add order. Init sets it together with
        /// m_ConnectionPoint, and every release path clears both together.
        /// </summary>
        private global::System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Non-null means the list exists and an add can advise straight away. Null means the next
        /// add must call Init first.
        /// </summary>
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Looks up the window events' connection point on the stored container and starts an empty
        /// sink list. It is reached only from an add accessor, inside its lock, when
        /// m_ConnectionPoint is null.
        /// </summary>
        private void Init()
        {
            global::System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
            global::System.Guid eventsGuid;
            // The 16 bytes build the interface identifier passed to FindConnectionPoint.
            // Guid(byte[]) accepts only an array of exactly 16 bytes and throws otherwise.
            byte[] guidBytes = new byte[16];
            guidBytes[0] = 0xC3;
            guidBytes[1] = 0x98;
            guidBytes[2] = 0x58;
            guidBytes[3] = 0x66;
            guidBytes[4] = 0x68;
            guidBytes[5] = 0x8F;
            guidBytes[6] = 0xD0;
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
            // FindConnectionPoint throws if the container has no connection point for this
            // identifier. The fields then stay unchanged, so the add that called Init throws and
            // the next add tries the lookup again.
            m_ConnectionPointContainer.FindConnectionPoint(ref eventsGuid, out connectionPoint);
            m_ConnectionPoint = connectionPoint;
            // A fresh list replaces any earlier one. After a release the old list was already
            // null, so no old sinks carry over.
            m_aEventSinkHelpers = new global::System.Collections.ArrayList();
            return;
        }

        /// <summary>
        /// Every handler added here gets its own sink helper and its own Advise connection. Adding
        /// the same handler twice makes two sinks with two cookies, and it takes two removes to
        /// unadvise both.
        /// </summary>
        public event _DWindowEvents_ClosePrintWindowEventHandler ClosePrintWindow
        {
            add
            {
                // Locking the provider keeps this add from interleaving with any remove or
                // ReleaseSinks that edits the same list and connection point.
                lock (this)
                {
                    // This is null on the first add of any event, and again once the last sink was
                    // removed or ReleaseSinks ran; Init then looks the connection point up anew.
                    if (m_ConnectionPoint == null)
                    {
                        Init();
                    }
                    _DWindowEvents_SinkHelper sinkHelper = new _DWindowEvents_SinkHelper();
                    int cookie = 0;
                    // Advise runs before the sink is listed, so if it throws the list is unchanged
                    // and no half-registered entry is left behind.
                    m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    // The cookie is the only key Unadvise takes, so it must be kept with the sink.
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_ClosePrintWindowDelegate = value;
                    m_aEventSinkHelpers.Add(sinkHelper);
                }
            }
            remove
            {
                lock (this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        // count is read before anything is removed. The loop breaks right after
                        // RemoveAt, so it never reads an index that has shifted or passed the end.
                        int count = m_aEventSinkHelpers.Count;
                        for (int index = 0; index < count; index++)
                        {
                            _DWindowEvents_SinkHelper sinkHelper = (_DWindowEvents_SinkHelper)m_aEventSinkHelpers[index];
                            if (sinkHelper.m_ClosePrintWindowDelegate != null && sinkHelper.m_ClosePrintWindowDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // count is the size before RemoveAt, so 1 means the list just
                                // became empty. Example: a ClosePrintWindow handler and a
                                // ZoomLevelChanging handler give count 2; removing the first keeps
                                // the connection point because the second is still advised.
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
        /// Follows the same flow as ClosePrintWindow. The delegate goes to
        /// m_ActivatePrintWindowDelegate, which is the only field this event's remove compares.
        /// </summary>
        public event _DWindowEvents_ActivatePrintWindowEventHandler ActivatePrintWindow
        {
            add
            {
                lock (this)
                {
                    if (m_ConnectionPoint == null)
                    {
                        Init();
                    }
                    // A fresh sink per handler leaves its other delegate fields null. That is how
                    // removes for other events tell this sink is not theirs.
                    _DWindowEvents_SinkHelper sinkHelper = new _DWindowEvents_SinkHelper();
                    int cookie = 0;
                    m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_ActivatePrintWindowDelegate = value;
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
                            _DWindowEvents_SinkHelper sinkHelper = (_DWindowEvents_SinkHelper)m_aEventSinkHelpers[index];
                            // The null test passes over sinks added for other events. Delegate
                            // equality compares target and method, so a newly built delegate for
                            // the same method on the same object still matches the stored one.
                            if (sinkHelper.m_ActivatePrintWindowDelegate != null && sinkHelper.m_ActivatePrintWindowDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // Example: add A then B here, giving count 2; removing A unadvises
                                // only A's cookie. Removing B next sees count 1, so the connection
                                // point is released and both fields become null.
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
        /// Sinks for this event sit in the same list as every other window event's, so its handlers
        /// count toward keeping the connection point held.
        /// </summary>
        public event _DWindowEvents_ExportButtonClickedEventHandler ExportButtonClicked
        {
            add
            {
                lock (this)
                {
                    // This is checked under the lock, so two threads making their first add at
                    // once cannot both run Init and have one list replaced by the other.
                    if (m_ConnectionPoint == null)
                    {
                        Init();
                    }
                    _DWindowEvents_SinkHelper sinkHelper = new _DWindowEvents_SinkHelper();
                    int cookie = 0;
                    m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    // The delegate and cookie are set before the sink joins the list, so every
                    // listed sink is complete when a remove or ReleaseSinks reaches it.
                    sinkHelper.m_ExportButtonClickedDelegate = value;
                    m_aEventSinkHelpers.Add(sinkHelper);
                }
            }
            remove
            {
                lock (this)
                {
                    // This is null when nothing is advised for any event. The remove then does
                    // nothing, just as it does for a handler that was never added.
                    if (m_aEventSinkHelpers != null)
                    {
                        int count = m_aEventSinkHelpers.Count;
                        for (int index = 0; index < count; index++)
                        {
                            _DWindowEvents_SinkHelper sinkHelper = (_DWindowEvents_SinkHelper)m_aEventSinkHelpers[index];
                            // The search runs from index 0, so with duplicates the earliest added
                            // sink is the one removed and later copies stay advised.
                            if (sinkHelper.m_ExportButtonClickedDelegate != null && sinkHelper.m_ExportButtonClickedDelegate.Equals(value))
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
        /// Like the other events, this one advises one extra engine connection per add and
        /// unadvises one per matching remove.
        /// </summary>
        public event _DWindowEvents_FirstPageButtonClickedEventHandler FirstPageButtonClicked
        {
            add
            {
                lock (this)
                {
                    if (m_ConnectionPoint == null)
                    {
                        Init();
                    }
                    _DWindowEvents_SinkHelper sinkHelper = new _DWindowEvents_SinkHelper();
                    // The 0 is replaced by the cookie Advise writes to its out parameter.
                    int cookie = 0;
                    m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_FirstPageButtonClickedDelegate = value;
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
                            _DWindowEvents_SinkHelper sinkHelper = (_DWindowEvents_SinkHelper)m_aEventSinkHelpers[index];
                            // A null value on add is still advised and stored. Because this test
                            // skips sinks whose field is null, a remove with null never matches,
                            // and such a sink stays until ReleaseSinks.
                            if (sinkHelper.m_FirstPageButtonClickedDelegate != null && sinkHelper.m_FirstPageButtonClickedDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if (count <= 1)
                                {
                                    // Only the connection point wrapper is released. The container
                                    // kept from the constructor lets a later add of any event run
                                    // Init and look the connection point up again.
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
        /// Last-page handlers are stored in m_LastPageButtonClickedDelegate and use the shared list
        /// and connection point.
        /// </summary>
        public event _DWindowEvents_LastPageButtonClickedEventHandler LastPageButtonClicked
        {
            add
            {
                lock (this)
                {
                    if (m_ConnectionPoint == null)
                    {
                        Init();
                    }
                    _DWindowEvents_SinkHelper sinkHelper = new _DWindowEvents_SinkHelper();
                    int cookie = 0;
                    // Each Advise opens a separate connection on the one connection point. So n
                    // handlers added across all events hold n cookies, and n removes are needed
                    // before the connection point is released.
                    m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_LastPageButtonClickedDelegate = value;
                    m_aEventSinkHelpers.Add(sinkHelper);
                }
            }
            remove
            {
                lock (this)
                {
                    // After ReleaseSinks the list is null, so removing a handler added before that
                    // call returns at once; its connection was already unadvised there.
                    if (m_aEventSinkHelpers != null)
                    {
                        // The count includes sinks of every event, not only this one, which is why
                        // release waits for the whole list to empty.
                        int count = m_aEventSinkHelpers.Count;
                        for (int index = 0; index < count; index++)
                        {
                            _DWindowEvents_SinkHelper sinkHelper = (_DWindowEvents_SinkHelper)m_aEventSinkHelpers[index];
                            if (sinkHelper.m_LastPageButtonClickedDelegate != null && sinkHelper.m_LastPageButtonClickedDelegate.Equals(value))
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
        /// Add and remove work as for the other window events, on the shared list, using
        /// m_PrevPageButtonClickedDelegate.
        /// </summary>
        public event _DWindowEvents_PrevPageButtonClickedEventHandler PrevPageButtonClicked
        {
            add
            {
                lock (this)
                {
                    if (m_ConnectionPoint == null)
                    {
                        Init();
                    }
                    _DWindowEvents_SinkHelper sinkHelper = new _DWindowEvents_SinkHelper();
                    int cookie = 0;
                    m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    // Only this one field is set. The sink carries no other handler, even if the
                    // same object also handles other events.
                    sinkHelper.m_PrevPageButtonClickedDelegate = value;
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
                            _DWindowEvents_SinkHelper sinkHelper = (_DWindowEvents_SinkHelper)m_aEventSinkHelpers[index];
                            if (sinkHelper.m_PrevPageButtonClickedDelegate != null && sinkHelper.m_PrevPageButtonClickedDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // When count was 1, releasing and clearing both fields returns the
                                // provider to its just-constructed state: the container is kept,
                                // with no connection point and no list, so the next add starts
                                // with Init.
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
        /// This is one of twenty events sharing the same connection point; nothing here is specific
        /// to it beyond the sink field it uses.
        /// </summary>
        public event _DWindowEvents_NextPageButtonClickedEventHandler NextPageButtonClicked
        {
            add
            {
                lock (this)
                {
                    if (m_ConnectionPoint == null)
                    {
                        Init();
                    }
                    _DWindowEvents_SinkHelper sinkHelper = new _DWindowEvents_SinkHelper();
                    int cookie = 0;
                    m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    // The list keeps the sink reachable from the provider. Its cookie is needed
                    // later by remove or ReleaseSinks to end the connection.
                    sinkHelper.m_NextPageButtonClickedDelegate = value;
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
                            _DWindowEvents_SinkHelper sinkHelper = (_DWindowEvents_SinkHelper)m_aEventSinkHelpers[index];
                            // Example: a handler h added to NextPageButtonClicked and to
                            // PrevPageButtonClicked makes two sinks. Removing h here matches only
                            // the sink whose next-page field is set, so the previous-page one
                            // stays.
                            if (sinkHelper.m_NextPageButtonClickedDelegate != null && sinkHelper.m_NextPageButtonClickedDelegate.Equals(value))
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
        /// Print button handlers are kept in m_PrintButtonClickedDelegate, one sink each.
        /// </summary>
        public event _DWindowEvents_PrintButtonClickedEventHandler PrintButtonClicked
        {
            add
            {
                lock (this)
                {
                    // The check is repeated in every add because any event can be the first one
                    // used, and each add must bring the connection point up on its own.
                    if (m_ConnectionPoint == null)
                    {
                        Init();
                    }
                    _DWindowEvents_SinkHelper sinkHelper = new _DWindowEvents_SinkHelper();
                    int cookie = 0;
                    m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    // This is the field this event's remove compares against value.
                    sinkHelper.m_PrintButtonClickedDelegate = value;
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
                            _DWindowEvents_SinkHelper sinkHelper = (_DWindowEvents_SinkHelper)m_aEventSinkHelpers[index];
                            if (sinkHelper.m_PrintButtonClickedDelegate != null && sinkHelper.m_PrintButtonClickedDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // Example: with three handlers of this event, the list count is 3.
                                // Removing the middle one takes index 1 out, and since 3 is above
                                // 1 the connection point stays and two sinks remain.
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
        /// Adds and removes pair one to one. Each successful add leaves exactly one list entry and
        /// one cookie, and each matching remove takes exactly one away.
        /// </summary>
        public event _DWindowEvents_CancelButtonClickedEventHandler CancelButtonClicked
        {
            add
            {
                lock (this)
                {
                    if (m_ConnectionPoint == null)
                    {
                        Init();
                    }
                    _DWindowEvents_SinkHelper sinkHelper = new _DWindowEvents_SinkHelper();
                    int cookie = 0;
                    m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_CancelButtonClickedDelegate = value;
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
                            _DWindowEvents_SinkHelper sinkHelper = (_DWindowEvents_SinkHelper)m_aEventSinkHelpers[index];
                            // Matching uses delegate Equals, not the sink object, so callers
                            // remove by passing the same handler they added, not a token from the
                            // add.
                            if (sinkHelper.m_CancelButtonClickedDelegate != null && sinkHelper.m_CancelButtonClickedDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                // Unadvise uses the cookie stored at add time, ending the engine
                                // connection for this sink alone.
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
        /// Deactivation handlers follow the shared scheme. Each one holds its own connection on the
        /// window's connection point until removed.
        /// </summary>
        public event _DWindowEvents_DeactivatePrintWindowEventHandler DeactivatePrintWindow
        {
            add
            {
                lock (this)
                {
                    if (m_ConnectionPoint == null)
                    {
                        // Init runs with the lock held, so the FindConnectionPoint call is inside
                        // it and other adds or removes on this provider wait for it to finish.
                        Init();
                    }
                    _DWindowEvents_SinkHelper sinkHelper = new _DWindowEvents_SinkHelper();
                    int cookie = 0;
                    m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_DeactivatePrintWindowDelegate = value;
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
                            _DWindowEvents_SinkHelper sinkHelper = (_DWindowEvents_SinkHelper)m_aEventSinkHelpers[index];
                            if (sinkHelper.m_DeactivatePrintWindowDelegate != null && sinkHelper.m_DeactivatePrintWindowDelegate.Equals(value))
                            {
                                // After RemoveAt every later entry moves down one index. The loop
                                // leaves right after, so the count read earlier is never used
                                // against the shorter list.
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if (count <= 1)
                                {
                                    // The wrapper is released only when no sink of any event
                                    // remains, so handlers on other events keep their connection
                                    // point through this remove.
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
        /// This is distinct from ClosePrintWindow: its delegates live in
        /// m_CloseButtonClickedDelegate, so a handler added to one event is never removed through
        /// the other.
        /// </summary>
        public event _DWindowEvents_CloseButtonClickedEventHandler CloseButtonClicked
        {
            add
            {
                lock (this)
                {
                    if (m_ConnectionPoint == null)
                    {
                        Init();
                    }
                    _DWindowEvents_SinkHelper sinkHelper = new _DWindowEvents_SinkHelper();
                    int cookie = 0;
                    // If Advise throws, the exception leaves the accessor and the lock statement
                    // releases the lock. The list and connection point stay as they were, with no
                    // entry for this handler.
                    m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_CloseButtonClickedDelegate = value;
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
                            _DWindowEvents_SinkHelper sinkHelper = (_DWindowEvents_SinkHelper)m_aEventSinkHelpers[index];
                            if (sinkHelper.m_CloseButtonClickedDelegate != null && sinkHelper.m_CloseButtonClickedDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // Example: the list holds only this event's handler, so count is
                                // 1. Removing it releases the connection point, and an add to any
                                // event afterward calls Init again before advising.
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
        /// Search button handlers are stored and matched exactly like the other button events,
        /// through m_SearchButtonClickedDelegate.
        /// </summary>
        public event _DWindowEvents_SearchButtonClickedEventHandler SearchButtonClicked
        {
            add
            {
                lock (this)
                {
                    if (m_ConnectionPoint == null)
                    {
                        Init();
                    }
                    _DWindowEvents_SinkHelper sinkHelper = new _DWindowEvents_SinkHelper();
                    int cookie = 0;
                    // The sink object passed to Advise is the one kept in the list, so the stored
                    // cookie always belongs to the object unadvised later.
                    m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_SearchButtonClickedDelegate = value;
                    m_aEventSinkHelpers.Add(sinkHelper);
                }
            }
            remove
            {
                lock (this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        // One count read is enough because the list changes only under this lock
                        // and at most once per call.
                        int count = m_aEventSinkHelpers.Count;
                        for (int index = 0; index < count; index++)
                        {
                            _DWindowEvents_SinkHelper sinkHelper = (_DWindowEvents_SinkHelper)m_aEventSinkHelpers[index];
                            if (sinkHelper.m_SearchButtonClickedDelegate != null && sinkHelper.m_SearchButtonClickedDelegate.Equals(value))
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
        /// Print setup handlers share the list and connection point. A remove here releases the
        /// connection point for every event when it takes the last sink.
        /// </summary>
        public event _DWindowEvents_PrintSetupButtonClickedEventHandler PrintSetupButtonClicked
        {
            add
            {
                lock (this)
                {
                    if (m_ConnectionPoint == null)
                    {
                        Init();
                    }
                    _DWindowEvents_SinkHelper sinkHelper = new _DWindowEvents_SinkHelper();
                    int cookie = 0;
                    m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_PrintSetupButtonClickedDelegate = value;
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
                            _DWindowEvents_SinkHelper sinkHelper = (_DWindowEvents_SinkHelper)m_aEventSinkHelpers[index];
                            // Removing a handler that no sink's print-setup field holds leaves the
                            // list, cookies and connection point untouched and raises no error.
                            if (sinkHelper.m_PrintSetupButtonClickedDelegate != null && sinkHelper.m_PrintSetupButtonClickedDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if (count <= 1)
                                {
                                    // ReleaseComObject decrements the wrapper's reference count.
                                    // The field is cleared right after, so no later call reaches
                                    // the released wrapper through it.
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
        /// Refresh handlers differ from the other events only in the sink field they use; the list,
        /// lock and connection point are the same.
        /// </summary>
        public event _DWindowEvents_RefreshButtonClickedEventHandler RefreshButtonClicked
        {
            add
            {
                lock (this)
                {
                    // An add made after Dispose also finds the connection point null, so Init runs
                    // again and new sinks are advised. Since finalization was suppressed, only
                    // removes or another Dispose unadvise them.
                    if (m_ConnectionPoint == null)
                    {
                        Init();
                    }
                    _DWindowEvents_SinkHelper sinkHelper = new _DWindowEvents_SinkHelper();
                    int cookie = 0;
                    m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_RefreshButtonClickedDelegate = value;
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
                            _DWindowEvents_SinkHelper sinkHelper = (_DWindowEvents_SinkHelper)m_aEventSinkHelpers[index];
                            // Only the add accessors put items in the list, each a
                            // _DWindowEvents_SinkHelper, so this cast holds for every entry.
                            if (sinkHelper.m_RefreshButtonClickedDelegate != null && sinkHelper.m_RefreshButtonClickedDelegate.Equals(value))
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
        /// Zoom handlers go through the same add and remove steps. The zoom field on the sink is
        /// what marks a sink as belonging here.
        /// </summary>
        public event _DWindowEvents_ZoomLevelChangingEventHandler ZoomLevelChanging
        {
            add
            {
                lock (this)
                {
                    // The same null test guards every add, so whichever event is used first pays
                    // for the FindConnectionPoint lookup and the rest reuse the stored connection
                    // point.
                    if (m_ConnectionPoint == null)
                    {
                        Init();
                    }
                    _DWindowEvents_SinkHelper sinkHelper = new _DWindowEvents_SinkHelper();
                    int cookie = 0;
                    m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_ZoomLevelChangingDelegate = value;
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
                            _DWindowEvents_SinkHelper sinkHelper = (_DWindowEvents_SinkHelper)m_aEventSinkHelpers[index];
                            // Example: handlers z1, z2, z1 added in that order sit at indexes 0, 1
                            // and 2. Removing z1 matches index 0, leaving z2 and the second z1
                            // advised.
                            if (sinkHelper.m_ZoomLevelChangingDelegate != null && sinkHelper.m_ZoomLevelChangingDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // In that example count was 3, so nothing is released; only the
                                // one cookie at index 0 was unadvised.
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
        /// Group tree handlers use the same shared state as every other window event of this
        /// provider instance. Separate providers keep separate lists and connection points.
        /// </summary>
        public event _DWindowEvents_GroupTreeButtonClickedEventHandler GroupTreeButtonClicked
        {
            add
            {
                lock (this)
                {
                    if (m_ConnectionPoint == null)
                    {
                        Init();
                    }
                    _DWindowEvents_SinkHelper sinkHelper = new _DWindowEvents_SinkHelper();
                    int cookie = 0;
                    // The sink is advised before any delegate is attached. The delegate and cookie
                    // are filled in right after, still inside the lock.
                    m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_GroupTreeButtonClickedDelegate = value;
                    m_aEventSinkHelpers.Add(sinkHelper);
                }
            }
            remove
            {
                lock (this)
                {
                    // A remove before any add finds the list null and returns, since with no
                    // advised sink there is nothing to search and no connection point to unadvise.
                    if (m_aEventSinkHelpers != null)
                    {
                        int count = m_aEventSinkHelpers.Count;
                        for (int index = 0; index < count; index++)
                        {
                            _DWindowEvents_SinkHelper sinkHelper = (_DWindowEvents_SinkHelper)m_aEventSinkHelpers[index];
                            if (sinkHelper.m_GroupTreeButtonClickedDelegate != null && sinkHelper.m_GroupTreeButtonClickedDelegate.Equals(value))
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
        /// Drill-on-group handlers are advised and removed one sink at a time, like every other
        /// event here.
        /// </summary>
        public event _DWindowEvents_DrillOnGroupEventHandler DrillOnGroup
        {
            add
            {
                lock (this)
                {
                    if (m_ConnectionPoint == null)
                    {
                        Init();
                    }
                    _DWindowEvents_SinkHelper sinkHelper = new _DWindowEvents_SinkHelper();
                    int cookie = 0;
                    m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    // Setting only m_DrillOnGroupDelegate keeps this sink out of every other
                    // event's remove search, because each of those tests its own field for null
                    // first.
                    sinkHelper.m_DrillOnGroupDelegate = value;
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
                            _DWindowEvents_SinkHelper sinkHelper = (_DWindowEvents_SinkHelper)m_aEventSinkHelpers[index];
                            // Equality here is by target and method. For a multicast value, Equals
                            // also compares the invocation lists, so only a delegate with the same
                            // list matches.
                            if (sinkHelper.m_DrillOnGroupDelegate != null && sinkHelper.m_DrillOnGroupDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if (count <= 1)
                                {
                                    // This is reached only when the removed sink was the last of
                                    // any event. The release and the two nulls that follow always
                                    // happen together.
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
        /// Drill-on-detail handlers follow the shared scheme. A remove for this event never touches
        /// sinks whose m_DrillOnDetailDelegate is null.
        /// </summary>
        public event _DWindowEvents_DrillOnDetailEventHandler DrillOnDetail
        {
            add
            {
                lock (this)
                {
                    if (m_ConnectionPoint == null)
                    {
                        Init();
                    }
                    _DWindowEvents_SinkHelper sinkHelper = new _DWindowEvents_SinkHelper();
                    int cookie = 0;
                    // Each add gets a fresh cookie for a fresh sink. A removed sink leaves the
                    // list, so neither it nor its cookie is used again.
                    m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_DrillOnDetailDelegate = value;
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
                            _DWindowEvents_SinkHelper sinkHelper = (_DWindowEvents_SinkHelper)m_aEventSinkHelpers[index];
                            // Example: two different handlers d1 and d2 are added here, then d2 is
                            // removed. Index 0 holds d1 and fails Equals, index 1 matches, so d2's
                            // cookie is unadvised and d1 stays.
                            if (sinkHelper.m_DrillOnDetailDelegate != null && sinkHelper.m_DrillOnDetailDelegate.Equals(value))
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
        /// Show-group handlers use m_ShowGroupDelegate; the add and remove steps are the same as
        /// for every other window event.
        /// </summary>
        public event _DWindowEvents_ShowGroupEventHandler ShowGroup
        {
            add
            {
                lock (this)
                {
                    if (m_ConnectionPoint == null)
                    {
                        Init();
                    }
                    // The lock object is the provider itself, so outside code that locks the same
                    // instance also holds off this accessor until it lets go.
                    _DWindowEvents_SinkHelper sinkHelper = new _DWindowEvents_SinkHelper();
                    int cookie = 0;
                    m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_ShowGroupDelegate = value;
                    m_aEventSinkHelpers.Add(sinkHelper);
                }
            }
            remove
            {
                lock (this)
                {
                    if (m_aEventSinkHelpers != null)
                    {
                        // count here may include sinks of all twenty events, so the loop can pass
                        // over many entries of other events before reaching a show-group sink.
                        int count = m_aEventSinkHelpers.Count;
                        for (int index = 0; index < count; index++)
                        {
                            _DWindowEvents_SinkHelper sinkHelper = (_DWindowEvents_SinkHelper)m_aEventSinkHelpers[index];
                            if (sinkHelper.m_ShowGroupDelegate != null && sinkHelper.m_ShowGroupDelegate.Equals(value))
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
        /// This is the last of the twenty window events. Like the others, it can be the first add
        /// that runs Init or the last remove that releases the connection point.
        /// </summary>
        public event _DWindowEvents_RightMouseClickedEventHandler RightMouseClicked
        {
            add
            {
                lock (this)
                {
                    // Example: a fresh provider gets its first handler here. The connection point
                    // is null, so Init finds it and creates the list before this sink is advised.
                    if (m_ConnectionPoint == null)
                    {
                        Init();
                    }
                    _DWindowEvents_SinkHelper sinkHelper = new _DWindowEvents_SinkHelper();
                    int cookie = 0;
                    m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_RightMouseClickedDelegate = value;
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
                            _DWindowEvents_SinkHelper sinkHelper = (_DWindowEvents_SinkHelper)m_aEventSinkHelpers[index];
                            // This matches only sinks added through RightMouseClicked, comparing
                            // the stored delegate with value.
                            if (sinkHelper.m_RightMouseClickedDelegate != null && sinkHelper.m_RightMouseClickedDelegate.Equals(value))
                            {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // Example: with one right-click handler as the only sink, count is
                                // 1. After RemoveAt the list is empty, so the provider drops both
                                // the connection point and the list.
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
        /// Stores the container only; the connection point is not looked up until the first add.
        /// The cast asks the object for IConnectionPointContainer and throws InvalidCastException
        /// when the object does not provide it.
        /// </summary>
        public _DWindowEvents_EventProvider(object connectionPointContainer)
        {
            m_ConnectionPointContainer = (global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)connectionPointContainer;
        }

        /// <summary>
        /// Detaches every sink still advised and releases the connection point.
        /// </summary>
        private void ReleaseSinks()
        {
            lock (this)
            {
                // This is null before any add, after the last remove or after an earlier call, so
                // a Dispose made after every handler was removed does nothing.
                if (m_ConnectionPoint != null)
                {
                    // Every remaining sink, whatever its event, is unadvised with its own cookie
                    // before the connection point is released.
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; index++)
                    {
                        _DWindowEvents_SinkHelper sinkHelper = (_DWindowEvents_SinkHelper)m_aEventSinkHelpers[index];
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                    }
                    // Clearing both fields afterwards means a later add starts over through Init
                    // rather than using the released wrapper.
                    global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                    m_ConnectionPoint = null;
                    m_aEventSinkHelpers = null;
                }
            }
        }

        /// <summary>
        /// Runs only if Dispose was not called, since Dispose suppresses finalization. It unadvises
        /// whatever handlers are still listed.
        /// </summary>
        ~_DWindowEvents_EventProvider()
        {
            ReleaseSinks();
        }

        public void Dispose()
        {
            ReleaseSinks();
            // Suppressing finalization after ReleaseSinks stops the finalizer from repeating the
            // work. A second Dispose just finds the connection point null.
            global::System.GC.SuppressFinalize(this);
        }
    }
}
