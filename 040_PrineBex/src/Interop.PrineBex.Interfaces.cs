/*
 * Declares managed views of COM components for an analog-input device and for a helper that parses
 * files and builds headers, so C# code can call them through COM interop. Each interface carries
 * the GUID of the COM interface it stands for, and ComImport tells the runtime that the
 * implementation lives in the COM object, not in managed code. Methods are matched to the
 * component by DispId. Where an interface has no InterfaceType attribute it defaults to dual, so
 * its vtable slots also follow declaration order. Notifications come through an IDispatch sink
 * interface, mirrored by one non-COM-visible delegate per event.
 */
namespace PrineBex {
    using System;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Dispatch interface for AIFileHelper Class
    /// </summary>
    [GuidAttribute("5ADA15C3-9227-486F-BDDD-0C35BEFBFD90")]
    [ComImportAttribute()]
    [TypeLibTypeAttribute(((short)(4160)))]
    public interface IAIFileHelper {

        /// <summary>
        /// Without PreserveSig, a failing HRESULT from the component surfaces here as a
        /// COMException rather than a return value; the file name is sent as a BSTR.
        /// </summary>
        [DispIdAttribute(1)]
        void ParseAIFile(
            [InAttribute()]
            [MarshalAs(UnmanagedType.BStr)]
            string szFileName);

        /// <summary>
        /// pCtrl is marshaled as an IDispatch pointer, so the object passed must expose IDispatch,
        /// and pBuffer travels as a VARIANT passed by reference.
        /// </summary>
        [DispIdAttribute(2)]
        int GenAIFileHeader(
            [InAttribute()]
            [MarshalAs(UnmanagedType.IDispatch)]
            object pCtrl, 
            [InAttribute()]
            [MarshalAs(UnmanagedType.Struct)]
            ref object pBuffer);

        [DispIdAttribute(3)]
        void SetAIHeaderDataCount([InAttribute()] int nDataCount);

        /// <summary>
        /// The message comes back through an out BSTR, which the marshaler converts to a managed
        /// string and frees.
        /// </summary>
        [DispIdAttribute(4)]
        void GetLastError(
            [MarshalAs(UnmanagedType.BStr)]
            out string szErrMsg);

        [DispIdAttribute(6)]
        void ClearHeader();

        /// <summary>
        /// This getter and the per-channel getters after it are methods rather than C# properties
        /// because each takes a channel argument, which a C# property cannot.
        /// </summary>
        [DispIdAttribute(15)]
        int get_ChannelRangetype([InAttribute()] int nChannel);

        [DispIdAttribute(18)]
        float get_ScaleMax([InAttribute()] int nChannel);

        [DispIdAttribute(19)]
        float get_ScaleMin([InAttribute()] int nChannel);

        [DispIdAttribute(20)]
        int get_RawMax([InAttribute()] int nChannel);

        [DispIdAttribute(21)]
        int get_RawMin([InAttribute()] int nChannel);

        [DispIdAttribute(22)]
        float get_OverMax([InAttribute()] int nChannel);

        [DispIdAttribute(23)]
        float get_UnderMin([InAttribute()] int nChannel);
    }
    
    /// <summary>
    /// Dispatch interface for SelnoviaAI Class
    /// </summary>
    [GuidAttribute("9CA1DFE7-00E6-4406-9333-A341698C522E")]
    [ComImportAttribute()]
    [ComConversionLossAttribute()]
    [TypeLibTypeAttribute(((short)(4160)))]
    public interface ISelnoviaAI {

        /// <summary>
        /// The properties the programs read and set: the device, the channel that ChannelNow
        /// names, the scan, the bulk-acquisition settings and the last error.
        /// </summary>
        int DeviceNumber { get; set; }
        /// <summary>
        /// Each property becomes a get accessor slot and, where it has a setter, a put slot, in
        /// declaration order, so adding, removing or reordering an accessor shifts every later
        /// member of this dual interface.
        /// </summary>
        string DeviceName { get; }
        int Resolution { get; }
        int ChannelMaxNumber { get; }
        int ChannelNow { get; set; }
        int ChannelSignalConnection { get; set; }
        int ChannelOfExpansionBoard { get; set; }
        string DataValueRange { get; }
        float DataAnalog { get; }
        int ChannelScanStart { get; set; }
        int ChannelScanCount { get; set; }
        double DataSampleRate { get; set; }
        /// <summary>
        /// The enum-typed properties carry the enum's underlying int to the component, so the
        /// explicit values in the enums below must stay as they are.
        /// </summary>
        PacerSource DataPacerSource { get; set; }
        DataReturnType DataReturnType { get; set; }
        TraceTriggerMode TraceTriggerMode { get; set; }
        TraceTriggerEdge TraceTriggerEdge { get; set; }
        TraceTriggerSource TraceTriggerSource { get; set; }
        double TraceTriggerDelayTime { get; set; }
        double TraceTriggerValue { get; set; }
        double TraceTriggerAboutModeAfterTime { get; set; }
        int LastErrorCode { get; }
        string LastErrorMessage { get; }
        
