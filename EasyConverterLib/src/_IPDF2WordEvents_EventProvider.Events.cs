/*
 * Routes the managed += and -= of both events to the provider's add_ and remove_ methods. Finalize
 * tears down the COM side under a lock on the provider: it unadvises every sink helper and then
 * releases the connection point. Nulling both fields makes a later Finalize skip all of it.
 */
namespace EasyConverterLib
{
    using System.Runtime.InteropServices;
    using System.Threading;

    internal sealed partial class _IPDF2WordEvents_EventProvider
    {
        event _IPDF2WordEvents_OnPageStartEventHandler _IPDF2WordEvents_Event.OnPageStart
        {
            add { this.add_OnPageStart(value); }
            remove { this.remove_OnPageStart(value); }
        }

        event _IPDF2WordEvents_OnConversionFinishedEventHandler _IPDF2WordEvents_Event.OnConversionFinished
        {
            add { this.add_OnConversionFinished(value); }
            remove { this.remove_OnConversionFinished(value); }
        }

        /// <summary>
        /// Detaches every sink still advised and releases the connection point.
        /// </summary>
        public void Finalize()
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint != null)
                {
                    foreach (_IPDF2WordEvents_SinkHelper helper in this.m_aEventSinkHelpers)
                    {
                        // Unadvise expects the cookie that Advise returned for that helper's sink.
                        this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                    }
                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                    this.m_ConnectionPoint = null;
                    this.m_aEventSinkHelpers = null;
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
    }
}
