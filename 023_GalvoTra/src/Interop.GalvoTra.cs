/*
 * Declares the managed side of a COM counter component: a creatable class and a dual interface for
 * device listing and measurement reads, a dispatch-only event interface with a single data-ready
 * callback, a matching delegate, and enums for counter settings and error codes. The class and
 * interface members have no managed bodies, so every call goes through COM interop to the
 * registered component. The sink helper implements the event interface and forwards each
 * OnDataReady callback to the delegate it holds.
 */
namespace GalvoTra
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ClassInterfaceType.None means no class interface is generated, so COM reaches the sink only
    /// through _IAdvCounterEvents.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _IAdvCounterEvents_SinkHelper : _IAdvCounterEvents
    {
        /// <summary>
        /// Each incoming OnDataReady call is passed to this delegate. While it is null, callbacks
        /// are silently dropped.
        /// </summary>
        public _IAdvCounterEvents_OnDataReadyEventHandler m_OnDataReadyDelegate;
        /// <summary>
        /// Set to 0 by the constructor. Nothing in this file changes it afterwards.
        /// </summary>
        public int m_dwCookie;

        internal _IAdvCounterEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_OnDataReadyDelegate = null;
        }

        /// <summary>
        /// The data argument is passed by ref, so a delegate that replaces the object hands the new
        /// value back to the calling component.
        /// </summary>
        public void OnDataReady(ref object a)
        {
            if (this.m_OnDataReadyDelegate != null)
            {
                this.m_OnDataReadyDelegate(ref a);
                return;
            }
        }
    }

    /// <summary>
    /// ComImport gives the class no managed implementation; creating it activates the COM class
    /// with this Guid. ComSourceInterfaces names _IAdvCounterEvents as the outgoing event
    /// interface, written as a list ending in two null characters.
    /// </summary>
    [Guid("82C05175-7BA3-48C8-B426-B1BD5B784750"), TypeLibType(TypeLibTypeFlags.FCanCreate), ComSourceInterfaces("GalvoTra._IAdvCounterEvents\0\0"), ClassInterface(ClassInterfaceType.None), ComImport]
    public class AdvCounterClass : IAdvCounter, AdvCounter, _IAdvCounterEvents_Event
    {
        /// <summary>
        /// These DispIds match the ones on IAdvCounter, so late-bound calls through either type
        /// reach the same members.
        /// </summary>
        [DispId(15), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool SelectDevice();
        [DispId(0x10), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int GetDeviceListFirst([MarshalAs(UnmanagedType.BStr)] out string DeviceName);
        [DispId(0x11), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int GetDeviceListNext([MarshalAs(UnmanagedType.BStr)] out string DeviceName);
        /// <summary>
        /// UnmanagedType.Struct on an object parameter marshals it as a VARIANT. Both data and
        /// overflow are outputs filled by the component.
        /// </summary>
        [DispId(0x12), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ReadMeasurementValue([MarshalAs(UnmanagedType.Struct)] out object data, out bool overflow);
        [DispId(0x13), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool GetSupportedMeasurementType([In] int Channel, [MarshalAs(UnmanagedType.Struct)] out object typeList, out int typeCount);
        /// <summary>
        /// DispId -552 is the standard OLE about-box identifier.
        /// </summary>
        [DispId(-552), MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AboutBox();
        /// <summary>
        /// These are the event accessors required by _IAdvCounterEvents_Event; they add and remove
        /// OnDataReady handlers.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void add_OnDataReady(_IAdvCounterEvents_OnDataReadyEventHandler pDelegate);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void remove_OnDataReady(_IAdvCounterEvents_OnDataReadyEventHandler pDelegate);
    }

    [Guid("D0BF1D43-1546-428E-84F3-B8BF88F3EF4A")]
    public enum CountingEdge
    {
        RisingEdge = 0,
        FallingEdge = 1
    }

    /// <summary>
    /// The values run from 0 to 22 with no gaps. The hex literals only change the notation, for
    /// example 0x10 is 16 and follows 15.
    /// </summary>
    [Guid("4B097815-5DA6-4E9D-95AA-1977A2FF5993")]
    public enum ErrorCode
    {
        CounterCtrlNoError = 0,
        NotEnoughMemory = 1,
        BufferTypeMismatch = 2,
        CreateThreadFailed = 3,
        InvalidParameter = 4,
        NoDeviceOpened = 5,
        NoDeviceList = 6,
        NoDeviceInstalled = 7,
        DevNotSupportCounter = 8,
        ChannelNotSupportCounter = 9,
        DeviceConfigDataLost = 10,
        InvalidChannelNumber = 11,
        TypeNotSupportedByChannel = 12,
        MeasurementAlreadyRunning = 13,
        ParametersOutOfRange = 14,
        InvalidMeasurementType = 15,
        ParamNotSupportedByChannel = 0x10,
        UserBufferInsufficiant = 0x11,
        InvalidGateMode = 0x12,
        InvalidCountingEdge = 0x13,
        InvalidOutPinSignal = 20,
        InvalidFreqGatePeriod = 0x15,
        DriverError = 0x16
    }

    /// <summary>
    /// FDual allows calls either through the vtable or by DispId through IDispatch.
    /// </summary>
    [Guid("387FF642-A214-4B1F-81C5-6C5FB50850B8"), ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface IAdvCounter
    {
        [DispId(15), MethodImpl(MethodImplOptions.InternalCall)]
        bool SelectDevice();
        [DispId(0x10), MethodImpl(MethodImplOptions.InternalCall)]
        int GetDeviceListFirst([MarshalAs(UnmanagedType.BStr)] out string DeviceName);
        [DispId(0x11), MethodImpl(MethodImplOptions.InternalCall)]
        int GetDeviceListNext([MarshalAs(UnmanagedType.BStr)] out string DeviceName);
        [DispId(0x12), MethodImpl(MethodImplOptions.InternalCall)]
        bool ReadMeasurementValue([MarshalAs(UnmanagedType.Struct)] out object data, out bool overflow);
        [DispId(0x13), MethodImpl(MethodImplOptions.InternalCall)]
        bool GetSupportedMeasurementType([In] int Channel, [MarshalAs(UnmanagedType.Struct)] out object typeList, out int typeCount);
        [DispId(-552), MethodImpl(MethodImplOptions.InternalCall)]
        void AboutBox();
    }

    [Guid("4B097815-5DA6-4E9D-95AA-5608A2FF5993")]
    public enum GateMode
    {
        /// <summary>
        /// No explicit values are given, so these members are 0, 1 and 2 in the order listed.
        /// </summary>
        NoGateOrUnProgrammable,
        HighLevel,
        LowLevel
    }

    [Guid("14DF48D9-147C-42E6-B4E8-5C00A15A95E3")]
    public enum MeasurementType
    {
        EventCounting = 0,
        FrequencyMeasurement = 1,
        PWMeasurement = 2,
        TimerInterrupt = 3,
        CounterInterrupt = 4
    }

    [Guid("D2F2510F-FFD1-4BE4-9267-F1D4445F2B14")]
    public enum TCOutPinSignal
    {
        NoSignal = 0,
        HighPulse = 1,
        LowPulse = 2,
        LowToHigh = 3,
        HighToLow = 4
    }

    /// <summary>
    /// InterfaceIsIDispatch means the component delivers events through IDispatch::Invoke, matched
    /// by DispId 1.
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("9052E7A9-C1F7-4EA7-94D4-B5FC0E690084"), ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _IAdvCounterEvents
    {
        /// <summary>
        /// PreserveSig stops the runtime from turning a returned HRESULT into an exception.
        /// </summary>
        [DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void OnDataReady([In, MarshalAs(UnmanagedType.Struct)] ref object data);
    }

    /// <summary>
    /// ComVisible(false) keeps this delegate out of the COM type information.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IAdvCounterEvents_OnDataReadyEventHandler([In, MarshalAs(UnmanagedType.Struct)] ref object data);
}