        [DispIdAttribute(3)]
        bool SelectDevice();

        /// <summary>
        /// Both list calls hand a device name back as an out BSTR and return an int produced by the
        /// component.
        /// </summary>
        [DispIdAttribute(4)]
        int GetDeviceListNext(
            [MarshalAs(UnmanagedType.BStr)]
            out string pDeviceName);

        [DispIdAttribute(5)]
        int GetDeviceListFirst(
            [MarshalAs(UnmanagedType.BStr)]
            out string pDeviceName);

        /// <summary>
        /// timeOut defaults to 0 here, unlike the bulk acquisition calls where it defaults to -1.
        /// </summary>
        [DispIdAttribute(26)]
        bool StopAcquireBulkData(int timeOut = 0);

        /// <summary>
        /// The result is a VARIANT surfaced as object, so callers must cast it to whatever type the
        /// component places in it; analog defaults to true.
        /// </summary>
        [DispIdAttribute(27)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object AcquireScanChannelData(bool analog = true);

        /// <summary>
        /// Each call yields one range as a low and a high boundary plus a gain code, returned
        /// through two out doubles and an out int.
        /// </summary>
        [DispIdAttribute(28)]
        bool GetValueRangeListFirst(
            [OptionalAttribute()]
            [DefaultParameterValueAttribute(0d)]
            out double boundaryLow, 
            [OptionalAttribute()]
            [DefaultParameterValueAttribute(0d)]
            out double boundaryHigh, 
            [OptionalAttribute()]
            [DefaultParameterValueAttribute(0)]
            out int gainCode);

        [DispIdAttribute(29)]
        bool GetValueRangeListNext(
            [OptionalAttribute()]
            [DefaultParameterValueAttribute(0d)]
            out double boundaryLow, 
            [OptionalAttribute()]
            [DefaultParameterValueAttribute(0d)]
            out double boundaryHigh, 
            [OptionalAttribute()]
            [DefaultParameterValueAttribute(0)]
            out int gainCode);

        /// <summary>
        /// The channel and both boundaries are passed by value; the bool result is the component's
        /// report.
        /// </summary>
        [DispIdAttribute(30)]
        bool SetValueRange(
            [InAttribute()] int channel, 
            [InAttribute()] double boundaryLow, 
            [InAttribute()] double boundaryHigh);

        /// <summary>
        /// Reads back one channel's range through the same three out values that the range-list
        /// calls use.
        /// </summary>
        [DispIdAttribute(31)]
        bool GetValueRange(
            [InAttribute()] int channel, 
            [OptionalAttribute()]
            [DefaultParameterValueAttribute(0d)]
            out double boundaryLow, 
            [OptionalAttribute()]
            [DefaultParameterValueAttribute(0d)]
            out double boundaryHigh, 
            [OptionalAttribute()]
            [DefaultParameterValueAttribute(0)]
            out int gainCode);

        /// <summary>
        /// formatItem defaults to the printf-style %9g and formatLine to a newline; both are sent
        /// as BSTRs.
        /// </summary>
        [DispIdAttribute(32)]
        bool ConvertDigitalFileToAnalog(
            [InAttribute()]
            [MarshalAs(UnmanagedType.BStr)]
            string dataFileDigital, 
            [InAttribute()]
            [MarshalAs(UnmanagedType.BStr)]
            string dataFileAnalog, 
            [MarshalAs(UnmanagedType.BStr)]
            string formatItem = "%9g", 
            [MarshalAs(UnmanagedType.BStr)]
            string formatLine = "\n");

        /// <summary>
        /// timeOut defaults to -1 and synchronous to false; C# compiles these defaults into each
        /// call site, so changing them here affects callers only once those callers are rebuilt.
        /// </summary>
        [DispIdAttribute(33)]
        int AcquireBulkDataToFile(
            [InAttribute()] int dataCount, 
            [InAttribute()]
            [MarshalAs(UnmanagedType.BStr)]
            string dataFileName, 
            int timeOut = -1, 
            bool synchronous = false);

        /// <summary>
        /// dataBuffer comes back as a VARIANT through an out object; cyclic and synchronous both
        /// default to false.
        /// </summary>
        [DispIdAttribute(34)]
        int AcquireBulkDataToMemory(
            [InAttribute()] int dataCount, 
            [OptionalAttribute()]
            [MarshalAs(UnmanagedType.Struct)]
            out object dataBuffer, 
            int timeOut = -1, 
            bool cyclic = false, 
            bool synchronous = false);

        /// <summary>
        /// The digital array goes in as a VARIANT, the converted array comes back as an out
        /// VARIANT, and dataCount is passed alongside.
        /// </summary>
        [DispIdAttribute(35)]
        bool ConvertDigitalValueToAnalog(
            [InAttribute()]
            [MarshalAs(UnmanagedType.Struct)]
            object dataArrayDigital, 
            [MarshalAs(UnmanagedType.Struct)]
            out object dataArrayAnalog, 
            [InAttribute()] int dataCount);

        /// <summary>
        /// FHidden keeps this method out of type-library browsers; the id comes back through an out
        /// int instead of a return value.
        /// </summary>
        [TypeLibFuncAttribute(TypeLibFuncFlags.FHidden)]
        [DispIdAttribute(37)]
        void GetDeviceID(out int pVal);

        /// <summary>
        /// The returned IntPtr is a raw pointer that the interop layer neither tracks nor frees.
        /// </summary>
        [TypeLibFuncAttribute(TypeLibFuncFlags.FHidden)]
        [DispIdAttribute(39)]
        IntPtr GetPtr();
    }
    
