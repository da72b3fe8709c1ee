/*
 * Declares a COM interop binding for an analog-output control: a device interface of
 * DispId-numbered properties and methods, a creatable coclass that exposes it, an outgoing event
 * interface, and integer-valued enumerations. When the COM object raises an event, it calls a
 * method on a _ISelnoviaAOEvents_SinkHelper instance. That method passes the call on to the
 * matching public delegate field if one is set, and otherwise does nothing. The cookie and
 * delegate fields are shared public state that connecting code fills in after construction. The
 * two bulk-data events hand a VARIANT out parameter and a by-reference count through to the
 * handler and back to the caller.
 */
namespace MitaVan
{
    using System;
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    /// <summary>
    ///The _ISelnoviaAOEvents_SinkHelper class.
    ///</summary>
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _ISelnoviaAOEvents_SinkHelper : _ISelnoviaAOEvents
    {
        /// <summary>
        ///The _ISelnoviaAOEvents_SinkHelper.m_dwCookie field.
        ///</summary>
        public int m_dwCookie;
        
        /// <summary>
        ///The _ISelnoviaAOEvents_SinkHelper.m_OnDeviceRemovedDelegate field.
        ///</summary>
        public _ISelnoviaAOEvents_OnDeviceRemovedEventHandler m_OnDeviceRemovedDelegate;
        
        /// <summary>
        ///The _ISelnoviaAOEvents_SinkHelper.m_OnFirstHalfBulkDataTransferredDelegate field.
        ///</summary>
        public _ISelnoviaAOEvents_OnFirstHalfBulkDataTransferredEventHandler m_OnFirstHalfBulkDataTransferredDelegate;
        
        /// <summary>
        ///The _ISelnoviaAOEvents_SinkHelper.m_OnSecondHalfBulkDataTransferredDelegate field.
        ///</summary>
        public _ISelnoviaAOEvents_OnSecondHalfBulkDataTransferredEventHandler m_OnSecondHalfBulkDataTransferredDelegate;
        
        /// <summary>
        ///The _ISelnoviaAOEvents_SinkHelper.m_OnTerminateDelegate field.
        ///</summary>
        public _ISelnoviaAOEvents_OnTerminateEventHandler m_OnTerminateDelegate;
        
        /// <summary>
        ///The _ISelnoviaAOEvents_SinkHelper.m_OnTimeOutDelegate field.
        ///</summary>
        public _IAdvAOEvents_OnTimeOutEventHandler m_OnTimeOutDelegate;
        
        /// <summary>
        ///The _ISelnoviaAOEvents_SinkHelper.m_OnUnderRunDelegate field.
        ///</summary>
        public _IAdvAOEvents_OnUnderRunEventHandler m_OnUnderRunDelegate;

        /// <summary>
        /// Internal, so only code in this assembly can create a sink. It starts with no cookie and
        /// no handlers, so every incoming event is a no-op until a delegate field is assigned.
        /// </summary>
        internal _ISelnoviaAOEvents_SinkHelper()
        {
            // Zero means no cookie has been recorded. Nothing in this class reads the field; only
            // the code that stores a connection cookie here gives it meaning.
            this.m_dwCookie = 0;
            // The runtime already defaults reference fields to null, so these assignments only
            // make the empty start explicit. A handler assigned later is picked up on the next
            // event, because each forwarding method reads its field at call time.
            this.m_OnDeviceRemovedDelegate = null;
            this.m_OnSecondHalfBulkDataTransferredDelegate = null;
            this.m_OnFirstHalfBulkDataTransferredDelegate = null;
            this.m_OnTerminateDelegate = null;
            this.m_OnUnderRunDelegate = null;
            this.m_OnTimeOutDelegate = null;
        }

        /// <summary>
        ///The _ISelnoviaAOEvents_SinkHelper.OnDeviceRemoved method.
        ///</summary>
        public void OnDeviceRemoved(int a)
        {
            // With no subscriber the event is dropped silently. Calling a null delegate would
            // throw a NullReferenceException out of a method invoked by the COM object.
            if( (this.m_OnDeviceRemovedDelegate != null) )
            {
                // The device number is forwarded unchanged. If the field holds a combined
                // delegate, every handler runs in the order it was added.
                this.m_OnDeviceRemovedDelegate(a);
            }
        }
        
        /// <summary>
        ///The _ISelnoviaAOEvents_SinkHelper.OnFirstHalfBulkDataTransferred method.
        ///</summary>
        public void OnFirstHalfBulkDataTransferred(out object a, ref int b)
        {
            // Because a is an out parameter it must be assigned on every path. Null is therefore
            // what the caller gets when no handler is set; b then returns exactly as it was passed
            // in.
            a = null;
            // Read the field once and check it, so the method returns normally when there are no
            // subscribers.
            if( (this.m_OnFirstHalfBulkDataTransferredDelegate != null) )
            {
                // The handler's out value replaces the null, and any change it makes to b flows
                // back to the COM caller. With a combined delegate, each handler sees b as the
                // previous one left it, and the last handler's a wins. For example, with b = 100
                // and two handlers that each subtract 10, the caller gets 80.
                this.m_OnFirstHalfBulkDataTransferredDelegate(out a, ref b);
            }
        }
        
        /// <summary>
        ///The _ISelnoviaAOEvents_SinkHelper.OnSecondHalfBulkDataTransferred method.
        ///</summary>
        public void OnSecondHalfBulkDataTransferred(out object a, ref int b)
        {
            // Same contract as the first-half event: a starts as null so the out rule holds even
            // when nothing is subscribed.
            a = null;
            // A missing handler leaves a null and b untouched.
            if( (this.m_OnSecondHalfBulkDataTransferredDelegate != null) )
            {
                // The handler decides what data array and count go back to the caller; both
                // marshal through the same VARIANT and int slots as the first-half event.
                this.m_OnSecondHalfBulkDataTransferredDelegate(out a, ref b);
            }
        }
        
        /// <summary>
        ///The _ISelnoviaAOEvents_SinkHelper.OnTerminate method.
        ///</summary>
        public void OnTerminate()
        {
            // A parameterless event: with no handler set, the call returns at once.
            if( (this.m_OnTerminateDelegate != null) )
            {
                // No value flows either way; the handler only learns that the event happened.
                this.m_OnTerminateDelegate();
            }
        }
        
        /// <summary>
        ///The _ISelnoviaAOEvents_SinkHelper.OnTimeOut method.
        ///</summary>
        public void OnTimeOut()
        {
            // The field's delegate type has no parameters, matching this parameterless event
            // method.
            if( (this.m_OnTimeOutDelegate != null) )
            {
                // Runs on whatever thread the COM object uses to raise the event. The sink does no
                // thread switching of its own.
                this.m_OnTimeOutDelegate();
            }
        }
        
        /// <summary>
        ///The _ISelnoviaAOEvents_SinkHelper.OnUnderRun method.
        ///</summary>
        public void OnUnderRun()
        {
            // Same guard as the other parameterless events: an unset handler means the underrun
            // notice is ignored.
            if( (this.m_OnUnderRunDelegate != null) )
            {
                // Each call invokes the handler once. Nothing is counted or queued, so repeated
                // underruns are only seen if a handler is attached when they happen.
                this.m_OnUnderRunDelegate();
            }
        }
    }
    
