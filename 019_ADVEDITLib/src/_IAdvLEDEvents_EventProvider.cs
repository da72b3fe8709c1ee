/*
 * Connects .NET event subscriptions on the LED control to a COM connection point. The constructor
 * only stores the container. The first add looks up the connection point by the GUID of
 * _IAdvLEDEvents and creates the helper list. Each add then advises a fresh sink and keeps its
 * cookie, and each remove unadvises one matching sink. Every member that touches the connection
 * point or the list holds the monitor on the provider instance, so those two fields are only read
 * or changed under that lock.
 */
namespace ADVEDITLib
{
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Threading;

    /// <summary>
    /// Connects .NET handlers to the LED's connection point as the numeric edit's provider does:
    /// one _IAdvLEDEvents_SinkHelper per handler, advised on first add, the connection let go when
    /// the last handler is removed.
    /// </summary>
    internal sealed class _IAdvLEDEvents_EventProvider : _IAdvLEDEvents_Event, IDisposable
    {
        private UCOMIConnectionPointContainer m_ConnectionPointContainer;
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null here means no connection is held, either because nothing has been added yet or
        /// because Remove or Cleanup has let it go; Add uses that to decide whether to run Init.
        /// </summary>
        private UCOMIConnectionPoint m_ConnectionPoint;

        public _IAdvLEDEvents_EventProvider(object container)
        {
            // The cast throws InvalidCastException when the object does not implement
            // UCOMIConnectionPointContainer, so a wrong object fails at construction rather than
            // at the first add.
            m_ConnectionPointContainer = (UCOMIConnectionPointContainer)container;
        }

        private void Init()
        {
            UCOMIConnectionPoint pCP = null;
            Guid g = typeof(_IAdvLEDEvents).GUID;
            // m_ConnectionPoint is assigned only after this call returns, so if the lookup throws
            // the provider stays uninitialised and the next add tries Init again.
            m_ConnectionPointContainer.FindConnectionPoint(ref g, out pCP);
            m_ConnectionPoint = pCP;
            m_aEventSinkHelpers = new ArrayList();
        }

        private void Add(Action<_IAdvLEDEvents_SinkHelper> setDelegate)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                    Init();
                _IAdvLEDEvents_SinkHelper sinkHelper = new _IAdvLEDEvents_SinkHelper();
                int dwCookie = 0;
                // The cookie is stored on the sink so that Remove and Cleanup can later unadvise
                // exactly this connection; if Advise throws, the helper is never added to the
                // list.
                m_ConnectionPoint.Advise(sinkHelper, out dwCookie);
                sinkHelper.m_dwCookie = dwCookie;
                // setDelegate assigns a single delegate field, so each helper serves one handler
                // of one event.
                setDelegate(sinkHelper);
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first helper holding the handler; the last one removed lets the connection go.
        /// </summary>
        private void Remove(Func<_IAdvLEDEvents_SinkHelper, Delegate> slot, Delegate handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers == null)
                    return;
                for (int index = 0; index < m_aEventSinkHelpers.Count; index++)
                {
                    _IAdvLEDEvents_SinkHelper sinkHelper = (_IAdvLEDEvents_SinkHelper)m_aEventSinkHelpers[index];
                    // Delegate Equals compares target and method, so a different delegate instance
                    // for the same method still matches. Only the first match is removed: a
                    // handler added twice has two helpers and two cookies, one remove leaves one
                    // of them, and the connection stays held.
                    if (slot(sinkHelper) != null && slot(sinkHelper).Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        // The helper leaves the list before Unadvise runs, so if Unadvise throws
                        // the helper is already gone from the list.
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        if (m_aEventSinkHelpers.Count == 0)
                        {
                            // Once the count reaches zero the provider is back in its initial
                            // state, and the next add runs Init again.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Each pair passes a lambda that writes or reads one field of the sink helper, which lets
        /// all eight events share the Add and Remove paths.
        /// </summary>
        public void add_ValueChanged(_IAdvLEDEvents_ValueChangedEventHandler handler) { Add(h => h.m_ValueChangedDelegate = handler); }
        public void remove_ValueChanged(_IAdvLEDEvents_ValueChangedEventHandler handler) { Remove(h => h.m_ValueChangedDelegate, handler); }
        public void add_ValueChanging(_IAdvLEDEvents_ValueChangingEventHandler handler) { Add(h => h.m_ValueChangingDelegate = handler); }
        public void remove_ValueChanging(_IAdvLEDEvents_ValueChangingEventHandler handler) { Remove(h => h.m_ValueChangingDelegate, handler); }
        public void add_Error(_IAdvLEDEvents_ErrorEventHandler handler) { Add(h => h.m_ErrorDelegate = handler); }
        public void remove_Error(_IAdvLEDEvents_ErrorEventHandler handler) { Remove(h => h.m_ErrorDelegate, handler); }
        public void add_IncDecButtonClicked(_IAdvLEDEvents_IncDecButtonClickedEventHandler handler) { Add(h => h.m_IncDecButtonClickedDelegate = handler); }
        public void remove_IncDecButtonClicked(_IAdvLEDEvents_IncDecButtonClickedEventHandler handler) { Remove(h => h.m_IncDecButtonClickedDelegate, handler); }
        public void add_MouseDown(_IAdvLEDEvents_MouseDownEventHandler handler) { Add(h => h.m_MouseDownDelegate = handler); }
        public void remove_MouseDown(_IAdvLEDEvents_MouseDownEventHandler handler) { Remove(h => h.m_MouseDownDelegate, handler); }
        public void add_MouseUp(_IAdvLEDEvents_MouseUpEventHandler handler) { Add(h => h.m_MouseUpDelegate = handler); }
        public void remove_MouseUp(_IAdvLEDEvents_MouseUpEventHandler handler) { Remove(h => h.m_MouseUpDelegate, handler); }
        public void add_Click(_IAdvLEDEvents_ClickEventHandler handler) { Add(h => h.m_ClickDelegate = handler); }
        public void remove_Click(_IAdvLEDEvents_ClickEventHandler handler) { Remove(h => h.m_ClickDelegate, handler); }
        public void add_DblClick(_IAdvLEDEvents_DblClickEventHandler handler) { Add(h => h.m_DblClickDelegate = handler); }
        public void remove_DblClick(_IAdvLEDEvents_DblClickEventHandler handler) { Remove(h => h.m_DblClickDelegate, handler); }
        public void add_MouseMove(_IAdvLEDEvents_MouseMoveEventHandler handler) { Add(h => h.m_MouseMoveDelegate = handler); }
        public void remove_MouseMove(_IAdvLEDEvents_MouseMoveEventHandler handler) { Remove(h => h.m_MouseMoveDelegate, handler); }

        ~_IAdvLEDEvents_EventProvider()
        {
            Cleanup();
        }

        public void Dispose()
        {
            // SuppressFinalize keeps the finalizer from running Cleanup a second time; even if it
            // did run, the null check in Cleanup would return early.
            Cleanup();
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Unadvises every sink still connected and lets the connection point go.
        /// </summary>
        private void Cleanup()
        {
            Monitor.Enter(this);
            try
            {
                // Returning on null makes repeated calls, and calls after the last handler was
                // removed, do nothing.
                if (m_ConnectionPoint == null)
                    return;
                foreach (_IAdvLEDEvents_SinkHelper sinkHelper in m_aEventSinkHelpers)
                    m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
    }
}
