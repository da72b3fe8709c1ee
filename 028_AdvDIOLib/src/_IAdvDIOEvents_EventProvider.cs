namespace AdvDIOLib {
    using System;
    using System.Runtime.InteropServices;
    using System.Collections;

    // Event support class for the '_IAdvDIOEvents' event interface
    sealed internal partial class _IAdvDIOEvents_EventProvider : _IAdvDIOEvents_Event, IDisposable
    {

        /// <summary>
        /// The cast throws InvalidCastException if the source does not implement the connection
        /// point container. The connection point itself is not looked up here; the first handler
        /// added does that.
        /// </summary>
        public _IAdvDIOEvents_EventProvider(object objSource)
        {
            m_ConnectionPointContainer = (UCOMIConnectionPointContainer)objSource;
        }

        // Initialize the connection point
        private void Init()
        {
            UCOMIConnectionPoint pConnPoint = null;
            // Identifies the event interface whose connection point is requested. Guid(byte[])
            // requires exactly 16 bytes and throws otherwise.
            Guid IID_Event = new Guid(new byte[] { 
                0x69, 0x2d, 7, 0x83, 0xaf, 0x75, 0xbf, 0x42, 0xb0, 0x7d, 0xf2, 0xa5, 0x68, 0xd1, 0x81, 9
             });
            // Query for the connection point
            m_ConnectionPointContainer.FindConnectionPoint(ref IID_Event, out pConnPoint);
            m_ConnectionPoint = (UCOMIConnectionPoint)pConnPoint;
            // Create the event sink collection
            m_aEventSinkHelpers = new ArrayList();
        }

        //  -------------------------------------------------------------
        //  _IAdvDIOEvents_EventProvider::add_OnDeviceRemoved
        //  -------------------------------------------------------------
        public void add_OnDeviceRemoved(_IAdvDIOEvents_OnDeviceRemovedEventHandler del)
        {
            // All four events share this instance as their lock, so adds and removes on any event
            // are serialized against one another and against Init.
            lock (this)
            {
                // Init the connection point if hasn't been created yet
                if (m_ConnectionPoint == null)
                {
                    // Runs on the first add, and again after the last handler was removed, because
                    // removal nulls the connection point and the sink list.
                    Init();
                }
                // Each add gets its own sink and cookie. Adding the same delegate twice gives two
                // sinks, and each remove call takes away only one of them.
                _IAdvDIOEvents_SinkHelper EventSink = new _IAdvDIOEvents_SinkHelper();
                // Advise the connections point
                m_ConnectionPoint.Advise(EventSink, out EventSink.m_dwCookie);
                // Set the delegate
                EventSink.m_OnDeviceRemovedDelegate = del;
                // Add the event sink to the collection
                m_aEventSinkHelpers.Add(EventSink);
            }
        }

        //  -------------------------------------------------------------
        //  _IAdvDIOEvents_EventProvider::remove_OnDeviceRemoved
        //  -------------------------------------------------------------
        public void remove_OnDeviceRemoved(_IAdvDIOEvents_OnDeviceRemovedEventHandler del)
        {
            // Takes the same lock as the add methods, so the list and the connection point cannot
            // change during the scan.
            lock (this)
            {
                // The list is null before any add and after the last removal. Removing a delegate
                // in that state is silently ignored, as is removing one that matches no sink.
                if (m_aEventSinkHelpers == null)
                {
                    return;
                }
                // Holds the count from before any removal. The loop breaks right after RemoveAt,
                // so the stale count is never used to index past the end.
                int nCount = m_aEventSinkHelpers.Count;
                for (int i = 0; i < nCount; i++)
                {
                    // Get the event sink helper from the collection
                    _IAdvDIOEvents_SinkHelper EventSink = (_IAdvDIOEvents_SinkHelper)m_aEventSinkHelpers[i];

                    // If the delegate matches then remove it from the collection
                    if (EventSink.m_OnDeviceRemovedDelegate != null && EventSink.m_OnDeviceRemovedDelegate.Equals(del))
                    {
                        // Remove from collection
                        m_aEventSinkHelpers.RemoveAt(i);
                        // Unadvise the connection point using the cookie
                        m_ConnectionPoint.Unadvise(EventSink.m_dwCookie);
                        // Release the conenction point if we don't have anymore listeners
                        if (nCount == 1)
                        {
                            // The count was taken before removal, so 1 here means the list is now
                            // empty.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            // Nulling both fields lets the next add run Init again for a fresh
                            // connection point and list.
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        // Say we're done
                        break;
                    }
                }
            }
        }

        //  -------------------------------------------------------------
        //  _IAdvDIOEvents_EventProvider::add_OnDiPatternMatch
        //  -------------------------------------------------------------
        public void add_OnDiPatternMatch(_IAdvDIOEvents_OnDiPatternMatchEventHandler del)
        {
            // Same pattern as the device-removed add: one sink per handler, advised before it is
            // stored in the list.
            lock (this)
            {
                // Init the connection point if hasn't been created yet
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                _IAdvDIOEvents_SinkHelper EventSink = new _IAdvDIOEvents_SinkHelper();
                // Advise the connections point
                m_ConnectionPoint.Advise(EventSink, out EventSink.m_dwCookie);
                // Set the delegate
                EventSink.m_OnDiPatternMatchDelegate = del;
                // Add the event sink to the collection
                m_aEventSinkHelpers.Add(EventSink);
            }
        }

        //  -------------------------------------------------------------
        //  _IAdvDIOEvents_EventProvider::remove_OnDiPatternMatch
        //  -------------------------------------------------------------
        public void remove_OnDiPatternMatch(_IAdvDIOEvents_OnDiPatternMatchEventHandler del)
        {
            // Only sinks whose pattern-match delegate is set and equal to the argument match, so
            // sinks registered for other events are never removed here.
            lock (this)
            {
                if (m_aEventSinkHelpers == null)
                {
                    return;
                }
                int nCount = m_aEventSinkHelpers.Count;
                for (int i = 0; i < nCount; i++)
                {
                    // Get the event sink helper from the collection
                    _IAdvDIOEvents_SinkHelper EventSink = (_IAdvDIOEvents_SinkHelper)m_aEventSinkHelpers[i];

                    // If the delegate matches then remove it from the collection
                    if (EventSink.m_OnDiPatternMatchDelegate != null && EventSink.m_OnDiPatternMatchDelegate.Equals(del))
                    {
                        // Remove from collection
                        m_aEventSinkHelpers.RemoveAt(i);
                        // Unadvise the connection point using the cookie
                        m_ConnectionPoint.Unadvise(EventSink.m_dwCookie);
                        // Release the conenction point if we don't have anymore listeners
                        if (nCount == 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        // Say we're done
                        break;
                    }
                }
            }
        }

        //  -------------------------------------------------------------
        //  _IAdvDIOEvents_EventProvider::add_OnDiStatusChange
        //  -------------------------------------------------------------
        public void add_OnDiStatusChange(_IAdvDIOEvents_OnDiStatusChangeEventHandler del)
        {
            // Same pattern as the device-removed add, storing the status-change delegate.
            lock (this)
            {
                // Init the connection point if hasn't been created yet
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                _IAdvDIOEvents_SinkHelper EventSink = new _IAdvDIOEvents_SinkHelper();
                // Advise the connections point
                m_ConnectionPoint.Advise(EventSink, out EventSink.m_dwCookie);
                // Set the delegate
                EventSink.m_OnDiStatusChangeDelegate = del;
                // Add the event sink to the collection
                m_aEventSinkHelpers.Add(EventSink);
            }
        }

        //  -------------------------------------------------------------
        //  _IAdvDIOEvents_EventProvider::remove_OnDiStatusChange
        //  -------------------------------------------------------------
        public void remove_OnDiStatusChange(_IAdvDIOEvents_OnDiStatusChangeEventHandler del)
        {
            // Matches only on the status-change delegate and removes at most one sink per call.
            lock (this)
            {
                if (m_aEventSinkHelpers == null)
                {
                    return;
                }
                int nCount = m_aEventSinkHelpers.Count;
                for (int i = 0; i < nCount; i++)
                {
                    // Get the event sink helper from the collection
                    _IAdvDIOEvents_SinkHelper EventSink = (_IAdvDIOEvents_SinkHelper)m_aEventSinkHelpers[i];

                    // If the delegate matches then remove it from the collection
                    if (EventSink.m_OnDiStatusChangeDelegate != null && EventSink.m_OnDiStatusChangeDelegate.Equals(del))
                    {
                        // Remove from collection
                        m_aEventSinkHelpers.RemoveAt(i);
                        // Unadvise the connection point using the cookie
                        m_ConnectionPoint.Unadvise(EventSink.m_dwCookie);
                        // Release the conenction point if we don't have anymore listeners
                        if (nCount == 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        // Say we're done
                        break;
                    }
                }
            }
        }

        //  -------------------------------------------------------------
        //  _IAdvDIOEvents_EventProvider::add_OnDiInterrupt
        //  -------------------------------------------------------------
        public void add_OnDiInterrupt(_IAdvDIOEvents_OnDiInterruptEventHandler del)
        {
            // Same pattern as the device-removed add, storing the interrupt delegate.
            lock (this)
            {
                // Init the connection point if hasn't been created yet
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                _IAdvDIOEvents_SinkHelper EventSink = new _IAdvDIOEvents_SinkHelper();
                // Advise the connections point
                m_ConnectionPoint.Advise(EventSink, out EventSink.m_dwCookie);
                // Set the delegate
                EventSink.m_OnDiInterruptDelegate = del;
                // Add the event sink to the collection
                m_aEventSinkHelpers.Add(EventSink);
            }
        }

        //  -------------------------------------------------------------
        //  _IAdvDIOEvents_EventProvider::remove_OnDiInterrupt
        //  -------------------------------------------------------------
        public void remove_OnDiInterrupt(_IAdvDIOEvents_OnDiInterruptEventHandler del)
        {
            // Matches only on the interrupt delegate and removes at most one sink per call.
            lock (this)
            {
                if (m_aEventSinkHelpers == null)
                {
                    return;
                }
                int nCount = m_aEventSinkHelpers.Count;
                for (int i = 0; i < nCount; i++)
                {
                    // Get the event sink helper from the collection
                    _IAdvDIOEvents_SinkHelper EventSink = (_IAdvDIOEvents_SinkHelper)m_aEventSinkHelpers[i];

                    // If the delegate matches then remove it from the collection
                    if (EventSink.m_OnDiInterruptDelegate != null && EventSink.m_OnDiInterruptDelegate.Equals(del))
                    {
                        // Remove from collection
                        m_aEventSinkHelpers.RemoveAt(i);
                        // Unadvise the connection point using the cookie
                        m_ConnectionPoint.Unadvise(EventSink.m_dwCookie);
                        // Release the conenction point if we don't have anymore listeners
                        if (nCount == 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        // Say we're done
                        break;
                    }
                }
            }
        }

        /// <summary>
        /// Set once in the constructor. The two fields below are created together by Init and
        /// cleared together when the last sink is removed, so both are null or both are set.
        /// </summary>
        UCOMIConnectionPointContainer m_ConnectionPointContainer = null;
        ArrayList m_aEventSinkHelpers = null;
        UCOMIConnectionPoint m_ConnectionPoint = null;

        #region IDisposable Members

        public void Dispose()
        {
            Cleanup();
            // Keeps the finalizer from running again once Dispose has done the cleanup.
            GC.SuppressFinalize(this);
        }

        #endregion
    }
}
