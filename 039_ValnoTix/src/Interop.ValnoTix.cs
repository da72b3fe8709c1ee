/*
 * Declares the managed view of a COM thermocouple component. A creatable class and its dual
 * interface expose device selection, channel settings, value ranges and temperature readings, and
 * each call is routed to the component by DispId. A dispatch-only event interface, a delegate and
 * a sink class carry device-removal notices back into .NET. Every member of SelnoviaThermoClass is
 * extern, so the work happens inside the component. The three enums name integer codes that cross
 * the COM boundary, so their numbering must match the component's.
 */
namespace ValnoTix
{
    /// <summary>
    /// ClassInterfaceType.None stops the runtime from building a class interface, so COM sees this
    /// object only through the _ISelnoviaThermoEvents interface it implements. A call from the
    /// component to OnDeviceRemoved is passed on to the stored delegate.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public  sealed class _ISelnoviaThermoEvents_SinkHelper : ValnoTix._ISelnoviaThermoEvents
    {
        
        /// <summary>
        /// Receives incoming device-removal calls. It is a single public field rather than an
        /// event, so assigning it replaces any earlier handler, and null means notices are dropped.
        /// </summary>
        public ValnoTix._ISelnoviaThermoEvents_OnDeviceRemovedEventHandler m_OnDeviceRemovedDelegate;
        
        /// <summary>
        /// Public cookie field; the constructor sets it to 0, and nothing in this class reads or
        /// changes it afterwards.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// Called through the event interface with the removed device's number, for example 3,
        /// which is handed unchanged to the delegate.
        /// </summary>
        public void OnDeviceRemoved(int DeviceNumber)
        {
            // The null check lets a notice arrive before a handler is assigned, or after one is
            // cleared, without throwing a NullReferenceException back toward the COM caller.
            if ((this.m_OnDeviceRemovedDelegate != null))
            {
                this.m_OnDeviceRemovedDelegate(DeviceNumber);
            }
        }
        
        /// <summary>
        /// The constructor is internal, so only code in this assembly can create a sink, and both
        /// fields stay empty until that code assigns them.
        /// </summary>
        internal _ISelnoviaThermoEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            m_OnDeviceRemovedDelegate = null;
        }
    }
    
    /// <summary>
    /// ComImport with this Guid makes new SelnoviaThermoClass() create the COM object registered
    /// under that CLSID. TypeLibType 2 marks the class as creatable, and ClassInterface 0 means no
    /// class interface. ComSourceInterfaces names _ISelnoviaThermoEvents as the outgoing event
    /// interface.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.TypeLibType((System.Int16)(2))]
    [System.Runtime.InteropServices.ClassInterface((System.Int16)(0))]
    [System.Runtime.InteropServices.ComSourceInterfaces("ValnoTix._ISelnoviaThermoEvents\0\0")]
    [System.Runtime.InteropServices.Guid("400CA68B-F90B-4C56-8939-B9B8AFC1A370")]
    public class SelnoviaThermoClass : ValnoTix.ISelnoviaThermo, ValnoTix.SelnoviaThermo, ValnoTix._ISelnoviaThermoEvents_Event
    {
        /// <summary>
        /// Each extern property is a pair of accessor calls into the component under its DispId.
        /// The DispIds skip 3, 4 and 8, so a member's DispId cannot be worked out from its
        /// position.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1)] public virtual extern int DeviceNumber { get; set; }
        [System.Runtime.InteropServices.DispId(2)] public virtual extern string DeviceName { get; }
        [System.Runtime.InteropServices.DispId(5)] public virtual extern int ChannelMaxNumber { get; }
        /// <summary>
        /// DataValueRange is carried as a string in both directions, and its text comes from the
        /// component, not from this class.
        /// </summary>
        [System.Runtime.InteropServices.DispId(6)] public virtual extern string DataValueRange { get; set; }
        [System.Runtime.InteropServices.DispId(7)] public virtual extern int ChannelNow { get; set; }
        /// <summary>
        /// LastErrorCode is an int rather than a ThermoErrorCode, so a caller compares it by
        /// casting. For example, a code of 3 makes (ThermoErrorCode)LastErrorCode equal
        /// ThermoErrorCode.NoDeviceOpened.
        /// </summary>
        [System.Runtime.InteropServices.DispId(9)] public virtual extern int LastErrorCode { get; set; }
        [System.Runtime.InteropServices.DispId(10)] public virtual extern string LastErrorMessage { get; set; }
        [System.Runtime.InteropServices.DispId(11)] public virtual extern int ChannelSignalConnection { get; set; }
        /// <summary>
        /// Enum-typed properties cross COM as their integer values, so TypeK travels as 1 and
        /// Kelvin as 3.
        /// </summary>
        [System.Runtime.InteropServices.DispId(12)] public virtual extern ValnoTix.ThermocoupleType ThermocoupleType { get; set; }
        [System.Runtime.InteropServices.DispId(13)] public virtual extern ValnoTix.TemperatureScale TemperatureScale { get; set; }
        /// <summary>
        /// Read-only, and each get is a call into the component; this class caches nothing.
        /// </summary>
        [System.Runtime.InteropServices.DispId(14)] public virtual extern double Temperature { get; }
        [System.Runtime.InteropServices.DispId(22)] public virtual extern int ChannelOfExpansionBoard { get; set; }
        /// <summary>
        /// The event's add and remove accessors appear as extern methods, so subscribing and
        /// unsubscribing are handled outside this class rather than through a managed field.
        /// </summary>
        public virtual extern void add_OnDeviceRemoved(ValnoTix._ISelnoviaThermoEvents_OnDeviceRemovedEventHandler handler);
        public virtual extern void remove_OnDeviceRemoved(ValnoTix._ISelnoviaThermoEvents_OnDeviceRemovedEventHandler handler);

        /// <summary>
        /// Each DispId must match the ISelnoviaThermo member with the same name; a mismatch sends
        /// the call to the wrong COM method.
        /// </summary>
        [System.Runtime.InteropServices.DispId(15)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool SelectDevice();
        
        /// <summary>
        /// The device name comes back as a COM BSTR that the marshaller turns into a managed
        /// string, separate from the int return value.
        /// </summary>
        [System.Runtime.InteropServices.DispId(16)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int GetDeviceListFirst([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string pDeviceName);
        
        /// <summary>
        /// Same signature as GetDeviceListFirst; only DispId 17 decides which COM method runs.
        /// </summary>
        [System.Runtime.InteropServices.DispId(17)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int GetDeviceListNext([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string pDeviceName);
        
        /// <summary>
        /// The Optional and DefaultParameterValue attributes record defaults of 0 for all three out
        /// values; the bool return is the component's own result.
        /// </summary>
        [System.Runtime.InteropServices.DispId(18)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool GetValueRangeListFirst([System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(0d)] out double boundaryLow, [System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(0d)] out double boundaryHigh, [System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(0)] out int gainCode);
        
        /// <summary>
        /// Shares GetValueRangeListFirst's parameter list and defaults, and only DispId 19 tells
        /// the two apart.
        /// </summary>
        [System.Runtime.InteropServices.DispId(19)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool GetValueRangeListNext([System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(0d)] out double boundaryLow, [System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(0d)] out double boundaryHigh, [System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(0)] out int gainCode);
        
        /// <summary>
        /// Takes the channel as an argument, and the boundaries are passed positionally, low then
        /// high, so swapping the arguments swaps them at the component.
        /// </summary>
        [System.Runtime.InteropServices.DispId(20)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool SetValueRange(int channel, double boundaryLow, double boundaryHigh);
        
        /// <summary>
        /// Reads back a channel's range in the same low-then-high order as SetValueRange, plus a
        /// gain code that SetValueRange does not take.
        /// </summary>
        [System.Runtime.InteropServices.DispId(21)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool GetValueRange(int channel, [System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(0d)] out double boundaryLow, [System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(0d)] out double boundaryHigh, [System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(0)] out int gainCode);
        
        /// <summary>
        /// Both counts come back through out parameters, single first and then differential, and
        /// the method has no return value.
        /// </summary>
        [System.Runtime.InteropServices.DispId(23)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetSingleDiffChanNum(out int SingleChanNum, out int DiffChanNum);
    }
    
    /// <summary>
    /// The values 0 to 3 are what the TemperatureScale property sends, so renumbering a member
    /// changes the scale the component is asked for.
    /// </summary>
    [System.Runtime.InteropServices.Guid("4A5DB367-B8E8-41EC-81F6-345EEA65DF96")]
    public enum TemperatureScale
    {
        
        Celsius = 0,
        
        Fahrenheit = 1,
        
        Rankine = 2,
        
        Kelvin = 3,
    }
    
    /// <summary>
    /// Names the integer codes that LastErrorCode holds, from 0 for no error to 11. A value outside
    /// that range has no name here and shows as a bare number when cast.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("4A5DB367-B8E8-41EC-81F6-345EEA65DF97")]
    public enum ThermoErrorCode
    {
        
        ThermoControlNoError = 0,
        
        InvalidParameter = 1,
        
        DeviceNotSupportThermo = 2,
        
        NoDeviceOpened = 3,
        
        InvalidThermoChannel = 4,
        
        InvalidThermocoupleType = 5,
        
        InvalidTemperatureScale = 6,
        
        DeviceNotSupportDifferential = 7,
        
        ThermoInvalidGain = 8,
        
        InvalidExpChannel = 9,
        
        NoExpansionBoardConfigured = 10,
        
        DriverError = 11,
    }
    
    /// <summary>
    /// The values 0 to 6 follow the component's numbering, not alphabetical order, so inserting a
    /// type between members would shift every later value.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("0460DED7-4399-4A1E-84EA-E48CE598B499")]
    public enum ThermocoupleType
    {
        
        TypeJ = 0,
        
        TypeK = 1,
        
        TypeS = 2,
        
        TypeT = 3,
        
        TypeB = 4,
        
        TypeR = 5,
        
        TypeE = 6,
    }
    
    /// <summary>
    /// TypeLibType 4160 marks a dual, dispatchable interface, so DispIds must stay in step with
    /// SelnoviaThermoClass.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("0A8A594F-B22B-4A0A-BB8C-B366F9137A8B")]
    [System.Runtime.InteropServices.TypeLibType((System.Int16)(4160))]
    public interface ISelnoviaThermo
    {
        /// <summary>
        /// The properties AxAdvThermo forwards; their DispIds are the wrapper's.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1)] int DeviceNumber { get; set; }
        [System.Runtime.InteropServices.DispId(2)] string DeviceName { get; }
        [System.Runtime.InteropServices.DispId(5)] int ChannelMaxNumber { get; }
        [System.Runtime.InteropServices.DispId(6)] string DataValueRange { get; set; }
        [System.Runtime.InteropServices.DispId(7)] int ChannelNow { get; set; }
        [System.Runtime.InteropServices.DispId(9)] int LastErrorCode { get; set; }
        [System.Runtime.InteropServices.DispId(10)] string LastErrorMessage { get; set; }
        [System.Runtime.InteropServices.DispId(11)] int ChannelSignalConnection { get; set; }
        [System.Runtime.InteropServices.DispId(12)] ValnoTix.ThermocoupleType ThermocoupleType { get; set; }
        [System.Runtime.InteropServices.DispId(13)] ValnoTix.TemperatureScale TemperatureScale { get; set; }
        [System.Runtime.InteropServices.DispId(14)] double Temperature { get; }
        [System.Runtime.InteropServices.DispId(22)] int ChannelOfExpansionBoard { get; set; }
        
        
        /// <summary>
        /// In a ComImport dual interface, declaration order fixes each member's vtable slot.
        /// Reordering or inserting members here misroutes early-bound calls even when the DispIds
        /// are right.
        /// </summary>
        [System.Runtime.InteropServices.DispId(15)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool SelectDevice();
        
        [System.Runtime.InteropServices.DispId(16)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int GetDeviceListFirst([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string pDeviceName);
        
        [System.Runtime.InteropServices.DispId(17)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int GetDeviceListNext([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string pDeviceName);
        
        [System.Runtime.InteropServices.DispId(18)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool GetValueRangeListFirst([System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(0d)] out double boundaryLow, [System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(0d)] out double boundaryHigh, [System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(0)] out int gainCode);
        
        [System.Runtime.InteropServices.DispId(19)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool GetValueRangeListNext([System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(0d)] out double boundaryLow, [System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(0d)] out double boundaryHigh, [System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(0)] out int gainCode);
        
        [System.Runtime.InteropServices.DispId(20)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool SetValueRange(int channel, double boundaryLow, double boundaryHigh);
        
        [System.Runtime.InteropServices.DispId(21)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool GetValueRange(int channel, [System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(0d)] out double boundaryLow, [System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(0d)] out double boundaryHigh, [System.Runtime.InteropServices.Optional(), System.Runtime.InteropServices.DefaultParameterValue(0)] out int gainCode);
        
        [System.Runtime.InteropServices.DispId(23)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GetSingleDiffChanNum(out int SingleChanNum, out int DiffChanNum);
    }
    
    /// <summary>
    /// InterfaceType 2 makes this a dispatch-only interface, so the component raises the event
    /// through IDispatch::Invoke by DispId alone, and member order plays no part.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("D1390413-8286-41CB-9664-B1787732C148")]
    [System.Runtime.InteropServices.TypeLibType((System.Int16)(4096))]
    [System.Runtime.InteropServices.InterfaceType((System.Int16)(2))]
    public interface _ISelnoviaThermoEvents
    {
        
        /// <summary>
        /// The component fires DispId 7 for device removal. PreserveSig keeps the runtime from
        /// turning a return code into an exception.
        /// </summary>
        [System.Runtime.InteropServices.DispId(7)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OnDeviceRemoved(int DeviceNumber);
    }
    
    /// <summary>
    /// ComVisible(false) keeps the delegate hidden from COM. It is the type stored in the sink
    /// helper's field and passed to add_OnDeviceRemoved.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _ISelnoviaThermoEvents_OnDeviceRemovedEventHandler(int DeviceNumber);
}