    /// <summary>
    ///The _ISelnoviaAOEvents_OnDeviceRemovedEventHandler delegate.
    ///</summary>
    [ComVisible(false)]
    public delegate void _ISelnoviaAOEvents_OnDeviceRemovedEventHandler(int deviceNumber);
    
    /// <summary>
    ///The _ISelnoviaAOEvents_OnFirstHalfBulkDataTransferredEventHandler delegate.
    ///</summary>
    [ComVisible(false)]
    public delegate void _ISelnoviaAOEvents_OnFirstHalfBulkDataTransferredEventHandler([MarshalAs(UnmanagedType.Struct)] out object dataArray, ref int dataCount);
    
    /// <summary>
    ///The _ISelnoviaAOEvents_OnSecondHalfBulkDataTransferredEventHandler delegate.
    ///</summary>
    [ComVisible(false)]
    public delegate void _ISelnoviaAOEvents_OnSecondHalfBulkDataTransferredEventHandler([MarshalAs(UnmanagedType.Struct)] out object dataArray, ref int dataCount);
    
    /// <summary>
    ///The _ISelnoviaAOEvents_OnTerminateEventHandler delegate.
    ///</summary>
    [ComVisible(false)]
    public delegate void _ISelnoviaAOEvents_OnTerminateEventHandler();
    
