namespace GalvoTra
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// The counter control's coclass interface: its methods and its events.
    /// </summary>
    [ComImport, Guid("387FF642-A214-4B1F-81C5-6C5FB50850B8"), CoClass(typeof(AdvCounterClass))]
    public interface AdvCounter : IAdvCounter, _IAdvCounterEvents_Event
    {
    }

    /// <summary>
    /// The control's events, in the add_/remove_ form the event provider implements.
    /// </summary>
    [ComVisible(false)]
    public interface _IAdvCounterEvents_Event
    {
        void add_OnDataReady(_IAdvCounterEvents_OnDataReadyEventHandler pDelegate);
        void remove_OnDataReady(_IAdvCounterEvents_OnDataReadyEventHandler pDelegate);
    }

    internal sealed partial class _IAdvCounterEvents_EventProvider
    {
        ~_IAdvCounterEvents_EventProvider()
        {
            Cleanup();
        }

        /// <summary>
        /// Unadvises every sink still connected and lets the connection point go.
        /// </summary>
        private void Cleanup()
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    return;
                }
                foreach (_IAdvCounterEvents_SinkHelper sink in m_aEventSinkHelpers)
                {
                    m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                }
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }
}
