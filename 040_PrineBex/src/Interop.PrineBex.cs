namespace PrineBex {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System;
    // The control's interface and its events stand here under their short names; they are the
    // same interface and delegates as ISelnoviaAI and _ISelnoviaAIEvents* (one IID).
    using IAdvAI = PrineBex.ISelnoviaAI;
    using _IAdvAIEvents = PrineBex._ISelnoviaAIEvents;
    using _IAdvAIEvents_Event = PrineBex._ISelnoviaAIEvents_Event;
    using _IAdvAIEvents_OnDeviceRemovedEventHandler = PrineBex._ISelnoviaAIEvents_OnDeviceRemovedEventHandler;
    using _IAdvAIEvents_OnPartialBulkDataReadyEventHandler = PrineBex._ISelnoviaAIEvents_OnPartialBulkDataReadyEventHandler;
    using _IAdvAIEvents_OnTimeOutEventHandler = PrineBex._ISelnoviaAIEvents_OnTimeOutEventHandler;
    using _IAdvAIEvents_OnOverrunEventHandler = PrineBex._ISelnoviaAIEvents_OnOverrunEventHandler;
    using _IAdvAIEvents_OnFirstHalfBulkDataReadyEventHandler = PrineBex._ISelnoviaAIEvents_OnFirstHalfBulkDataReadyEventHandler;
    using _IAdvAIEvents_OnSecondHalfBulkDataReadyEventHandler = PrineBex._ISelnoviaAIEvents_OnSecondHalfBulkDataReadyEventHandler;
    using _IAdvAIEvents_OnTerminateEventHandler = PrineBex._ISelnoviaAIEvents_OnTerminateEventHandler;
    
    /// <summary>
    ///An enumeration describes return code</summary>
    [GuidAttribute("4A5DB367-B8E8-41EC-81F6-345EEA65DF95")]
    public enum AIErrorCode {
        
        /// <summary>
        ///NO ERROR</summary>
        AICtrlNoError = 0,
        
        /// <summary>
        ///Memory is not enough</summary>
        NotEnoughMemory = 1,
        
        /// <summary>
        ///Buffer's type mismatched</summary>
        BufferTypeMismatched = 2,
        
        /// <summary>
        ///Thread-creating does not succeed</summary>
        CreateThreadFailed = 3,
        
        /// <summary>
        ///Invalid parameter</summary>
        InvalidParameter = 4,
        
        /// <summary>
        ///Device is not opened</summary>
        NoDeviceOpened = 5,
        
        /// <summary>
        ///Invalid data sample rate</summary>
        InvalidDataSampleRate = 6,
        
        /// <summary>
        ///Failed to switch to bus-master delay mode</summary>
        BusMasterDelayModeFailed = 7,
        
        /// <summary>
        ///Failed to switch to bus-master about mode</summary>
        BusMasterAboutModeFailed = 8,
        
        /// <summary>
        ///Device doesn&apos;t support A/D</summary>
        DeviceNotSupportAI = 9,
        
        /// <summary>
        ///Device doesn&apos;t support FIFO A/D</summary>
        DeviceNotSupportFAI = 10,
        
        /// <summary>
        ///Invalid signal connection</summary>
        InvalidSignalConnection = 11,
        
        /// <summary>
        ///Invalid scan start channel</summary>
        InvalidScanStartChannel = 12,
        
        /// <summary>
        ///Invalid scan channel count</summary>
        InvalidScanChannelCount = 13,
        
        /// <summary>
        ///Invalid value of DataReturnType parameter</summary>
        InvalidDataReturnType = 14,
        
        /// <summary>
        ///File-synchronous transfer process time-out</summary>
        SyncFileTransferTimeOut = 15,
        
        /// <summary>
        ///File-synchronous transfer failed</summary>
        SyncFileTransferFailed = 16,
        
        /// <summary>
        ///Memory-synchronous transfer process time-out</summary>
        SyncMemoryTransferTimeOut = 17,
        
        /// <summary>
        ///Memory-synchronous transfer failed</summary>
        SyncMemoryTransferFailed = 18,
        
        /// <summary>
        ///Invalid value of DataType parameter</summary>
        InvalidDataType = 19,
        
        /// <summary>
        ///Failed to create file</summary>
        AICreateFileFailed = 20,
        
        /// <summary>
        ///Invalid A/D channel number</summary>
        AIInvalidChannel = 21,
        
        /// <summary>
        ///Invalid A/D gain code</summary>
        AIInvalidGain = 22,
        
        /// <summary>
        ///Stop-acquire process time-out</summary>
        StopAcquireTimeOut = 23,
        
        /// <summary>
        ///Stop-acquire process failed</summary>
        StopAcquireFailed = 24,
        
        /// <summary>
        ///Cyclic operator failed</summary>
        SyncCyclicFailed = 25,
        
        /// <summary>
        ///No expansion board configured</summary>
        NoExpansionBoardConfigured = 26,
        
        /// <summary>
        ///Invalid expansion channel</summary>
        InvalidExpChannel = 27,
        
        /// <summary>
        ///Driver error</summary>
        DriverError = 28,
    }
    
    /// <summary>
    ///The _IAdvAIEvents_SinkHelper class is a helper class which implements the default callback interface for each outgoing
    ///    interface to the COM object.</summary>
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    public sealed class _IAdvAIEvents_SinkHelper : _IAdvAIEvents {
        
        /// <summary>
        /// Holds the connection-point cookie for this sink; the constructor sets it to 0, and it
        /// stays 0 until the sink is advised.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// Each delegate field is public so the event wrapper can add or remove handlers directly.
        /// A null field means nobody is listening, and the matching callback does nothing.
        /// </summary>
        public _IAdvAIEvents_OnDeviceRemovedEventHandler m_OnDeviceRemovedDelegate;
        
        public _IAdvAIEvents_OnPartialBulkDataReadyEventHandler m_OnPartialBulkDataReadyDelegate;
        
        public _IAdvAIEvents_OnTimeOutEventHandler m_OnTimeOutDelegate;
        
        public _IAdvAIEvents_OnOverrunEventHandler m_OnOverrunDelegate;
        
        public _IAdvAIEvents_OnFirstHalfBulkDataReadyEventHandler m_OnFirstHalfBulkDataReadyDelegate;
        
        public _IAdvAIEvents_OnSecondHalfBulkDataReadyEventHandler m_OnSecondHalfBulkDataReadyDelegate;
        
        public _IAdvAIEvents_OnTerminateEventHandler m_OnTerminateDelegate;
        
        /// <summary>
        ///Constructor for the _IAdvAIEvents_SinkHelper class.</summary>
        internal _IAdvAIEvents_SinkHelper() {
            // Every field starts empty, so a callback that arrives before any handler is attached
            // is dropped instead of throwing a NullReferenceException.
            this.m_dwCookie = 0;
            this.m_OnDeviceRemovedDelegate = null;
            this.m_OnPartialBulkDataReadyDelegate = null;
            this.m_OnTimeOutDelegate = null;
            this.m_OnOverrunDelegate = null;
            this.m_OnFirstHalfBulkDataReadyDelegate = null;
            this.m_OnSecondHalfBulkDataReadyDelegate = null;
            this.m_OnTerminateDelegate = null;
        }
        
        /// <summary>
        /// Called by the COM source when the device goes away. The integer argument is forwarded
        /// unchanged.
        /// </summary>
        public void OnDeviceRemoved(int a) {
            // The null check keeps an unhandled event from faulting inside a COM callback. An
            // exception there would cross the interop boundary back into the source.
            if ((this.m_OnDeviceRemovedDelegate != null)) {
                this.m_OnDeviceRemovedDelegate(a);
            }
        }
        
        /// <summary>
        /// The buffer is passed by reference, so a handler may replace the object the source sees
        /// after the call returns.
        /// </summary>
        public void OnPartialBulkDataReady(ref object a, int b) {
            if ((this.m_OnPartialBulkDataReadyDelegate != null)) {
                this.m_OnPartialBulkDataReadyDelegate(ref a, b);
            }
        }
        
        /// <summary>
        /// Both no-argument events, timeout and overrun, only forward to the handler when one is
        /// set.
        /// </summary>
        public void OnTimeOut() {
            if ((this.m_OnTimeOutDelegate != null)) {
                this.m_OnTimeOutDelegate();
            }
        }
        
        public void OnOverrun() {
            if ((this.m_OnOverrunDelegate != null)) {
                this.m_OnOverrunDelegate();
            }
        }
        
        /// <summary>
        /// The two halves of a double-buffered transfer use the same shape: two buffers by
        /// reference and a count, forwarded unchanged.
        /// </summary>
        public void OnFirstHalfBulkDataReady(ref object a, ref object b, int c) {
            if ((this.m_OnFirstHalfBulkDataReadyDelegate != null)) {
                this.m_OnFirstHalfBulkDataReadyDelegate(ref a, ref b, c);
            }
        }
        
        public void OnSecondHalfBulkDataReady(ref object a, ref object b, int c) {
            if ((this.m_OnSecondHalfBulkDataReadyDelegate != null)) {
                this.m_OnSecondHalfBulkDataReadyDelegate(ref a, ref b, c);
            }
        }
        
        /// <summary>
        /// Terminate carries the same buffer and count arguments as the half-ready events. A
        /// handler can read the final data here.
        /// </summary>
        public void OnTerminate(ref object a, ref object b, int c) {
            if ((this.m_OnTerminateDelegate != null)) {
                this.m_OnTerminateDelegate(ref a, ref b, c);
            }
        }
    }

    /// <summary>
    ///An enumeration describes return type of AI data value</summary>
    [GuidAttribute("4A5DB367-B8E8-41EC-81F6-345EEA65DF94")]
    public enum DataReturnType {
        
        /// <summary>
        ///Nothing</summary>
        Nothing = 0,
        
        /// <summary>
        ///Digital value</summary>
        DigitalValue = 1,
        
        /// <summary>
        ///Analog value</summary>
        AnalogValue = 2,
        
        /// <summary>
        ///Digital and analog values are all returned</summary>
        DigitalandAnalogValue = 3,
    }
    
    /// <summary>
    ///AIFileHelperClass is a container class for objects of type &quot;AIFileHelper&quot;. It is returned by the new
    ///    operator and by members of the PrineBex library that have a return type of type &quot;AIFileHelper&quot;, as well as by
    ///    members of other libraries that have a return type of type &quot;_AIFileHelper&quot; where the return values are objects of
    ///    type &quot;AIFileHelper&quot;. AIFileHelperClass implements every method of the interface type
    ///    &quot;_AIFileHelper&quot; as well as every method of the default interface of an object of type &quot;AIFileHelper&quot; with
    ///    the closest matching parameter signatures.</summary>
    [ComImport(), GuidAttribute("4DA94CA0-F65A-450E-B4CF-0D36392676CF"), ClassInterfaceAttribute(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class AIFileHelperClass : IAIFileHelper, AIFileHelper {
        
        /// <summary>
        /// Loads an acquisition file so the per-channel header getters below can answer for it.
        /// Failures are read back through GetLastError.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public virtual extern void ParseAIFile([In] [MarshalAs(UnmanagedType.BStr)] string szFileName);
        
        /// <summary>
        /// Builds a header from a control object passed as IDispatch. The buffer goes by reference
        /// because it is marshalled as a VARIANT and may come back changed.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern int GenAIFileHeader([In] [MarshalAs(UnmanagedType.IDispatch)] object pCtrl, [In] [MarshalAs(UnmanagedType.Struct)] ref object pBuffer);
        
        /// <summary>
        /// Sets the data count stored in the header; call it before writing the header out if the
        /// count differs from what was generated.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern void SetAIHeaderDataCount([In] int nDataCount);
        
        /// <summary>
        /// Returns the message text for the most recent failure of this helper as a BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern void GetLastError([Out] [MarshalAs(UnmanagedType.BStr)] out string szErrMsg);
        
        /// <summary>
        /// The getters take a channel number and return that channel's value from the current
        /// header. Raw min and max are integer codes, while scale, over and under limits are
        /// floats.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(15)]
        public virtual extern int get_ChannelRangetype([In] int nChannel);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(18)]
        public virtual extern float get_ScaleMax([In] int nChannel);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(19)]
        public virtual extern float get_ScaleMin([In] int nChannel);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(20)]
        public virtual extern int get_RawMax([In] int nChannel);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(21)]
        public virtual extern int get_RawMin([In] int nChannel);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(22)]
        public virtual extern float get_OverMax([In] int nChannel);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(23)]
        public virtual extern float get_UnderMin([In] int nChannel);
        
        /// <summary>
        /// Empties the parsed or generated header so a new file can be handled.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(6)]
        public virtual extern void ClearHeader();
    }

    /// <summary>
    ///AdvAIClass is a container class for objects of type &quot;AdvAI&quot;. It is returned by the new operator and by members
    ///    of the PrineBex library that have a return type of type &quot;AdvAI&quot;, as well as by members of other libraries that
    ///    have a return type of type &quot;AdvAI&quot; where the return values are objects of type &quot;AdvAI&quot;. AdvAIClass
    ///    implements every method of the interface type &quot;_AdvAI&quot;, every method of the default interface of an object of
    ///    type &quot;AdvAI&quot; with the closest matching parameter signatures, and every event of the default event interface of
    ///    an object of type &quot;AdvAI&quot;.</summary>
    [ComImport(), ClassInterfaceAttribute(ClassInterfaceType.None), ComSourceInterfacesAttribute("PrineBex._IAdvAIEvents\0\0"), TypeLibTypeAttribute(TypeLibTypeFlags.FCanCreate), GuidAttribute("81465C68-D232-4C7D-8124-D16EEED272D2")]
    public partial class AdvAIClass : IAdvAI, AdvAI, _IAdvAIEvents_Event {
        
        /// <summary>
        /// Returns false when no device is selected; other calls then fail with NoDeviceOpened.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern bool SelectDevice();
        
        /// <summary>
        /// Continues the enumeration started by GetDeviceListFirst. Call First before Next, because
        /// Next depends on the enumeration position First sets.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(4)]
        public virtual extern int GetDeviceListNext([Out] [MarshalAs(UnmanagedType.BStr)] out string pDeviceName);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern int GetDeviceListFirst([Out] [MarshalAs(UnmanagedType.BStr)] out string pDeviceName);
        
        /// <summary>
        /// A timeout of 0 is the default. Failure maps to StopAcquireTimeOut or StopAcquireFailed.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(26)]
        public virtual extern bool StopAcquireBulkData([Optional] [DefaultParameterValueAttribute(0)] int timeOut);
        
        /// <summary>
        /// Reads one sample per scanned channel. The default true returns analog values rather than
        /// raw digital codes, packed in a VARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(27)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object AcquireScanChannelData([Optional] [DefaultParameterValueAttribute(true)] bool analog);
        
        /// <summary>
        /// Starts the list of voltage ranges the device supports. Each entry gives low and high
        /// bounds plus the gain code used for it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(28)]
        public virtual extern bool GetValueRangeListFirst([Optional] [DefaultParameterValueAttribute(0d)] [Out] out double boundaryLow, [Optional] [DefaultParameterValueAttribute(0d)] [Out] out double boundaryHigh, [Optional] [DefaultParameterValueAttribute(0)] [Out] out int gainCode);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(29)]
        public virtual extern bool GetValueRangeListNext([Optional] [DefaultParameterValueAttribute(0d)] [Out] out double boundaryLow, [Optional] [DefaultParameterValueAttribute(0d)] [Out] out double boundaryHigh, [Optional] [DefaultParameterValueAttribute(0)] [Out] out int gainCode);
        
        /// <summary>
        /// The channel must be valid (AIInvalidChannel) and the bounds must match a supported
        /// range, otherwise the gain is rejected (AIInvalidGain).
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(30)]
        public virtual extern bool SetValueRange([In] int channel, [In] double boundaryLow, [In] double boundaryHigh);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(31)]
        public virtual extern bool GetValueRange([In] int channel, [Optional] [DefaultParameterValueAttribute(0d)] [Out] out double boundaryLow, [Optional] [DefaultParameterValueAttribute(0d)] [Out] out double boundaryHigh, [Optional] [DefaultParameterValueAttribute(0)] [Out] out int gainCode);
        
        /// <summary>
        /// Converts a raw file to text. By default each value uses printf format "%9g" and each
        /// line ends with a newline.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(32)]
        public virtual extern bool ConvertDigitalFileToAnalog([In] [MarshalAs(UnmanagedType.BStr)] string dataFileDigital, [In] [MarshalAs(UnmanagedType.BStr)] string dataFileAnalog, [MarshalAs(UnmanagedType.BStr)] [Optional] [DefaultParameterValueAttribute("%9g")] string formatItem, [MarshalAs(UnmanagedType.BStr)] [Optional] [DefaultParameterValueAttribute("\n")] string formatLine);
        
        /// <summary>
        /// A timeout of -1 is the default. With synchronous false the call returns at once and
        /// completion is reported through events. With true it blocks, failing with
        /// SyncFileTransferTimeOut or SyncFileTransferFailed.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(33)]
        public virtual extern int AcquireBulkDataToFile([In] int dataCount, [In] [MarshalAs(UnmanagedType.BStr)] string dataFileName, [Optional] [DefaultParameterValueAttribute(-1)] int timeOut, [Optional] [DefaultParameterValueAttribute(false)] bool synchronous);
        
        /// <summary>
        /// The buffer comes back as a VARIANT. Setting cyclic true keeps refilling it, and the
        /// half-ready events then report each half. Synchronous failures use the memory error
        /// codes.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(34)]
        public virtual extern int AcquireBulkDataToMemory([In] int dataCount, [Optional] [MarshalAs(UnmanagedType.Struct)] out object dataBuffer, [Optional] [DefaultParameterValueAttribute(-1)] int timeOut, [Optional] [DefaultParameterValueAttribute(false)] bool cyclic, [Optional] [DefaultParameterValueAttribute(false)] bool synchronous);
        
        /// <summary>
        /// dataCount tells how many elements of the digital array to convert. The output array is
        /// allocated by the callee.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(35)]
        public virtual extern bool ConvertDigitalValueToAnalog([In] [MarshalAs(UnmanagedType.Struct)] object dataArrayDigital, [Out] [MarshalAs(UnmanagedType.Struct)] out object dataArrayAnalog, [In] int dataCount);
        
        /// <summary>
        /// Hidden from the type library browser; it returns the device identifier through an out
        /// parameter.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(37), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void GetDeviceID(out int pVal);
        
        /// <summary>
        /// Hidden member that returns a native pointer. The managed side does not own it or free
        /// it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(39), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern IntPtr GetPtr();
    }
}