    /// <summary>
    ///The _ISelnoviaAOEvents interface.
    ///</summary>
    [ComImport()]
    [TypeLibType(((short)(4096)))]
    [Guid("142C53A4-4743-4398-89E8-F62E35E029A0")]
    [InterfaceType(((short)(2)))]
    public interface _ISelnoviaAOEvents
    {
        /// <summary>
        ///The _ISelnoviaAOEvents.OnTimeOut method.
        ///</summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1)]
        void OnTimeOut();
        
        /// <summary>
        ///The _ISelnoviaAOEvents.OnUnderRun method.
        ///</summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(2)]
        void OnUnderRun();
        
        /// <summary>
        ///The _ISelnoviaAOEvents.OnTerminate method.
        ///</summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(3)]
        void OnTerminate();
        
        /// <summary>
        ///The _ISelnoviaAOEvents.OnFirstHalfBulkDataTransferred method.
        ///</summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(4)]
        void OnFirstHalfBulkDataTransferred([MarshalAs(UnmanagedType.Struct)] out object dataArray, ref int dataCount);
        
        /// <summary>
        ///The _ISelnoviaAOEvents.OnSecondHalfBulkDataTransferred method.
        ///</summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(5)]
        void OnSecondHalfBulkDataTransferred([MarshalAs(UnmanagedType.Struct)] out object dataArray, ref int dataCount);
        
        /// <summary>
        ///The _ISelnoviaAOEvents.OnDeviceRemoved method.
        ///</summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(7)]
        void OnDeviceRemoved(int deviceNumber);
    }
    
    /// <summary>
    ///The ISelnoviaAO interface.
    ///</summary>
    [ComImport()]
    [TypeLibType(((short)(4160)))]
    [Guid("8DE4DEAD-30E3-4593-B44C-7B4F961A3749")]
    public interface ISelnoviaAO
    {
        /// <summary>
        /// The properties the programs use; the device's other properties are not declared.
        /// </summary>
        [DispId(1)] int DeviceNumber { get; }
        /// <summary>
        /// Each DispId number is what binds a dispatch call to the object's member, so it must
        /// equal the id the COM object uses for that member, whatever name is declared here.
        /// </summary>
        [DispId(2)] string DeviceName { get; }
        /// <summary>
        /// Read-only, so callers can read the text but cannot clear or set it through this
        /// interface.
        /// </summary>
        [DispId(4)] string LastErrorMessage { get; }
        [DispId(5)] int ChannelMaxNumber { get; }
        /// <summary>
        /// Read-write channel selector. The numbers a caller may assign are not checked by this
        /// declaration; any limit comes from the COM object, and ChannelMaxNumber is the read-only
        /// value the object reports alongside it.
        /// </summary>
        [DispId(6)] int ChannelNow { get; set; }
        /// <summary>
        /// Declared as double, unlike DataDigital, which is declared as int. Assigning a double to
        /// DataDigital therefore needs an explicit conversion that drops the fraction, for example
        /// 3.7 becomes 3.
        /// </summary>
        [DispId(7)] double DataAnalog { get; set; }
        [DispId(8)] int DataDigital { get; set; }
        /// <summary>
        /// Declared as int: a value of a C# enumeration cannot be assigned here without an explicit
        /// cast.
        /// </summary>
        [DispId(9)] int DataPhysics { get; set; }
        [DispId(10)] int DataReferenceSource { get; set; }
        /// <summary>
        /// Getter only, so this interface gives no way to change it.
        /// </summary>
        [DispId(11)] int Resolution { get; }

        /// <summary>
        ///The ISelnoviaAO.SelectDevice method.
        ///</summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(20)]
        bool SelectDevice();
        
        /// <summary>
        ///The ISelnoviaAO.GetDeviceListFirst method.
        ///</summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(21)]
        int GetDeviceListFirst([MarshalAs(UnmanagedType.BStr)] ref string pDeviceName);
        
        /// <summary>
        ///The ISelnoviaAO.GetDeviceListNext method.
        ///</summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(22)]
        int GetDeviceListNext([MarshalAs(UnmanagedType.BStr)] ref string pDeviceName);
        