    /// <summary>
    /// Event interface for SelnoviaAI
    /// </summary>
    [GuidAttribute("5654D9C0-156F-4041-899B-29128D74393B")]
    [InterfaceTypeAttribute(ComInterfaceType.InterfaceIsIDispatch)]
    [ComImportAttribute()]
    [TypeLibTypeAttribute(((short)(4096)))]
    public interface _ISelnoviaAIEvents {
        
        /// <summary>
        /// PreserveSig makes these sink methods return void directly, with no HRESULT conversion;
        /// because the interface is IDispatch-based, the source calls them by DispId, so each id
        /// must match the one the source fires.
        /// </summary>
        [PreserveSig]
        [DispIdAttribute(1)]
        void OnTerminate(
            [InAttribute()]
            [MarshalAs(UnmanagedType.Struct)]
            ref object digitalArray, 
            [InAttribute()]
            [MarshalAs(UnmanagedType.Struct)]
            ref object analogArray, int dataCount);

        /// <summary>
        /// Takes the same parameters as OnTerminate: a digital array and an analog array as
        /// VARIANTs by reference, plus a count.
        /// </summary>
        [PreserveSig]
        [DispIdAttribute(2)]
        void OnSecondHalfBulkDataReady(
            [InAttribute()]
            [MarshalAs(UnmanagedType.Struct)]
            ref object digitalArray, 
            [InAttribute()]
            [MarshalAs(UnmanagedType.Struct)]
            ref object analogArray, int dataCount);

        /// <summary>
        /// Shares its signature with the second-half handler; only the DispId tells the two apart.
        /// </summary>
        [PreserveSig]
        [DispIdAttribute(3)]
        void OnFirstHalfBulkDataReady(
            [InAttribute()]
            [MarshalAs(UnmanagedType.Struct)]
            ref object digitalArray, 
            [InAttribute()]
            [MarshalAs(UnmanagedType.Struct)]
            ref object analogArray, int dataCount);

        /// <summary>
        /// The argument-free notifications carry no data, so a handler learns only that the event
        /// fired.
        /// </summary>
        [PreserveSig]
        [DispIdAttribute(4)]
        void OnOverrun();

        [PreserveSig]
        [DispIdAttribute(5)]
        void OnTimeOut();

        /// <summary>
        /// Only a digital array arrives here, unlike the three handlers above, which also pass an
        /// analog array.
        /// </summary>
        [PreserveSig]
        [DispIdAttribute(6)]
        void OnPartialBulkDataReady(
            [InAttribute()]
            [MarshalAs(UnmanagedType.Struct)]
            ref object digitalArray, int dataCount);

