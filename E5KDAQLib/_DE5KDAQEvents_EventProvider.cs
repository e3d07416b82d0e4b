/*
 * Bridges .NET event subscriptions to a COM connection point on the object passed to the
 * constructor. Each add of an OnError or OnEventArrived handler creates its own sink helper,
 * advises it on the connection point and keeps it in one shared list. Each remove finds the helper
 * holding an equal delegate, unadvises it by its cookie and drops it. The connection point is
 * looked up lazily on the first add and released once the last helper is removed, so a later add
 * looks it up again. All adds and removes lock on the provider instance.
 */
namespace E5KDAQLib
{
    using System;
    using System.ComponentModel;
    using System.Reflection;
    using System.Runtime.InteropServices;

    [EditorBrowsable(EditorBrowsableState.Never)]
    internal sealed partial class _DE5KDAQEvents_EventProvider : _DE5KDAQEvents_Event, IDisposable
    {
        /// <summary>
        /// Set once by the constructor; Init queries it again whenever the connection point has
        /// been released.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds sink helpers for both events together; null before the first add and again after
        /// the last remove.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        private void Init()
        {
            // The GUID of the event interface selects which connection point the container
            // returns.
            System.Guid riid = typeof(_DE5KDAQEvents).GUID;
            System.Runtime.InteropServices.ComTypes.IConnectionPoint ppCP = null;
            this.m_ConnectionPointContainer.FindConnectionPoint(ref riid, out ppCP);
            this.m_ConnectionPoint = ppCP;
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        public void add_OnError(_DE5KDAQEvents_OnErrorEventHandler handler)
        {
            // Locking the instance serializes all four add and remove methods against each other.
            System.Threading.Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _DE5KDAQEvents_SinkHelper helper = new _DE5KDAQEvents_SinkHelper();
                // Advise runs before the helper is stored, so if it throws nothing is added; the
                // returned cookie stays on the helper for Unadvise.
                this.m_ConnectionPoint.Advise(helper, out helper.m_dwCookie);
                // The helper is stored with this handler, which remove later matches by Equals.
                helper.m_OnErrorDelegate = (_DE5KDAQEvents_OnErrorEventHandler)System.Delegate.Combine(helper.m_OnErrorDelegate, handler);
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        public void remove_OnError(_DE5KDAQEvents_OnErrorEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        _DE5KDAQEvents_SinkHelper helper = (_DE5KDAQEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                        // Equals matches a delegate with the same target and method, so only the
                        // first helper added with an equal handler is removed; a handler never
                        // added is ignored.
                        if ((helper.m_OnErrorDelegate != null) && helper.m_OnErrorDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // count was taken before RemoveAt and covers helpers of both events,
                            // so the connection point is released only when this was the last
                            // helper of either kind.
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            // Breaking right after RemoveAt keeps the loop from reading shifted or
                            // out-of-range indexes.
                            break;
                        }
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        public void add_OnEventArrived(_DE5KDAQEvents_OnEventArrivedEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                _DE5KDAQEvents_SinkHelper helper = new _DE5KDAQEvents_SinkHelper();
                this.m_ConnectionPoint.Advise(helper, out helper.m_dwCookie);
                helper.m_OnEventArrivedDelegate = (_DE5KDAQEvents_OnEventArrivedEventHandler)System.Delegate.Combine(helper.m_OnEventArrivedDelegate, handler);
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }

        public void remove_OnEventArrived(_DE5KDAQEvents_OnEventArrivedEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        _DE5KDAQEvents_SinkHelper helper = (_DE5KDAQEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                        // Same matching as remove_OnError, but against each helper's
                        // OnEventArrived delegate.
                        if ((helper.m_OnEventArrivedDelegate != null) && helper.m_OnEventArrivedDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count <= 1)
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
                System.Threading.Monitor.Exit(this);
            }
        }

        public _DE5KDAQEvents_EventProvider(object container)
        {
            // The cast throws InvalidCastException if the object is not an
            // IConnectionPointContainer; no connection point is looked up until the first add.
            this.m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
        }

        public void Dispose()
        {
            // Invokes Finalize through reflection, which dispatches to any override on this
            // instance, then suppresses finalization so it does not run a second time.
            typeof(object).GetMethod("Finalize", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(this, null);
            System.GC.SuppressFinalize(this);
        }
    }
}
