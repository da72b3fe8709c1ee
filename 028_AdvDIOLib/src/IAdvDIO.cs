/*
 * Declares the members of the digital I/O control, its events as add_/remove_ pairs, and the sink
 * class that turns the control's event calls into delegate calls. Each sink holds one cookie plus
 * a delegate field per event, and each On method forwards its arguments to that field if it is
 * set. The event provider's finalizer walks its sink list and unadvises each stored cookie before
 * it drops the connection point and the list.
 */
namespace AdvDIOLib
{
    using System;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The digital I/O control's interface, in the shapes AxAdvDIO calls it.
    /// </summary>
    public interface IAdvDIO
    {
        int DeviceNumber { get; set; }
        string DeviceName { get; }
        int LastErrorCode { get; set; }
        string LastErrorMessage { get; set; }
        int DiChannelCount { get; }
        int DiPortCount { get; }
        int DoChannelCount { get; }
        int DoPortCount { get; }
        bool EventEnabled { get; set; }

        void AboutBox();
        bool SelectDevice();
        int GetDeviceListFirst(out string pDeviceName);
        int GetDeviceListNext(out string pDeviceName);

        /// <summary>
        /// With ref parameters, C# requires the caller to initialise both ints before the call, and
        /// the callee may overwrite them.
        /// </summary>
        void GetDiStatusPortInfo(int port, ref int pSupportChan, ref int pSupportMask);
        void GetDiPatternPortInfo(int port, ref int pSupportChan, ref int pSupportMask);
        int GetDiStatusChangePort();
        int GetPatternMatchPortNumber();
        /// <summary>
        /// The setting passes in and out as a plain object, so its runtime shape is not fixed by
        /// this signature and callers must check its type before use.
        /// </summary>
        void GetDioChannelDirection(ref object pSetting);
        void GetDioPortType(ref object pSetting);
        void GetDioPortCount(ref int val);

        /// <summary>
        /// With out parameters, C# guarantees that every value is assigned after a normal return,
        /// and the bool result is reported separately from them.
        /// </summary>
        bool GetDiStatusChangeSetting(int port, out int mask, out int enabled, out int scanStart, out int scanCount);
        bool AssignDiStatusChangeDiScanRange(int port, int scanStart, int scanCount);
        void EnableDiStatusChange(int port, bool enabled);
        bool SetDiStatusChange(int port, int mask);

        bool GetDiPatternMatchSetting(int port, out int mask, out int pattern, out int enabled, out int scanStart, out int scanCount);
        bool AssignDiPatternMatchDiScanRange(int port, int scanStart, int scanCount);
        void EnableDiPatternMatch(int port, bool enabled);
        bool SetDiPatternMatch(int port, int pattern, int mask);

        bool GetDiInterruptSetting(int channel, out int enabled, out int trigger, out int scanStart, out int scanCount);
        bool AssignDiInterruptDiScanRange(int channel, int scanStart, int scanCount);
        void EnableDiInterrupt(int channel, bool enabled);
        bool SetDiInterrupt(int channel, int trigger);

        bool SetPortDirection(int port, int direction);
        int GetPortDirection(int port);

        int ReadDiChannel(int channel);
        int ReadDoChannel(int channel);
        /// <summary>
        /// The status comes before the channel here, the reverse of the read methods; both are int,
        /// so swapping them still compiles.
        /// </summary>
        bool WriteDoChannel(int status, int channel);
        bool ReadDiPorts(out object pBuffer, int portStart, int portCount);
        bool ReadDoPorts(out object pBuffer, int portStart, int portCount);
        /// <summary>
        /// The write takes its buffer by ref while the reads use out, so the buffer must be set
        /// before the call and may be replaced by it.
        /// </summary>
        bool WriteDoPorts(ref object pBuffer, int portStart, int portCount);
    }

    /// <summary>
    /// The control's events as .NET events, in the add_/remove_ form the event provider implements.
    /// </summary>
    [ComVisible(false)]
    public interface _IAdvDIOEvents_Event
    {
        void add_OnDeviceRemoved(_IAdvDIOEvents_OnDeviceRemovedEventHandler del);
        void remove_OnDeviceRemoved(_IAdvDIOEvents_OnDeviceRemovedEventHandler del);
        void add_OnDiPatternMatch(_IAdvDIOEvents_OnDiPatternMatchEventHandler del);
        void remove_OnDiPatternMatch(_IAdvDIOEvents_OnDiPatternMatchEventHandler del);
        void add_OnDiStatusChange(_IAdvDIOEvents_OnDiStatusChangeEventHandler del);
        void remove_OnDiStatusChange(_IAdvDIOEvents_OnDiStatusChangeEventHandler del);
        void add_OnDiInterrupt(_IAdvDIOEvents_OnDiInterruptEventHandler del);
        void remove_OnDiInterrupt(_IAdvDIOEvents_OnDiInterruptEventHandler del);
    }

    /// <summary>
    /// One sink per handler the event provider adds: the control calls it through _IAdvDIOEvents
    /// and it calls the delegate that is set, if any.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _IAdvDIOEvents_SinkHelper : _IAdvDIOEvents
    {
        /// <summary>
        /// This holds the value that Advise returned; Cleanup passes it to Unadvise.
        /// </summary>
        public int m_dwCookie;
        /// <summary>
        /// Each field stays null until something assigns it, and the null-conditional invoke drops
        /// any event whose field is null.
        /// </summary>
        public _IAdvDIOEvents_OnDeviceRemovedEventHandler m_OnDeviceRemovedDelegate;
        public _IAdvDIOEvents_OnDiPatternMatchEventHandler m_OnDiPatternMatchDelegate;
        public _IAdvDIOEvents_OnDiStatusChangeEventHandler m_OnDiStatusChangeDelegate;
        public _IAdvDIOEvents_OnDiInterruptEventHandler m_OnDiInterruptDelegate;

        /// <summary>
        /// The internal constructor means only code in this assembly can create sinks, even though
        /// the type is public.
        /// </summary>
        internal _IAdvDIOEvents_SinkHelper()
        {
        }

        public void OnDiInterrupt(int channel, ref object data, int scanStart, int scanCount)
        {
            // data is passed on by ref, so when the handler assigns to it, this method's caller
            // sees the new value on return.
            m_OnDiInterruptDelegate?.Invoke(channel, ref data, scanStart, scanCount);
        }

        public void OnDiStatusChange(int port, ref object data, int scanStart, int scanCount)
        {
            m_OnDiStatusChangeDelegate?.Invoke(port, ref data, scanStart, scanCount);
        }

        public void OnDiPatternMatch(int port, ref object data, int scanStart, int scanCount)
        {
            m_OnDiPatternMatchDelegate?.Invoke(port, ref data, scanStart, scanCount);
        }

        public void OnDeviceRemoved(int deviceNumber)
        {
            m_OnDeviceRemovedDelegate?.Invoke(deviceNumber);
        }
    }

    sealed internal partial class _IAdvDIOEvents_EventProvider
    {
        /// <summary>
        /// Connections that are still advised when the provider is collected get unadvised here
        /// through Cleanup.
        /// </summary>
        ~_IAdvDIOEvents_EventProvider()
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
                // A null connection point means cleanup has already run or nothing was ever
                // connected, so repeated calls return early.
                if (m_ConnectionPoint == null)
                {
                    return;
                }
                foreach (_IAdvDIOEvents_SinkHelper sink in m_aEventSinkHelpers)
                {
                    m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                }
                m_ConnectionPoint = null;
                // Clearing both fields leaves the provider holding no reference to the connection
                // point or to any sink.
                m_aEventSinkHelpers = null;
            }
        }
    }
}
