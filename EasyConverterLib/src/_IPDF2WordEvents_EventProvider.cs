/*
 * Turns managed event subscriptions on the converter into COM connection-point subscriptions. The
 * first add looks up the connection point for _IPDF2WordEvents. Every added handler then gets its
 * own sink helper, which is advised separately and kept in a list with its cookie. Remove finds
 * the first helper whose delegate is equal, unadvises it by cookie, and releases the connection
 * point once no helpers remain. Both adds and removes hold a monitor on the provider instance.
 */
namespace EasyConverterLib
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Threading;
    
    internal sealed partial class _IPDF2WordEvents_EventProvider : _IPDF2WordEvents_Event, IDisposable
    {
        /// <summary>
        /// Holds the helpers for both events in one list. It is null before the first add and again
        /// after the last remove.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// A null value signals the add methods that Init must run first.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// The COM object whose connection points are searched.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;

        public _IPDF2WordEvents_EventProvider(object pContainer)
        {
            // The cast queries the COM object for IConnectionPointContainer and throws
            // InvalidCastException if the object lacks it.
            this.m_ConnectionPointContainer = (IConnectionPointContainer) pContainer;
        }

        public void add_OnConversionFinished(_IPDF2WordEvents_OnConversionFinishedEventHandler value)
        {
            // The lock on this instance serialises changes to the list and the connection point,
            // and the finally block releases it even when Advise throws.
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _IPDF2WordEvents_SinkHelper helper = new _IPDF2WordEvents_SinkHelper();
                // Advise runs before the delegate is stored, so a callback arriving in between
                // finds a null delegate and is ignored. If Advise throws, the helper is never
                // added to the list.
                this.m_ConnectionPoint.Advise(helper, out helper.m_dwCookie);
                helper.m_OnConversionFinishedDelegate = value;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Follows the add_OnConversionFinished pattern. Two handlers produce two separate Advise
        /// calls, so the converter calls two sinks.
        /// </summary>
        public void add_OnPageStart(_IPDF2WordEvents_OnPageStartEventHandler value)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _IPDF2WordEvents_SinkHelper helper = new _IPDF2WordEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(helper, out helper.m_dwCookie);
                helper.m_OnPageStartDelegate = value;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        public void Dispose()
        {
            // GC.SuppressFinalize afterwards stops the runtime from finalizing this object again
            // later.
            this.Finalize();
            GC.SuppressFinalize(this);
        }

        private void Init()
        {
            Guid riid = typeof(_IPDF2WordEvents).GUID;
            // A failing HRESULT from FindConnectionPoint is thrown as an exception before the list
            // is created, so the next add calls Init again.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref riid, out this.m_ConnectionPoint);
            this.m_aEventSinkHelpers = new ArrayList();
        }

        public void remove_OnConversionFinished(_IPDF2WordEvents_OnConversionFinishedEventHandler value)
        {
            Monitor.Enter(this);
            try
            {
                // A null list means nothing is subscribed, so the remove does nothing; an unknown
                // delegate is also ignored.
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        _IPDF2WordEvents_SinkHelper helper = (_IPDF2WordEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        // Helpers created for the other event have a null delegate here and are
                        // skipped. Only the first equal delegate is removed, so a handler added
                        // twice needs two removes.
                        if ((helper.m_OnConversionFinishedDelegate != null) && helper.m_OnConversionFinishedDelegate.Equals(value))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // count was read before RemoveAt, so the value 1 means the list is now
                            // empty. For example, with two helpers count is 2, and after one
                            // remove the connection point is kept.
                            if (count == 1)
                            {
                                // Releases the runtime wrapper's reference, and the fields reset
                                // to null so the next add starts over through Init.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Mirrors remove_OnConversionFinished, but matches on the OnPageStart delegate.
        /// </summary>
        public void remove_OnPageStart(_IPDF2WordEvents_OnPageStartEventHandler value)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        _IPDF2WordEvents_SinkHelper helper = (_IPDF2WordEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_OnPageStartDelegate != null) && helper.m_OnPageStartDelegate.Equals(value))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
    }
}
