/*
 * Declares the managed side of a COM pulse-control component. The creatable class AdvPulseClass
 * and the interface IAdvPulse declare the same methods with the same dispatch IDs. Those methods
 * have no managed bodies, so the runtime carries out each call on the underlying COM object. The
 * enums ErrorCode and MeasurementType give names to integer values used with these calls. Event
 * wiring is split between a sink helper that holds a connection cookie and an event provider that
 * finds the events connection point of a container object and keeps a list for sinks. The
 * provider's connection point and list stay null until its Init runs, so Init has to come before
 * any use of them.
 */
namespace AdvPulseLib {
    using System;
    using System.Collections;
    
    
    /// <summary>
    /// ClassInterfaceType.None means COM callers see this sink only through the events interface it
    /// implements, with no generated class interface of its own.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class _IAdvPulseEvents_SinkHelper : AdvPulseLib._IAdvPulseEvents {
        /// <summary>
        /// Holds the connection cookie, which the connection-point protocol hands out when a sink
        /// is advised and needs back to unadvise it.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// Internal, so only code in this assembly can create sinks.
        /// </summary>
        internal _IAdvPulseEvents_SinkHelper() {
            // The cookie starts at 0 before any connection is recorded in it.
            this.m_dwCookie = 0;
        }
    }
    
    /// <summary>
    /// Also implements IDisposable, so callers can release it explicitly through Dispose.
    /// </summary>
    internal sealed class _IAdvPulseEvents_EventProvider : AdvPulseLib._IAdvPulseEvents_Event, System.IDisposable {
        /// <summary>
        /// Set once by the constructor; Init queries it for the events connection point.
        /// </summary>
        private System.Runtime.InteropServices.UCOMIConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Stays null until Init creates it empty.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Stays null until Init succeeds.
        /// </summary>
        private System.Runtime.InteropServices.UCOMIConnectionPoint m_ConnectionPoint;

        private void Init() {
            System.Runtime.InteropServices.UCOMIConnectionPoint tempConnectionPoint = null;
            // Identifier of the events interface, given as 16 raw bytes. It has to match the IID
            // that the container registered, or no connection point is found.
            System.Guid IID__IAdvPulseEvents = new System.Guid(new byte[] { 253, 224, 64, 125, 51, 213, 135, 79, 137, 166, 124, 74, 4, 164, 76, 223 });
            // FindConnectionPoint signals failure by throwing COMException, and in that case
            // neither field below is assigned.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref IID__IAdvPulseEvents, out tempConnectionPoint);
            this.m_ConnectionPoint = ((System.Runtime.InteropServices.UCOMIConnectionPoint)(tempConnectionPoint));
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        public _IAdvPulseEvents_EventProvider(object container) {
            // The cast throws InvalidCastException at construction if the object does not
            // implement the connection-point container interface, instead of failing later inside
            // Init.
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.UCOMIConnectionPointContainer)(container));
        }
        
        public void Dispose() {
            // Object.Finalize is protected, so it is looked up through reflection with the
            // Instance and NonPublic flags and then invoked on this instance.
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            // Keeps the garbage collector from running the finalizer a second time, since Dispose
            // has just run it.
            System.GC.SuppressFinalize(this);
        }
    }

    /// <summary>
    /// ComImport class whose extern methods marked InternalCall with MethodCodeType.Runtime have no
    /// managed body, so the runtime forwards each call to the COM object. ComSourceInterfaces names
    /// the events interface in a list ended by two null characters. The class also implements the
    /// _Event interface so that events can be bound to it.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("DCD32E1B-1704-44AC-B918-B410663A0213")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(2)))]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("AdvPulseLib._IAdvPulseEvents\0\0")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public class AdvPulseClass : AdvPulseLib.IAdvPulse, AdvPulseLib.AdvPulse, AdvPulseLib._IAdvPulseEvents_Event {
        
        // Void AboutBox()
        [System.Runtime.InteropServices.DispIdAttribute(-552)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void AboutBox();
        
        // bool SelectDevice()
        [System.Runtime.InteropServices.DispIdAttribute(13)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool SelectDevice();
        
        // Int32 GetDeviceListFirst(out string DeviceName)
        [System.Runtime.InteropServices.DispIdAttribute(14)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern int GetDeviceListFirst([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string DeviceName);
        
        // Int32 GetDeviceListNext(out string DeviceName)
        [System.Runtime.InteropServices.DispIdAttribute(15)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern int GetDeviceListNext([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string DeviceName);
        
        // bool GetSupportedMeasurementType(Int32 Channel, out Object typeList, out Int32 typeCount)
        [System.Runtime.InteropServices.DispIdAttribute(16)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern bool GetSupportedMeasurementType([System.Runtime.InteropServices.In()] int Channel, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] out object typeList, out int typeCount);
        
        // Void GetClkSrcText(Int32 index, out string clkSrcText)
        [System.Runtime.InteropServices.DispIdAttribute(20)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void GetClkSrcText([System.Runtime.InteropServices.In()] int index, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string clkSrcText);
    }
    
    /// <summary>
    /// Result codes. 0 means success and 1 to 21 each name a distinct failure. The Guid attribute
    /// gives the enum its identity in the type library.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("19DE47E5-26B4-4BDF-B3D0-922FBE1C6C1B")]
    public enum ErrorCode {
        
        /// <summary>
        /// The only member that means success; every other member describes a failure.
        /// </summary>
        PulseCtrlNoError = 0,
        
        NotEnoughMemory = 1,
        
        BufferTypeMismatch = 2,
        
        InvalidParameter = 3,
        
        NoDeviceOpened = 4,
        
        NoDeviceList = 5,
        
        NoDeviceInstalled = 6,
        
        DevNotSupportPulse = 7,
        
        ChannelNotSupportPulse = 8,
        
        DeviceConfigDataLost = 9,
        
        InvalidChannelNumber = 10,
        
        TypeNotSupportedByChannel = 11,
        
        MeasurementAlreadyRunning = 12,
        
        ParametersOutOfRange = 13,
        
        PWModulationNotSupported = 14,
        
        FrequenceOutputNotSupported = 15,
        
        InvalidMeasurementType = 16,
        
        InvalidFreqDivider = 17,
        
        InvalidFreqClkSource = 18,
        
        ParamNotSupportedByChannel = 19,
        
        UserBufferInsufficiant = 20,
        
        /// <summary>
        /// Highest member. The values run without gaps from 0 to 21, so casting a number outside
        /// that range yields an enum value with no name.
        /// </summary>
        DriverError = 21,
    }
    
    /// <summary>
    /// Names the three measurement types, 0 to 2. GetSupportedMeasurementType reports the supported
    /// ones for a channel as a VARIANT-marshalled object plus a count, so the caller has to convert
    /// the entries itself.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("D76CC160-E39F-4477-B9B5-B36AB78D4DF4")]
    public enum MeasurementType {
        
        PWModulation = 0,
        
        FreqOut = 1,
        
        PulseOut = 2,
    }
    
    /// <summary>
    /// ComImport interface with the same methods and dispatch IDs as AdvPulseClass. Because the
    /// class implements it, a call through either one reaches the same COM object.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4160)))]
    [System.Runtime.InteropServices.GuidAttribute("355634B6-FABB-4AA0-B3C2-10456F07B904")]
    public interface IAdvPulse {
        
        // Void AboutBox()
        [System.Runtime.InteropServices.DispIdAttribute(-552)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void AboutBox();
        
        // bool SelectDevice()
        [System.Runtime.InteropServices.DispIdAttribute(13)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        bool SelectDevice();
        
        // Int32 GetDeviceListFirst(out string DeviceName)
        [System.Runtime.InteropServices.DispIdAttribute(14)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        int GetDeviceListFirst([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string DeviceName);
        
        // Int32 GetDeviceListNext(out string DeviceName)
        [System.Runtime.InteropServices.DispIdAttribute(15)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        int GetDeviceListNext([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string DeviceName);
        
        // bool GetSupportedMeasurementType(Int32 Channel, out Object typeList, out Int32 typeCount)
        [System.Runtime.InteropServices.DispIdAttribute(16)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        bool GetSupportedMeasurementType([System.Runtime.InteropServices.In()] int Channel, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] out object typeList, out int typeCount);
        
        // Void GetClkSrcText(Int32 index, out string clkSrcText)
        [System.Runtime.InteropServices.DispIdAttribute(20)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void GetClkSrcText([System.Runtime.InteropServices.In()] int index, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string clkSrcText);
    }
}
