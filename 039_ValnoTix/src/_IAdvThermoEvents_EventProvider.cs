/*
 * Connects .NET handlers for a device-removed event to a COM object's connection-point event
 * source. The constructor keeps the object as a connection point container. The first handler
 * added looks up the connection point. Each added handler gets its own sink helper, which is
 * advised on that point and kept together with its cookie. Removing a handler unadvises its sink,
 * and removing the last one releases the connection point so that a later add starts over. Access
 * to the shared list and connection point is serialized by locking on the instance.
 */
namespace ValnoTix
{

    using System.Runtime.InteropServices;
    using System;
    using System.Collections;
    
    // Event source helper class
    internal sealed partial class _IAdvThermoEvents_EventProvider: _ISelnoviaThermoEvents_Event, IDisposable
    {
        private UCOMIConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Sink helpers in the order they were added; null until Init runs and again after the last
        /// handler is removed.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;

        private UCOMIConnectionPoint m_ConnectionPoint;

        // Local function to initialize connection point
        private void  Init()
        {
            UCOMIConnectionPoint tmp=null;
            // Identifies the event interface whose connection point is requested from the
            // container.
            Guid IID_Ev = new Guid(new byte[]{0x13, 0x4, 0x39, 0xd1, 0x86, 0x82, 0xcb, 0x41, 0x96, 0x64, 0xb1, 0x78, 0x77, 0x32, 0xc1, 0x48});
            m_ConnectionPointContainer.FindConnectionPoint(ref IID_Ev, out tmp);
            m_ConnectionPoint = tmp;
            m_aEventSinkHelpers = new ArrayList();
        }
        public void add_OnDeviceRemoved(_ISelnoviaThermoEvents_OnDeviceRemovedEventHandler handler)
        {
            lock(this)
            {
                if (m_ConnectionPoint == null) 
                    Init();
                _ISelnoviaThermoEvents_SinkHelper aSinkHelper = new _ISelnoviaThermoEvents_SinkHelper();
                int cookie = 0;
                // Advise returns the cookie that Unadvise later needs to detach exactly this sink.
                m_ConnectionPoint.Advise(aSinkHelper, out cookie);
                aSinkHelper.m_dwCookie = cookie;
                aSinkHelper.m_OnDeviceRemovedDelegate = handler;
                m_aEventSinkHelpers.Add(aSinkHelper);
            }
        }

        public void remove_OnDeviceRemoved(_ISelnoviaThermoEvents_OnDeviceRemovedEventHandler handler)
        {	
            lock(this)
            {
                int count = (m_aEventSinkHelpers == null) ? 0 : m_aEventSinkHelpers.Count;
                int i;
                for(i=0; i<count; i++)
                {
                    _ISelnoviaThermoEvents_SinkHelper aSink = (_ISelnoviaThermoEvents_SinkHelper)m_aEventSinkHelpers[i];
                    // Only the first sink whose delegate equals the handler is removed, so a
                    // handler added twice needs two removals.
                    if (aSink.m_OnDeviceRemovedDelegate != null && aSink.m_OnDeviceRemovedDelegate.Equals(handler))
                    {	
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(aSink.m_dwCookie);
                        // count was taken before RemoveAt, so a value of 1 means the list is now
                        // empty.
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
        }

        public _IAdvThermoEvents_EventProvider(Object objThermo)
        {
            // The cast throws InvalidCastException if the object does not implement the container
            // interface.
            m_ConnectionPointContainer = (UCOMIConnectionPointContainer)objThermo;
        }

        public void Dispose()
        {
            this.Cleanup();
            GC.SuppressFinalize(this);
        }
    }
}