        /// <summary>
        ///The ISelnoviaAO.TransferBulkDataFromMemory method.
        ///</summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(23)]
        bool TransferBulkDataFromMemory(int dataCount, [MarshalAs(UnmanagedType.Struct)] object buffer, int timeout = 0, bool cyclic = false, bool synchronous = true);
        
        /// <summary>
        ///The ISelnoviaAO.TransferBulkDataFromFile method.
        ///</summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(24)]
        bool TransferBulkDataFromFile([MarshalAs(UnmanagedType.BStr)] string dataFile, int timeout = 0, bool synchronous = false);
        
        /// <summary>
        ///The ISelnoviaAO.StopTransferBulkData method.
        ///</summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(25)]
        bool StopTransferBulkData();
        
        /// <summary>
        ///The ISelnoviaAO.ConvertAnalogValueToDigital method.
        ///</summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(26)]
        bool ConvertAnalogValueToDigital([MarshalAs(UnmanagedType.Struct)] object dataAnalogArray, [MarshalAs(UnmanagedType.Struct)] out object dataDigitalArray, int dataCount = 0);
        
        /// <summary>
        ///The ISelnoviaAO.ConvertAnalogFileToDigital method.
        ///</summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(27)]
        bool ConvertAnalogFileToDigital([MarshalAs(UnmanagedType.BStr)] string dataAnalogFile, [MarshalAs(UnmanagedType.BStr)] string dataDigitalFile, [Optional] [MarshalAs(UnmanagedType.BStr)] string characterChannelSpacing, [Optional] [MarshalAs(UnmanagedType.BStr)] string characterNewLine);
        
        /// <summary>
        ///The ISelnoviaAO.GetValueRangeListFirst method.
        ///</summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(28)]
        bool GetValueRangeListFirst(out double boundaryLow, out double boundaryHigh);
        
        /// <summary>
        ///The ISelnoviaAO.GetValueRangeListNext method.
        ///</summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(29)]
        bool GetValueRangeListNext(out double boundaryLow, out double boundaryHigh);
        
        /// <summary>
        ///The ISelnoviaAO.SetValueRange method.
        ///</summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(30)]
        bool SetValueRange(int channel, double boundaryLow, double boundaryHigh);
        
        /// <summary>
        ///The ISelnoviaAO.GetValueRange method.
        ///</summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(31)]
        bool GetValueRange(int channel, out double boundaryLow, out double boundaryHigh);
        
        /// <summary>
        ///The ISelnoviaAO.SynchronousExportData method.
        ///</summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(32)]
        bool SynchronousExportData([MarshalAs(UnmanagedType.Struct)] object channelArray, [MarshalAs(UnmanagedType.Struct)] object dataArray, int dataCount = 0);
        
        /// <summary>
        ///The ISelnoviaAO.AboutBox method.
        ///</summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(-552)]
        void AboutBox();
    }
    
