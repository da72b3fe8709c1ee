/*
 * Hosts a COM ActiveX counter control on a Windows Forms surface through AxHost, and exposes its
 * properties, methods and one data event as ordinary .NET members. AxHost calls AttachInterfaces
 * to cast the created control to GalvoTra.ISelnoviaCounter and store it in ocx. Every property and
 * method then forwards to ocx, or throws InvalidActiveXStateException while ocx is still null.
 * CreateSink connects an AxSelnoviaCounterEventMulticaster to the control's event interface, and
 * it relies on ocx having been set first. Each OnDataReady call from COM is wrapped in an args
 * object and passed back through RaiseOnOnDataReady to the handlers subscribed on the host.
 */
namespace AxGalvoTra
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.ComponentModel;
    using System.Windows.Forms;

    /// <summary>
    /// Windows Forms host for the counter ActiveX control
    /// </summary>
    [DefaultEvent("OnDataReady")]
    [AxHost.Clsid("{82c05175-7ba3-48c8-b426-b1bd5b784750}")]
    [DesignTimeVisible(true)]
    public class AxSelnoviaCounter : AxHost
    {
        /// <summary>
        /// Typed COM interface for the hosted control, set only by AttachInterfaces; it stays null
        /// until the control has been created and cast to GalvoTra.ISelnoviaCounter.
        /// </summary>
        private GalvoTra.ISelnoviaCounter ocx;
        /// <summary>
        /// Sink object built in CreateSink. COM calls its OnDataReady, and it forwards each call to
        /// this host.
        /// </summary>
        private AxSelnoviaCounterEventMulticaster eventMulticaster;
        /// <summary>
        /// Connection handle made in CreateSink and released in DetachSink. It stays null if the
        /// connection was never made.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;

        /// <summary>
        /// Invocation list behind the OnDataReady event. It is null while no handler is subscribed,
        /// which is why RaiseOnOnDataReady checks it first.
        /// </summary>
        private AxGalvoTra._ISelnoviaCounterEvents_OnDataReadyEventHandler _ISelnoviaCounterEvents_OnDataReadyEvent;

        /// <summary>
        /// The base call passes the same CLSID as the class attribute, so AxHost creates this
        /// specific COM class.
        /// </summary>
        public AxSelnoviaCounter()
            : base("82c05175-7ba3-48c8-b426-b1bd5b784750")
        {
            // Registering AboutBox lets AxHost's own about-box request route to the control. That
            // request throws if it comes before the control exists, because AboutBox checks ocx.
            SetAboutBoxDelegate(new AxHost.AboutBoxDelegate(AboutBox));
        }

        /// <summary>
        /// Property System.Int32 DeviceNumber
        /// </summary>
        [DispId(1)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Int32 DeviceNumber
        {
            get
            {
                // Every accessor in this class follows this shape: if the control has not been
                // created and attached, it throws before touching COM. Nothing is cached on the
                // managed side, so each get or set is a live call into the control.
                if ((this.ocx == null))
                {
                    // The invoke kind tells the caller whether a read or a write was attempted on
                    // an unattached control. Each setter passes PropertySet.
                    throw new AxHost.InvalidActiveXStateException("DeviceNumber", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DeviceNumber;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DeviceNumber", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DeviceNumber = value;
            }
        }

        /// <summary>
        /// Property System.String DeviceName
        /// </summary>
        [DispId(2)]
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string DeviceName
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DeviceName", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The cast only retypes what the interface returns. The control itself decides the
                // value, including whether it may be null.
                return ((string)(this.ocx.DeviceName));
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DeviceName", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DeviceName = value;
            }
        }

        /// <summary>
        /// Property System.Int32 LastErrorCode
        /// </summary>
        [DispId(3)]
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int LastErrorCode
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("LastErrorCode", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.LastErrorCode;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("LastErrorCode", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LastErrorCode = value;
            }
        }

        /// <summary>
        /// Property System.String LastErrorMessage
        /// </summary>
        [DispId(4)]
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string LastErrorMessage
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("LastErrorMessage", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ((string)(this.ocx.LastErrorMessage));
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("LastErrorMessage", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LastErrorMessage = value;
            }
        }

        /// <summary>
        /// Property System.Int32 Channel
        /// </summary>
        [DispId(5)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Int32 Channel
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Channel", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Channel;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Channel", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Channel = value;
            }
        }

        /// <summary>
        /// Property System.Int32 ChannelNumberMaximum
        /// </summary>
        [DispId(6)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Int32 ChannelNumberMaximum
        {
            // There is no setter, so this value can only be read through the wrapper.
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ChannelNumberMaximum", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ChannelNumberMaximum;
            }
        }

        /// <summary>
        /// Property GalvoTra.MeasurementType MeasurementType
        /// </summary>
        [DispId(7)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual GalvoTra.MeasurementType MeasurementType
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("MeasurementType", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The enum value comes straight from the control. The wrapper does not check that
                // it is one of the declared members.
                return this.ocx.MeasurementType;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("MeasurementType", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.MeasurementType = value;
            }
        }

        /// <summary>
        /// Property System.Int32 BlockMeasurementCount
        /// </summary>
        [DispId(8)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Int32 BlockMeasurementCount
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("BlockMeasurementCount", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.BlockMeasurementCount;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("BlockMeasurementCount", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.BlockMeasurementCount = value;
            }
        }

        /// <summary>
        /// Property GalvoTra.GateMode GateMode
        /// </summary>
        [DispId(9)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual GalvoTra.GateMode GateMode
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("GateMode", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.GateMode;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("GateMode", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.GateMode = value;
            }
        }

        /// <summary>
        /// Property System.Int32 CntrInterruptInitValue
        /// </summary>
        [DispId(10)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Int32 CntrInterruptInitValue
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("CntrInterruptInitValue", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.CntrInterruptInitValue;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("CntrInterruptInitValue", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.CntrInterruptInitValue = value;
            }
        }

        /// <summary>
        /// Property GalvoTra.CountingEdge CountingEdge
        /// </summary>
        [DispId(11)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual GalvoTra.CountingEdge CountingEdge
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("CountingEdge", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.CountingEdge;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("CountingEdge", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.CountingEdge = value;
            }
        }

        /// <summary>
        /// Property GalvoTra.TCOutPinSignal TerminalCountOutPinSignal
        /// </summary>
        [DispId(12)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual GalvoTra.TCOutPinSignal TerminalCountOutPinSignal
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("TerminalCountOutPinSignal", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TerminalCountOutPinSignal;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("TerminalCountOutPinSignal", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TerminalCountOutPinSignal = value;
            }
        }

        /// <summary>
        /// Property System.Int32 FreqMeasurementGatePeriod
        /// </summary>
        [DispId(13)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Int32 FreqMeasurementGatePeriod
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("FreqMeasurementGatePeriod", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.FreqMeasurementGatePeriod;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("FreqMeasurementGatePeriod", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.FreqMeasurementGatePeriod = value;
            }
        }

        /// <summary>
        /// Property System.Boolean Started
        /// </summary>
        [DispId(14)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool Started
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Started", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Started;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Started", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Started = value;
            }
        }

        /// <summary>
        /// Event OnDataReady
        /// </summary>
        public event _ISelnoviaCounterEvents_OnDataReadyEventHandler OnDataReady
        {
            // Synchronized on an instance accessor locks on this instance. Concurrent add and
            // remove calls therefore cannot lose each other's Combine or Remove result.
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                // Delegate.Combine with a null first argument returns value, so the first
                // subscription simply becomes the list.
                this._ISelnoviaCounterEvents_OnDataReadyEvent = (_ISelnoviaCounterEvents_OnDataReadyEventHandler)System.Delegate.Combine(this._ISelnoviaCounterEvents_OnDataReadyEvent, value);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                // Removing the last handler leaves the field null, not an empty delegate. Removing
                // a handler that was never added leaves the list unchanged.
                this._ISelnoviaCounterEvents_OnDataReadyEvent = (_ISelnoviaCounterEvents_OnDataReadyEventHandler)System.Delegate.Remove(this._ISelnoviaCounterEvents_OnDataReadyEvent, value);
            }
        }

        /// <summary>
        /// Method AboutBox
        /// </summary>
        public virtual void AboutBox()
        {
            // This method is also the one registered in the constructor, so both paths share this
            // null check.
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("AboutBox", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AboutBox();
        }

        /// <summary>
        /// Method GetSupportedMeasurementType
        /// </summary>
        public virtual bool GetSupportedMeasurementType(int channel, out System.Object typeList, out int typeCount)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetSupportedMeasurementType", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The out values are produced by the COM call. typeList arrives as a plain object, and
            // callers must cast it to whatever the control actually supplies.
            return this.ocx.GetSupportedMeasurementType(channel, out typeList, out typeCount);
        }

        /// <summary>
        /// Method ReadMeasurementValue
        /// </summary>
        public virtual bool ReadMeasurementValue(out System.Object data, out bool overflow)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ReadMeasurementValue", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // data is returned as an untyped object, and overflow is reported separately from the
            // bool result. Callers need to check both.
            return this.ocx.ReadMeasurementValue(out data, out overflow);
        }

        /// <summary>
        /// Method GetDeviceListNext
        /// </summary>
        public virtual int GetDeviceListNext(out string deviceName)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetDeviceListNext", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The name pairs this with GetDeviceListFirst, and the control holds any position
            // between calls. The wrapper only forwards the int result and the name and keeps no
            // enumeration state of its own.
            return this.ocx.GetDeviceListNext(out deviceName);
        }

        /// <summary>
        /// Method GetDeviceListFirst
        /// </summary>
        public virtual int GetDeviceListFirst(out string deviceName)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetDeviceListFirst", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The int result is passed through unchanged. Its meaning is defined by the control,
            // not by this wrapper.
            return this.ocx.GetDeviceListFirst(out deviceName);
        }

        /// <summary>
        /// Method SelectDevice
        /// </summary>
        public virtual bool SelectDevice()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SelectDevice", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The bool result is passed through as the control returns it.
            return this.ocx.SelectDevice();
        }

        /// <summary>
        /// Attach the event sink
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                // A new multicaster is built each time AxHost asks for a sink, and it is bound to
                // this host as its parent.
                eventMulticaster = new AxSelnoviaCounterEventMulticaster(this);
                // The connection point binds the multicaster to the control's
                // _ISelnoviaCounterEvents source interface; without this cookie no OnDataReady
                // call ever reaches managed handlers.
                cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(GalvoTra._ISelnoviaCounterEvents));
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Detach the event sink
        /// </summary>
        protected override void DetachSink()
        {
            try
            {
                // If CreateSink never produced a cookie, this call throws on the null reference,
                // and the catch below discards that exception. Detaching is therefore silent
                // whether or not a connection existed.
                cookie.Disconnect();
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Create wrappers around the COM control object
        /// </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                // GetOcx returns the created COM object. If it does not support ISelnoviaCounter,
                // the cast throws, the catch discards the exception, and ocx stays null. Every
                // later member access then raises InvalidActiveXStateException.
                ocx = ((GalvoTra.ISelnoviaCounter)(GetOcx()));
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// This is internal, so only code in this assembly, here the multicaster, can fire the
        /// event. The sender passed in becomes the sender every handler sees.
        /// </summary>
        internal void RaiseOnOnDataReady(object sender, _ISelnoviaCounterEvents_OnDataReadyEvent e)
        {
            // With no subscribers the field is null, and the event is dropped without any call.
            if ((this._ISelnoviaCounterEvents_OnDataReadyEvent != null))
            {
                this._ISelnoviaCounterEvents_OnDataReadyEvent(sender, e);
            }
        }
    }

    /// <summary>
    /// Event Args for the event GalvoTra.OnDataReady
    /// </summary>
    public class _ISelnoviaCounterEvents_OnDataReadyEvent
    {
        /// <summary>
        /// Holds the payload object exactly as the control passed it to the sink, with no
        /// conversion.
        /// </summary>
        public object data;

        public _ISelnoviaCounterEvents_OnDataReadyEvent(object data)
        {
            this.data = data;
        }
    }

    /// <summary>
    /// Handler signature for OnDataReady; sender is always the AxSelnoviaCounter host.
    /// </summary>
    public delegate void _ISelnoviaCounterEvents_OnDataReadyEventHandler(object sender, _ISelnoviaCounterEvents_OnDataReadyEvent e);

    /// <summary>
    /// ClassInterfaceType.None means COM sees only the implemented _ISelnoviaCounterEvents
    /// interface, which is what the connection point expects.
    /// </summary>
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    public class AxSelnoviaCounterEventMulticaster : GalvoTra._ISelnoviaCounterEvents
    {
        /// <summary>
        /// Set once in the constructor. Every event this sink receives is forwarded to this host.
        /// </summary>
        private AxSelnoviaCounter parent;

        public AxSelnoviaCounterEventMulticaster(AxSelnoviaCounter parent)
        {
            this.parent = parent;
        }

        public virtual void OnDataReady(object data)
        {
            // Each COM notification gets a fresh args object. Handlers never share one instance
            // across events.
            AxGalvoTra._ISelnoviaCounterEvents_OnDataReadyEvent e = new _ISelnoviaCounterEvents_OnDataReadyEvent(data);
            // The host, not the multicaster, is passed as sender, so subscribers see the control
            // they attached the handler to.
            parent.RaiseOnOnDataReady(parent, e);
        }
    }
}
