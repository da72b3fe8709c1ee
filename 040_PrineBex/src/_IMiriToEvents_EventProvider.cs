/*
 * Exposes seven COM connection-point events through .NET-style add and remove accessors. The
 * constructor stores a connection-point container. The first subscription asks that container for
 * one connection point. Each add then creates its own sink helper, advises it, and keeps it with
 * its cookie in a shared list. Each remove finds the first sink holding an equal delegate for that
 * event and unadvises it; when that was the last sink of any kind, it releases the connection
 * point and drops the list, so the next add starts over. All accessors serialize on this
 * instance's monitor.
 */
using System;
using System.Runtime.InteropServices;
// _IMiriToEvents is _ISelnoviaAIEvents again (same IID 5654D9C0-156F-4041-899B-29128D74393B).
using _IMiriToEvents_Event = PrineBex._ISelnoviaAIEvents_Event;
using _IMiriToEvents_SinkHelper = PrineBex._IAdvAIEvents_SinkHelper;
using _IMiriToEvents_OnDeviceRemovedEventHandler = PrineBex._ISelnoviaAIEvents_OnDeviceRemovedEventHandler;
using _IMiriToEvents_OnPartialBulkDataReadyEventHandler = PrineBex._ISelnoviaAIEvents_OnPartialBulkDataReadyEventHandler;
using _IMiriToEvents_OnTimeOutEventHandler = PrineBex._ISelnoviaAIEvents_OnTimeOutEventHandler;
using _IMiriToEvents_OnOverrunEventHandler = PrineBex._ISelnoviaAIEvents_OnOverrunEventHandler;
using _IMiriToEvents_OnFirstHalfBulkDataReadyEventHandler = PrineBex._ISelnoviaAIEvents_OnFirstHalfBulkDataReadyEventHandler;
using _IMiriToEvents_OnSecondHalfBulkDataReadyEventHandler = PrineBex._ISelnoviaAIEvents_OnSecondHalfBulkDataReadyEventHandler;
using _IMiriToEvents_OnTerminateEventHandler = PrineBex._ISelnoviaAIEvents_OnTerminateEventHandler;