    /// <summary>
    ///The SelnoviaAOClass coclass.
    ///</summary>
    [ComImport()]
    [TypeLibType(((short)(2)))]
    [ClassInterface(((short)(0)))]
    [ComSourceInterfaces("MitaVan._ISelnoviaAOEvents\0\0")]
    [Guid("C3991D96-7267-4FD1-8028-76D1DAFFE5B1")]
    public class SelnoviaAOClass : ISelnoviaAO, SelnoviaAO, _ISelnoviaAOEvents_Event
    {
        /// <summary>
        /// Every member here is extern and has no body. The runtime supplies each one by forwarding
        /// the call to the wrapped COM object, and the DispIds repeat those of ISelnoviaAO.
        /// </summary>
        [DispId(1)] public virtual extern int DeviceNumber { get; }
        /// <summary>
        /// Returns a string marshalled from the COM object on each read; nothing is cached on the
        /// managed side.
        /// </summary>
        [DispId(2)] public virtual extern string DeviceName { get; }
        /// <summary>
        /// Fetched again on every access, so it reflects whatever the object holds at that moment.
        /// </summary>
        [DispId(4)] public virtual extern string LastErrorMessage { get; }
        /// <summary>
        /// Read-only, matching the getter-only declaration on the interface.
        /// </summary>
        [DispId(5)] public virtual extern int ChannelMaxNumber { get; }
        /// <summary>
        /// Both accessors forward to the object, so a value set here is what a later get reads back
        /// only if the object keeps it.
        /// </summary>
        [DispId(6)] public virtual extern int ChannelNow { get; set; }
        /// <summary>
        /// Same double type as the interface declaration; the two must agree for the class to
        /// implement ISelnoviaAO.
        /// </summary>
        [DispId(7)] public virtual extern double DataAnalog { get; set; }
        /// <summary>
        /// Kept as int, as on the interface.
        /// </summary>
        [DispId(8)] public virtual extern int DataDigital { get; set; }
        /// <summary>
        /// Int-typed, as on the interface, so enumeration values need an explicit cast here too.
        /// </summary>
        [DispId(9)] public virtual extern int DataPhysics { get; set; }
        /// <summary>
        /// Int-typed, like DataPhysics.
        /// </summary>
        [DispId(10)] public virtual extern int DataReferenceSource { get; set; }
        /// <summary>
        /// Getter only, as on the interface.
        /// </summary>
        [DispId(11)] public virtual extern int Resolution { get; }
        /// <summary>
        /// Subscription uses plain add_/remove_ methods that the runtime implements. The handler
        /// type taken here is the same delegate type as the sink helper's m_OnDeviceRemovedDelegate
        /// field.
        /// </summary>
        public virtual extern void add_OnDeviceRemoved(_ISelnoviaAOEvents_OnDeviceRemovedEventHandler handler);
        /// <summary>
        /// Removes a device-removed handler. Pass the delegate that was added; the body is supplied
        /// by the runtime.
        /// </summary>
        public virtual extern void remove_OnDeviceRemoved(_ISelnoviaAOEvents_OnDeviceRemovedEventHandler handler);
        /// <summary>
        /// Takes the same handler type as the sink helper's
        /// m_OnFirstHalfBulkDataTransferredDelegate field, so the out and ref parameters reach the
        /// handler unchanged.
        /// </summary>
        public virtual extern void add_OnFirstHalfBulkDataTransferred(_ISelnoviaAOEvents_OnFirstHalfBulkDataTransferredEventHandler handler);
        /// <summary>
        /// Removes a first-half handler; the delegate type matches the add method.
        /// </summary>
        public virtual extern void remove_OnFirstHalfBulkDataTransferred(_ISelnoviaAOEvents_OnFirstHalfBulkDataTransferredEventHandler handler);
        /// <summary>
        /// Takes the same handler type as the sink helper's second-half delegate field.
        /// </summary>
        public virtual extern void add_OnSecondHalfBulkDataTransferred(_ISelnoviaAOEvents_OnSecondHalfBulkDataTransferredEventHandler handler);
        /// <summary>
        /// Removes a second-half handler.
        /// </summary>
        public virtual extern void remove_OnSecondHalfBulkDataTransferred(_ISelnoviaAOEvents_OnSecondHalfBulkDataTransferredEventHandler handler);
        /// <summary>
        /// Takes the same parameterless handler type as the sink helper's m_OnTerminateDelegate
        /// field.
        /// </summary>
        public virtual extern void add_OnTerminate(_ISelnoviaAOEvents_OnTerminateEventHandler handler);
        /// <summary>
        /// Removes a terminate handler.
        /// </summary>
        public virtual extern void remove_OnTerminate(_ISelnoviaAOEvents_OnTerminateEventHandler handler);
        /// <summary>
        /// The underrun event uses the _IAdvAOEvents_OnUnderRunEventHandler type, which is also the
        /// type of the sink helper's m_OnUnderRunDelegate field.
        /// </summary>
        public virtual extern void add_OnUnderRun(_IAdvAOEvents_OnUnderRunEventHandler handler);
        /// <summary>
        /// Removes an underrun handler of that same type.
        /// </summary>
        public virtual extern void remove_OnUnderRun(_IAdvAOEvents_OnUnderRunEventHandler handler);
        /// <summary>
        /// The timeout event likewise uses _IAdvAOEvents_OnTimeOutEventHandler, the type of the
        /// sink helper's m_OnTimeOutDelegate field.
        /// </summary>
        public virtual extern void add_OnTimeOut(_IAdvAOEvents_OnTimeOutEventHandler handler);
        /// <summary>
        /// Removes a timeout handler; it must be the same type passed to add.
        /// </summary>
        public virtual extern void remove_OnTimeOut(_IAdvAOEvents_OnTimeOutEventHandler handler);

