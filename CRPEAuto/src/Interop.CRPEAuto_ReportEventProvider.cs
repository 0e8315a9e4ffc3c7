/*
 * Tears down the report-event provider's engine connection. ReleaseSinks unadvises each listed
 * sink by its cookie, releases the connection point and clears both fields. The finalizer calls it
 * when the provider is collected.
 */
namespace CRPEAuto
{
    internal sealed partial class _DReportEvents_EventProvider
    {
        /// <summary>
        /// Detaches every sink still advised and releases the connection point; Dispose and the
        /// finalizer both end here.
        /// </summary>
        private void ReleaseSinks()
        {
            lock (this)
            {
                // A null connection point means nothing is advised, so a repeat call does nothing.
                if (m_ConnectionPoint != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; index++)
                    {
                        _DReportEvents_SinkHelper sinkHelper = (_DReportEvents_SinkHelper)m_aEventSinkHelpers[index];
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                    }
                    global::System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                    m_ConnectionPoint = null;
                    m_aEventSinkHelpers = null;
                }
            }
        }

        ~_DReportEvents_EventProvider()
        {
            ReleaseSinks();
        }
    }
}