namespace PrineBex
{
    internal sealed partial class _IMiriToEvents_EventProvider : _IMiriToEvents_Event, System.IDisposable
    {
        /// <summary>
        /// Set only by the constructor and not released here. Init goes through it every time the
        /// connection point has to be looked up again.
        /// </summary>
        private UCOMIConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// One sink helper per successful add, for any of the seven events, in add order. It is
        /// null until Init runs, and the remove accessors set it back to null when the last sink
        /// goes.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// The add accessors test this for null to decide whether Init must run. The remove
        /// accessors null it after releasing the COM object, so null means no sinks are advised.
        /// </summary>
        private UCOMIConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Reached only from the add accessors, with the monitor held and m_ConnectionPoint null.
        /// It assigns the connection point first and the new empty list second. If
        /// FindConnectionPoint throws, neither field changes, and the next add simply tries again.
        /// </summary>
        private void Init()
        {
            UCOMIConnectionPoint connectionPoint = null;
            // The Guid(byte[]) constructor takes the first three groups of the 16 bytes in
            // little-endian order. FindConnectionPoint looks up the event interface by the
            // resulting GUID, so any edit to the table changes which connection point is
            // requested.
            System.Guid eventSetGuid = new System.Guid(new byte[] { 192, 217, 84, 86, 111, 21, 65, 64, 137, 155, 41, 18, 141, 116, 57, 59 });
            m_ConnectionPointContainer.FindConnectionPoint(ref eventSetGuid, out connectionPoint);
            m_ConnectionPoint = ((UCOMIConnectionPoint) (connectionPoint));
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        #region _IMiriToEvents_Event Members
        
        /// <summary>
        /// The order is: lazily initialise, advise a new sink, then record the cookie and handler.
        /// Each handler gets its own COM subscription rather than sharing one sink.
        /// </summary>
        public void add_OnDeviceRemoved(_IMiriToEvents_OnDeviceRemovedEventHandler handler)
        {
            // Enter comes before the try so that Exit in the finally runs only once the lock is
            // held. The lock is released even when Init or Advise throws.
            System.Threading.Monitor.Enter(this);

            try
            {
                // After the last sink has been removed, the connection point is null again, so
                // re-subscribing looks it up afresh instead of using a released object.
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                // A fresh sink is made even when the same handler is added twice. Each add gets
                // its own Advise and cookie, and each remove takes out one of them.
                _IMiriToEvents_SinkHelper sinkHelper = new _IMiriToEvents_SinkHelper();
                int cookie = 0;
                // Advise hands back the cookie that Unadvise later needs. If it throws, nothing is
                // stored and the list stays as it was.
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                // Only this event's delegate field is filled. remove_OnDeviceRemoved searches this
                // same field, so sinks created for other events never match here.
                sinkHelper.m_OnDeviceRemovedDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Finds and unadvises one subscription of this handler. If the handler was never added, or
        /// the list is already gone, it changes nothing.
        /// </summary>
        public void remove_OnDeviceRemoved(_IMiriToEvents_OnDeviceRemovedEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);

            try
            {
                // A null list means everything was released or never initialised. The count
                // becomes 0 and the loop is skipped, so m_ConnectionPoint is never touched while
                // null.
                int count = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;

                for (int index = 0; index < count; index++)
                {
                    _IMiriToEvents_SinkHelper sinkHelper = (_IMiriToEvents_SinkHelper) m_aEventSinkHelpers[index];

                    // Delegate.Equals compares target and method. A separately created delegate
                    // for the same method on the same object therefore matches the stored one.
                    if (sinkHelper.m_OnDeviceRemovedDelegate != null && sinkHelper.m_OnDeviceRemovedDelegate.Equals(handler) == true)
                    {
                        // The sink leaves the list before Unadvise. The loop breaks right after,
                        // so the pre-removal count never indexes past the shortened list.
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        // count is the size before removal, so 1 means this was the last sink of
                        // any event. Example: adding A to OnDeviceRemoved and B to OnTimeOut gives
                        // [sA, sB]. Removing A sees count 2 and keeps the connection point.
                        // Removing B then sees count 1, releases it and nulls both fields, so the
                        // next add runs Init again.
                        if (count == 1)
                        {
                            // Drops the runtime-callable wrapper reference obtained through
                            // FindConnectionPoint in Init. The field is nulled next, so no later
                            // call uses the released wrapper.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        // Only the first match is removed. A handler added twice needs two removes
                        // before its last subscription ends.
                        break;
                    }
                }
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Same advise-per-handler sequence as add_OnDeviceRemoved, keyed to the partial-bulk-data
        /// delegate field.
        /// </summary>
        public void add_OnPartialBulkDataReady(_IMiriToEvents_OnPartialBulkDataReadyEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);

            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _IMiriToEvents_SinkHelper sinkHelper = new _IMiriToEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                // remove_OnPartialBulkDataReady matches against this field only.
                sinkHelper.m_OnPartialBulkDataReadyDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Looks only at sinks whose partial-bulk-data delegate equals the handler. It shares the
        /// last-sink teardown with the other remove accessors.
        /// </summary>
        public void remove_OnPartialBulkDataReady(_IMiriToEvents_OnPartialBulkDataReadyEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);

            try
            {
                int count = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;

                for (int index = 0; index < count; index++)
                {
                    _IMiriToEvents_SinkHelper sinkHelper = (_IMiriToEvents_SinkHelper) m_aEventSinkHelpers[index];

                    if (sinkHelper.m_OnPartialBulkDataReadyDelegate != null && sinkHelper.m_OnPartialBulkDataReadyDelegate.Equals(handler) == true)
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        // True only when this sink was the single entry left, whichever events
                        // earlier sinks served.
                        if (count == 1)
                        {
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
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Subscribes a timeout handler through its own advised sink, initialising the connection
        /// point first if needed.
        /// </summary>
        public void add_OnTimeOut(_IMiriToEvents_OnTimeOutEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);

            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _IMiriToEvents_SinkHelper sinkHelper = new _IMiriToEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                // remove_OnTimeOut compares against this field, leaving other events' sinks alone.
                sinkHelper.m_OnTimeOutDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Unadvises the first sink whose timeout delegate equals the handler.
        /// </summary>
        public void remove_OnTimeOut(_IMiriToEvents_OnTimeOutEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);

            try
            {
                int count = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;

                for (int index = 0; index < count; index++)
                {
                    _IMiriToEvents_SinkHelper sinkHelper = (_IMiriToEvents_SinkHelper) m_aEventSinkHelpers[index];

                    if (sinkHelper.m_OnTimeOutDelegate != null && sinkHelper.m_OnTimeOutDelegate.Equals(handler) == true)
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        // Teardown here also discards sinks' bookkeeping for every other event,
                        // which is only correct because the list holds nothing else at this point.
                        if (count == 1)
                        {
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
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Subscribes an overrun handler with a separate sink and cookie.
        /// </summary>
        public void add_OnOverrun(_IMiriToEvents_OnOverrunEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);

            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _IMiriToEvents_SinkHelper sinkHelper = new _IMiriToEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                // Matched later by remove_OnOverrun through Delegate.Equals on this field.
                sinkHelper.m_OnOverrunDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes one overrun subscription. When the list is null the count is 0 and nothing
        /// happens.
        /// </summary>
        public void remove_OnOverrun(_IMiriToEvents_OnOverrunEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);

            try
            {
                int count = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;

                for (int index = 0; index < count; index++)
                {
                    _IMiriToEvents_SinkHelper sinkHelper = (_IMiriToEvents_SinkHelper) m_aEventSinkHelpers[index];

                    if (sinkHelper.m_OnOverrunDelegate != null && sinkHelper.m_OnOverrunDelegate.Equals(handler) == true)
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        // Last sink overall, so the connection point is released and the next add
                        // of any event calls Init.
                        if (count == 1)
                        {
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
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Subscribes a first-half-bulk-data handler. As with every add, adding the same handler
        /// twice creates two separate advises.
        /// </summary>
        public void add_OnFirstHalfBulkDataReady(_IMiriToEvents_OnFirstHalfBulkDataReadyEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);

            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _IMiriToEvents_SinkHelper sinkHelper = new _IMiriToEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                // remove_OnFirstHalfBulkDataReady searches this field only.
                sinkHelper.m_OnFirstHalfBulkDataReadyDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Unadvises the first sink whose first-half delegate equals the handler. Later duplicates
        /// stay advised.
        /// </summary>
        public void remove_OnFirstHalfBulkDataReady(_IMiriToEvents_OnFirstHalfBulkDataReadyEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);

            try
            {
                int count = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;

                for (int index = 0; index < count; index++)
                {
                    _IMiriToEvents_SinkHelper sinkHelper = (_IMiriToEvents_SinkHelper) m_aEventSinkHelpers[index];

                    if (sinkHelper.m_OnFirstHalfBulkDataReadyDelegate != null && sinkHelper.m_OnFirstHalfBulkDataReadyDelegate.Equals(handler) == true)
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        // Compares the snapshot taken before RemoveAt, so a count of 1 here means
                        // the list is now empty.
                        if (count == 1)
                        {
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
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Subscribes a second-half-bulk-data handler using the same lazy-init and advise sequence.
        /// </summary>
        public void add_OnSecondHalfBulkDataReady(_IMiriToEvents_OnSecondHalfBulkDataReadyEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);

            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _IMiriToEvents_SinkHelper sinkHelper = new _IMiriToEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                // This is the field remove_OnSecondHalfBulkDataReady compares against.
                sinkHelper.m_OnSecondHalfBulkDataReadyDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes a single second-half subscription, with the shared release on the last sink.
        /// </summary>
        public void remove_OnSecondHalfBulkDataReady(_IMiriToEvents_OnSecondHalfBulkDataReadyEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);

            try
            {
                int count = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;

                for (int index = 0; index < count; index++)
                {
                    _IMiriToEvents_SinkHelper sinkHelper = (_IMiriToEvents_SinkHelper) m_aEventSinkHelpers[index];

                    if (sinkHelper.m_OnSecondHalfBulkDataReadyDelegate != null && sinkHelper.m_OnSecondHalfBulkDataReadyDelegate.Equals(handler) == true)
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        // When true, both fields become null together, restoring the state the
                        // constructor leaves.
                        if (count == 1)
                        {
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
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Subscribes a terminate handler with its own advised sink and cookie.
        /// </summary>
        public void add_OnTerminate(_IMiriToEvents_OnTerminateEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);

            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                _IMiriToEvents_SinkHelper sinkHelper = new _IMiriToEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                // remove_OnTerminate finds this sink by comparing this field.
                sinkHelper.m_OnTerminateDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Unadvises the first sink whose terminate delegate equals the handler. Unmatched handlers
        /// are ignored.
        /// </summary>
        public void remove_OnTerminate(_IMiriToEvents_OnTerminateEventHandler handler)
        {
            System.Threading.Monitor.Enter(this);

            try
            {
                int count = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;

                for (int index = 0; index < count; index++)
                {
                    _IMiriToEvents_SinkHelper sinkHelper = (_IMiriToEvents_SinkHelper) m_aEventSinkHelpers[index];

                    if (sinkHelper.m_OnTerminateDelegate != null && sinkHelper.m_OnTerminateDelegate.Equals(handler) == true)
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        // Pre-removal count of 1 means no sinks remain for any event.
                        if (count == 1)
                        {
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
                System.Threading.Monitor.Exit(this);
            }
        }
        #endregion

        /// <summary>
        /// The container is only cast here. The connection point is not requested until the first
        /// add, so constructing the provider performs no Advise.
        /// </summary>
        public _IMiriToEvents_EventProvider(object container)
        {
            // For a COM object this cast performs an interface query, and it throws
            // InvalidCastException if the object lacks the interface.
            m_ConnectionPointContainer = (UCOMIConnectionPointContainer)container;
        }

        #region IDisposable Members

        /// <summary>
        /// Runs without taking the monitor, unlike the add and remove accessors.
        /// </summary>
        public void Dispose()
        {
            // MethodInfo.Invoke on the virtual Object.Finalize dispatches to this instance's
            // most-derived override. Finalization therefore runs now, on the calling thread;
            // Object's own Finalize does nothing.
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);

            // Keeps the garbage collector from running Finalize a second time after it has already
            // been invoked above.
            System.GC.SuppressFinalize(this);
        }

        #endregion 	
    }
}