        /// <summary>
        ///The SelnoviaAOClass.SelectDevice method.
        ///</summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(20)]
        public virtual extern bool SelectDevice();
        
        /// <summary>
        ///The SelnoviaAOClass.GetDeviceListFirst method.
        ///</summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(21)]
        public virtual extern int GetDeviceListFirst([MarshalAs(UnmanagedType.BStr)] ref string pDeviceName);
        
        /// <summary>
        ///The SelnoviaAOClass.GetDeviceListNext method.
        ///</summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(22)]
        public virtual extern int GetDeviceListNext([MarshalAs(UnmanagedType.BStr)] ref string pDeviceName);
        
        /// <summary>
        ///The SelnoviaAOClass.TransferBulkDataFromMemory method.
        ///</summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(23)]
        public virtual extern bool TransferBulkDataFromMemory(int dataCount, [MarshalAs(UnmanagedType.Struct)] object buffer, int timeout = 0, bool cyclic = false, bool synchronous = true);
        
        /// <summary>
        ///The SelnoviaAOClass.TransferBulkDataFromFile method.
        ///</summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(24)]
        public virtual extern bool TransferBulkDataFromFile([MarshalAs(UnmanagedType.BStr)] string dataFile, int timeout = 0, bool synchronous = false);
        
        /// <summary>
        ///The SelnoviaAOClass.StopTransferBulkData method.
        ///</summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(25)]
        public virtual extern bool StopTransferBulkData();
        
        /// <summary>
        ///The SelnoviaAOClass.ConvertAnalogValueToDigital method.
        ///</summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(26)]
        public virtual extern bool ConvertAnalogValueToDigital([MarshalAs(UnmanagedType.Struct)] object dataAnalogArray, [MarshalAs(UnmanagedType.Struct)] out object dataDigitalArray, int dataCount = 0);
        
        /// <summary>
        ///The SelnoviaAOClass.ConvertAnalogFileToDigital method.
        ///</summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(27)]
        public virtual extern bool ConvertAnalogFileToDigital([MarshalAs(UnmanagedType.BStr)] string dataAnalogFile, [MarshalAs(UnmanagedType.BStr)] string dataDigitalFile, [Optional] [MarshalAs(UnmanagedType.BStr)] string characterChannelSpacing, [Optional] [MarshalAs(UnmanagedType.BStr)] string characterNewLine);
        
        /// <summary>
        ///The SelnoviaAOClass.GetValueRangeListFirst method.
        ///</summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(28)]
        public virtual extern bool GetValueRangeListFirst(out double boundaryLow, out double boundaryHigh);
        
        /// <summary>
        ///The SelnoviaAOClass.GetValueRangeListNext method.
        ///</summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(29)]
        public virtual extern bool GetValueRangeListNext(out double boundaryLow, out double boundaryHigh);
        
        /// <summary>
        ///The SelnoviaAOClass.SetValueRange method.
        ///</summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(30)]
        public virtual extern bool SetValueRange(int channel, double boundaryLow, double boundaryHigh);
        
        /// <summary>
        ///The SelnoviaAOClass.GetValueRange method.
        ///</summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(31)]
        public virtual extern bool GetValueRange(int channel, out double boundaryLow, out double boundaryHigh);
        
        /// <summary>
        ///The SelnoviaAOClass.SynchronousExportData method.
        ///</summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(32)]
        public virtual extern bool SynchronousExportData([MarshalAs(UnmanagedType.Struct)] object channelArray, [MarshalAs(UnmanagedType.Struct)] object dataArray, int dataCount = 0);
        
        /// <summary>
        ///The SelnoviaAOClass.AboutBox method.
        ///</summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(-552)]
        public virtual extern void AboutBox();
    }

    /// <summary>
    ///The DataPhysicsType enumeration.
    ///</summary>
    [Guid("65432125-C396-4FC7-A285-401FE3A9B8A1")]
    public enum DataPhysicsType
    {
        