        /// <summary>
        /// The device number arrives as a plain int.
        /// </summary>
        [PreserveSig]
        [DispIdAttribute(7)]
        void OnDeviceRemoved(int DeviceNumber);
    }
    
    /// <summary>
    /// Delegate class for OnTerminate event
    /// </summary>
    [ComVisibleAttribute(false)]
    public delegate void _ISelnoviaAIEvents_OnTerminateEventHandler(
        [InAttribute()]
        [MarshalAs(UnmanagedType.Struct)]
        ref object digitalArray, 
        [InAttribute()]
        [MarshalAs(UnmanagedType.Struct)]
        ref object analogArray, int dataCount);
    
    /// <summary>
    /// Delegate class for OnSecondHalfBulkDataReady event
    /// </summary>
    [ComVisibleAttribute(false)]
    public delegate void _ISelnoviaAIEvents_OnSecondHalfBulkDataReadyEventHandler(
        [InAttribute()]
        [MarshalAs(UnmanagedType.Struct)]
        ref object digitalArray, 
        [InAttribute()]
        [MarshalAs(UnmanagedType.Struct)]
        ref object analogArray, int dataCount);
    
    /// <summary>
    /// Delegate class for OnFirstHalfBulkDataReady event
    /// </summary>
    [ComVisibleAttribute(false)]
    public delegate void _ISelnoviaAIEvents_OnFirstHalfBulkDataReadyEventHandler(
        [InAttribute()]
        [MarshalAs(UnmanagedType.Struct)]
        ref object digitalArray, 
        [InAttribute()]
        [MarshalAs(UnmanagedType.Struct)]
        ref object analogArray, int dataCount);
    
    /// <summary>
    /// Delegate class for OnOverrun event
    /// </summary>
    [ComVisibleAttribute(false)]
    public delegate void _ISelnoviaAIEvents_OnOverrunEventHandler();
    
    /// <summary>
    /// Delegate class for OnTimeOut event
    /// </summary>
    [ComVisibleAttribute(false)]
    public delegate void _ISelnoviaAIEvents_OnTimeOutEventHandler();
    
    /// <summary>
    /// Delegate class for OnPartialBulkDataReady event
    /// </summary>
    [ComVisibleAttribute(false)]
    public delegate void _ISelnoviaAIEvents_OnPartialBulkDataReadyEventHandler(
        [InAttribute()]
        [MarshalAs(UnmanagedType.Struct)]
        ref object digitalArray, int dataCount);
    
    /// <summary>
    /// Delegate class for OnDeviceRemoved event
    /// </summary>
    [ComVisibleAttribute(false)]
    public delegate void _ISelnoviaAIEvents_OnDeviceRemovedEventHandler(int DeviceNumber);

    /// <summary>
    /// The integers of this enum and the ones after it are what crosses to the component, so each
    /// member keeps an explicit value.
    /// </summary>
    [GuidAttribute("4A5DB367-B8E8-41EC-81F6-345EEA65DF91")]
    public enum TraceTriggerMode {
        None = 0,
        Post = 1,
        Delay = 2,
        About = 3,
    }
    
    /// <summary>
    /// AI0 through AI3 take 1 through 4, with 0 held by Digital, so the enum value is one more than
    /// the channel index; for example, AI2 is 3.
    /// </summary>
    [GuidAttribute("4A5DB367-B8E8-41EC-81F6-345EEA65DF92")]
    public enum TraceTriggerSource {
        Digital = 0,
        AI0 = 1,
        AI1 = 2,
        AI2 = 3,
        AI3 = 4,
    }
    
    /// <summary>
    /// Internal is 0, so a default-initialized PacerSource field selects it.
    /// </summary>
    [GuidAttribute("4A5DB367-B8E8-41EC-81F6-345EEA65DF90")]
    public enum PacerSource {
        Internal = 0,
        ExternalClock0 = 1,
        ExternalClock1 = 2,
    }
    
    /// <summary>
    /// Rising is 0 and is therefore the default value of the type.
    /// </summary>
    [GuidAttribute("4A5DB367-B8E8-41EC-81F6-345EEA65DF93")]
    public enum TraceTriggerEdge {
        Rising = 0,
        Falling = 1,
    }
}
