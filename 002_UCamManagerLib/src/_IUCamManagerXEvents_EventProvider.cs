/*
 * Bridges .NET event subscriptions to a COM object's connection point, so that handlers can
 * receive the object's OnCamDBClick and OnCamRClick callbacks. Each added handler gets its own
 * sink helper object, which is advised on the connection point, and the cookie returned by Advise
 * is kept on that helper for the matching Unadvise. The connection point is looked up lazily on
 * the first add and released when the last sink is removed or on Dispose. Adds and removes lock on
 * the provider instance and share the connection point and the helper list.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Threading;
namespace UCamManagerLib
{
    internal sealed class _IUCamManagerXEvents_EventProvider : _IUCamManagerXEvents_Event, IDisposable
    {
        /// <summary>
        /// Set from the object passed to the constructor and used only by Init to look up the
        /// connection point.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds one helper per successful add; it is null before the first add and again after the
        /// last removal or Dispose.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// A null value means no sinks are attached, which is how the add methods decide that Init
        /// must run.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        private void Init()
        {
            // Identifies the outgoing event interface whose connection point is requested from the
            // container.
            var iid_ref = new Guid(0xb8044121, 0x07f7, 0x4e9a, 0xaa, 0x3f, 0x6b, 0x4b, 0x6e, 0x8f, 0x18, 0x74);
            m_ConnectionPointContainer.FindConnectionPoint(ref iid_ref, out m_ConnectionPoint);
            // Init also replaces the helper list, so it runs only while the connection point is
            // null, never while sinks are attached.
            m_aEventSinkHelpers = new ArrayList();
        }
        public void add_OnCamDBClick(_IUCamManagerXEvents_OnCamDBClickEventHandler handler)
        {
            // Locking on this keeps the lazy Init, the Advise call and the list update from
            // interleaving with another add or remove.
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                var helper = new _IUCamManagerXEvents_SinkHelper();
                // Advise fills the helper's cookie, which the remove methods and Dispose later
                // pass to Unadvise to detach exactly this sink.
                m_ConnectionPoint.Advise(helper, out helper.m_dwCookie);
                helper.m_OnCamDBClickDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        public void remove_OnCamDBClick(_IUCamManagerXEvents_OnCamDBClickEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    var cnt = this.m_aEventSinkHelpers.Count;
                    var i = 0;
                    if (0 < cnt)
                    {
                        do
                        {
                            // Only the first helper whose delegate equals the handler is detached,
                            // so a handler added twice needs two removes.
                            var helper = (_IUCamManagerXEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            if (helper.m_OnCamDBClickDelegate != null && helper.m_OnCamDBClickDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // cnt is the count taken before RemoveAt, so 1 means the list is
                                // now empty; with one sink, cnt is 1, and the connection point is
                                // released and both fields cleared, so the next add runs Init
                                // again.
                                if (cnt == 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                // Stopping here matters because RemoveAt shifts later items down
                                // and cnt no longer matches the list.
                                break;
                            }
                            i = i + 1;
                        }
                        while (i < cnt);
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        public void add_OnCamRClick(_IUCamManagerXEvents_OnCamRClickEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                var helper = new _IUCamManagerXEvents_SinkHelper();
                m_ConnectionPoint.Advise(helper, out helper.m_dwCookie);
                // Each helper carries only the delegate for the event it was added for; the other
                // delegate field stays unset.
                helper.m_OnCamRClickDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        public void remove_OnCamRClick(_IUCamManagerXEvents_OnCamRClickEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    var cnt = this.m_aEventSinkHelpers.Count;
                    var i = 0;
                    if (0 < cnt)
                    {
                        do
                        {
                            var helper = (_IUCamManagerXEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                            // A DBClick helper has no RClick delegate, so the null check skips it
                            // rather than matching it.
                            if (helper.m_OnCamRClickDelegate != null && helper.m_OnCamRClickDelegate.Equals(handler))
                            {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (cnt == 1)
                                {
                                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                    this.m_ConnectionPoint = null;
                                    this.m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                            i = i + 1;
                        }
                        while (i < cnt);
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
        // The interface's events map onto the add_/remove_ methods above.
        event _IUCamManagerXEvents_OnCamDBClickEventHandler _IUCamManagerXEvents_Event.OnCamDBClick
        {
            add { add_OnCamDBClick(value); }
            remove { remove_OnCamDBClick(value); }
        }
        event _IUCamManagerXEvents_OnCamRClickEventHandler _IUCamManagerXEvents_Event.OnCamRClick
        {
            add { add_OnCamRClick(value); }
            remove { remove_OnCamRClick(value); }
        }
        public _IUCamManagerXEvents_EventProvider(object container)
        {
            // Only the cast happens here; the cast fails if the object does not implement
            // IConnectionPointContainer, and no connection point is requested until a handler is
            // added.
            this.m_ConnectionPointContainer = (IConnectionPointContainer)container;
        }
        public void Dispose()
        {
            // Every sink still attached is unadvised and the connection point released, as the
            // last remove does.
            if (this.m_ConnectionPoint != null)
            {
                // Each remaining helper is unadvised by its stored cookie before the connection
                // point itself is released.
                foreach (_IUCamManagerXEvents_SinkHelper helper in this.m_aEventSinkHelpers)
                    this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                this.m_ConnectionPoint = null;
                this.m_aEventSinkHelpers = null;
            }
            System.GC.SuppressFinalize(this);
        }
    }
}
