namespace ValnoTix
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// The coclass interface: the control's methods and properties together with its event.
    /// </summary>
    [ComImport]
    [Guid("0A8A594F-B22B-4A0A-BB8C-B366F9137A8B")]
    [CoClass(typeof(SelnoviaThermoClass))]
    public interface SelnoviaThermo : ISelnoviaThermo, _ISelnoviaThermoEvents_Event
    {
    }

    /// <summary>
    /// The control's event as a .NET event, in the add_/remove_ form the event provider implements.
    /// </summary>
    [ComVisible(false)]
    public interface _ISelnoviaThermoEvents_Event
    {
        void add_OnDeviceRemoved(_ISelnoviaThermoEvents_OnDeviceRemovedEventHandler handler);
        void remove_OnDeviceRemoved(_ISelnoviaThermoEvents_OnDeviceRemovedEventHandler handler);
    }

    internal sealed partial class _IAdvThermoEvents_EventProvider
    {
        ~_IAdvThermoEvents_EventProvider()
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
                foreach (_ISelnoviaThermoEvents_SinkHelper sink in m_aEventSinkHelpers)
                {
                    m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                }
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }
}