        /// <summary>
        /// Zero is the default for this enumeration, so default(DataPhysicsType) and any field of
        /// this type that is never set both read as Voltage.
        /// </summary>
        Voltage = 0,
        
        /// <summary>
        /// Assigning this to the int DataPhysics property needs a cast, which gives 1.
        /// </summary>
        Current = 1,
    }
    
    /// <summary>
    ///The ErrorCode enumeration.
    ///</summary>
    [Guid("2BCC3486-1389-409D-A783-DB213EF9C49F")]
    public enum ErrorCode
    {
        
        /// <summary>
        /// Zero is both the default value of the enumeration and the no-error code, so an ErrorCode
        /// variable that is never assigned reads as AoCtrlNoError.
        /// </summary>
        AoCtrlNoError = 0,
        
        /// <summary>
        /// Failure codes start at 1 and run upward in steps of one.
        /// </summary>
        BufferTypeMismatch = 1,
        
        CreateThreadFailed = 2,
        
        InvalidParameter = 3,
        
        /// <summary>
        /// Value 4 of the sequence.
        /// </summary>
        NoDeviceOpened = 4,
        
        NotEnoughMemory = 5,
        
        DeviceNotSupportAO = 6,
        
        InvalidOutputDataCount = 7,
        
        InvalidValueRange = 8,
        
        InvalidOutputRange = 9,
        
        /// <summary>
        /// The member name is used exactly as declared; code that parses names must spell it the
        /// same way.
        /// </summary>
        InsufficiantData = 10,
        
        OpenFileFailed = 11,
        
        OpenAnalogFileFailed = 12,
        
        OpenDigitalFileFailed = 13,
        
        FileFormatError = 14,
        
        /// <summary>
        /// Value 15, between the file-format and DMA entries.
        /// </summary>
        InvalidDataCountToConvert = 15,
        
        DeviceNotSupportAODMA = 16,
        
        ConvertAnalogFileFailed = 17,
        
        InvalidOutputType = 18,
        
        InvalidAnalogValue = 19,
        
        InvalidDigitalValue = 20,
        
        /// <summary>
        /// Value 21.
        /// </summary>
        InvalidAOChannel = 21,
        
        NotSupportCurrentOutput = 22,
        
        InvalidAOPacerRate = 23,
        
        DMABusy = 24,
        
        NotSupportExtVolReference = 25,
        
        InvalidTransferDataCount = 26,
        
        /// <summary>
        /// The highest value declared: codes 0 through 27 have no gaps, so a cast integer outside
        /// that range has no named member.
        /// </summary>
        DriverError = 27,
    }
    
    /// <summary>
    ///The PacerSource enumeration.
    ///</summary>
    [Guid("4121DFBA-E136-4096-939D-FBE5A444ADE8")]
    public enum PacerSource
    {
        
        /// <summary>
        /// Zero is the default, so an unset PacerSource reads as InternalClock.
        /// </summary>
        InternalClock = 0,
        
        /// <summary>
        /// The only other declared value; casting any integer other than 0 or 1 gives an unnamed
        /// value.
        /// </summary>
        ExternalClock = 1,
    }
    
    /// <summary>
    ///The ReferenceSource enumeration.
    ///</summary>
    [Guid("7EB67995-8E47-472F-A719-F884DE9E2641")]
    public enum ReferenceSource
    {
        
        /// <summary>
        /// Zero is the default, so an unset ReferenceSource reads as InternalReference.
        /// </summary>
        InternalReference = 0,
        
        /// <summary>
        /// Value 1; the int DataReferenceSource property needs an explicit cast to take it.
        /// </summary>
        ExternalReference = 1,
    }
    
    /// <summary>
    ///The TriggerSource enumeration.
    ///</summary>
    [Guid("FBF8F9B0-17B6-4B5B-806B-EACEC2577F3B")]
    public enum TriggerSource
    {
        
        /// <summary>
        /// Zero is the default, so an unset TriggerSource reads as InternalTrigger.
        /// </summary>
        InternalTrigger = 0,
        
        /// <summary>
        /// Value 1, the only non-default member.
        /// </summary>
        ExternalTrigger = 1,
    }
}
