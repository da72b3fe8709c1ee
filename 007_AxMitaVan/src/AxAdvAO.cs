/*
 * Hosts a second ActiveX control in Windows Forms the same way. AttachInterfaces stores the
 * control's MitaVan.ISelnoviaAO interface in ocx. Each property and method checks ocx before
 * forwarding to it. CreateSink connects an AxAdvAOEventMulticaster to the control's event
 * interface. The internal RaiseOnOn methods invoke the delegates that the event accessors maintain
 * under a lock. The namespace also declares the handler delegates and argument classes for the
 * device-removed and half-buffer events. In the half-buffer arguments, a handler leaves its data
 * in public fields.
 */
namespace AxMitaVan
{
    using System;
    using System.ComponentModel;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;

    /// <summary>
    /// Windows Forms host for the analog output control with this class id; the id here must match
    /// the one passed to the base constructor.
    /// </summary>
    [AxHost.ClsidAttribute("{c3991d96-7267-4fd1-8028-76d1daffe5b1}"), DesignTimeVisible(true)]
    public class AxAdvAO : AxHost
    {
        /// <summary>
        /// Null until AttachInterfaces succeeds; every member below checks it and throws
        /// InvalidActiveXStateException rather than calling through a null reference.
        /// </summary>
        private MitaVan.ISelnoviaAO ocx;
        /// <summary>
        /// Holds the sink that CreateSink connects, keeping a managed reference to it while the
        /// connection is open.
        /// </summary>
        private AxAdvAOEventMulticaster eventMulticaster;
        /// <summary>
        /// Handle from CreateSink that DetachSink disconnects. It stays null if connecting threw.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;
        /// <summary>
        /// Per-event delegate fields. Each is null while its event has no subscribers, which is
        /// what the Raise methods test.
        /// </summary>
        private _IAdvAOEvents_OnDeviceRemovedEventHandler onDeviceRemovedEvent;
        private _IAdvAOEvents_OnFirstHalfBulkDataTransferredEventHandler onFirstHalfBulkDataTransferredEvent;
        private _IAdvAOEvents_OnSecondHalfBulkDataTransferredEventHandler onSecondHalfBulkDataTransferredEvent;
        /// <summary>
        /// Terminate, under-run and time-out carry no data, so they use the plain EventHandler.
        /// </summary>
        private EventHandler onTerminateEvent;
        private EventHandler onUnderRunEvent;
        private EventHandler onTimeOutEvent;

        /// <summary>
        /// Passes the same class id as the ClsidAttribute to AxHost, which creates the control from
        /// it.
        /// </summary>
        public AxAdvAO() :
                base("c3991d96-7267-4fd1-8028-76d1daffe5b1")
        {
        }

        /// <summary>
        /// -1 until a device is selected with SelectDevice.
        /// </summary>
        [DispId(1), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int DeviceNumber
        {
            get
            {
                // Unlike the input wrapper, this property has no setter, so the device can be
                // chosen only through the control, for example with SelectDevice.
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DeviceNumber", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DeviceNumber;
            }
        }

        /// <summary>
        /// DispId gives this member's dispatch id on the control's automation interface. Each of
        /// these attributes must keep the id the control uses.
        /// </summary>
        [DispId(2), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string DeviceName
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DeviceName", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DeviceName;
            }
        }

        /// <summary>
        /// Read-only text from the control. The wrapper adds no error code property alongside it.
        /// </summary>
        [DispId(4), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string LastErrorMessage
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("LastErrorMessage", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.LastErrorMessage;
            }
        }

        /// <summary>
        /// Read-only. ChannelNow and the channel arguments of GetValueRange and SetValueRange are
        /// not checked against it here.
        /// </summary>
        [DispId(5), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int ChannelMaxNumber
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ChannelMaxNumber", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ChannelMaxNumber;
            }
        }

        /// <summary>
        /// The channel that DataAnalog, DataDigital, DataPhysics and DataReferenceSource refer to.
        /// </summary>
        [DispId(6), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int ChannelNow
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ChannelNow", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ChannelNow;
            }
            // Writes go straight to the control. Later reads and writes of the per-channel
            // properties act on whatever channel the control now holds.
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ChannelNow", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ChannelNow = value;
            }
        }

        /// <summary>
        /// Writing sends the value to the current channel's output, in the units of its range.
        /// </summary>
        [DispId(7), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual double DataAnalog
        {
            // Double here, while the input wrapper's DataAnalog is float, so output values keep
            // double precision across the call.
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DataAnalog", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DataAnalog;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DataAnalog", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The value is forwarded unchanged. Limiting it to the channel's range is left to
                // the control.
                this.ocx.DataAnalog = value;
            }
        }

        /// <summary>
        /// Writing sends the raw code to the current channel's output, 0 to 2^Resolution - 1.
        /// </summary>
        [DispId(8), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int DataDigital
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DataDigital", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DataDigital;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DataDigital", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The value is forwarded unchanged, with no clamping to the converter's code
                // range.
                this.ocx.DataDigital = value;
            }
        }

        /// <summary>
        /// 0 for voltage output, 1 for current output (DataPhysicsType), of the current channel.
        /// </summary>
        [DispId(9), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int DataPhysics
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DataPhysics", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DataPhysics;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DataPhysics", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Any integer is forwarded. Values other than those the control accepts are for
                // the control to reject.
                this.ocx.DataPhysics = value;
            }
        }

        /// <summary>
        /// 0 for the internal voltage reference, 1 for an external one (ReferenceSource).
        /// </summary>
        [DispId(10), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int DataReferenceSource
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DataReferenceSource", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DataReferenceSource;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DataReferenceSource", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Any integer is forwarded unchanged to the control.
                this.ocx.DataReferenceSource = value;
            }
        }

        /// <summary>
        /// Bits of the output converter.
        /// </summary>
        [DispId(11), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int Resolution
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Resolution", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Read-only integer from the control; the wrapper does no arithmetic with it.
                return this.ocx.Resolution;
            }
        }

        /// <summary>
        /// Synchronized locks on this instance during add and remove, so concurrent subscriptions
        /// cannot lose each other's delegates.
        /// </summary>
        public event _IAdvAOEvents_OnDeviceRemovedEventHandler OnDeviceRemoved
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                // Combine with a null field returns value itself, so the first subscriber needs no
                // special case.
                this.onDeviceRemovedEvent = ((_IAdvAOEvents_OnDeviceRemovedEventHandler)(System.Delegate.Combine(this.onDeviceRemovedEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                // Remove returns null when the last handler leaves, so the Raise method then skips
                // the call.
                this.onDeviceRemovedEvent = ((_IAdvAOEvents_OnDeviceRemovedEventHandler)(System.Delegate.Remove(this.onDeviceRemovedEvent, value)));
            }
        }

        /// <summary>
        /// Same locked combine and remove pattern on the first-half field.
        /// </summary>
        public event _IAdvAOEvents_OnFirstHalfBulkDataTransferredEventHandler OnFirstHalfBulkDataTransferred
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.onFirstHalfBulkDataTransferredEvent = ((_IAdvAOEvents_OnFirstHalfBulkDataTransferredEventHandler)(System.Delegate.Combine(this.onFirstHalfBulkDataTransferredEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.onFirstHalfBulkDataTransferredEvent = ((_IAdvAOEvents_OnFirstHalfBulkDataTransferredEventHandler)(System.Delegate.Remove(this.onFirstHalfBulkDataTransferredEvent, value)));
            }
        }

        /// <summary>
        /// Same pattern on the second-half field.
        /// </summary>
        public event _IAdvAOEvents_OnSecondHalfBulkDataTransferredEventHandler OnSecondHalfBulkDataTransferred
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.onSecondHalfBulkDataTransferredEvent = ((_IAdvAOEvents_OnSecondHalfBulkDataTransferredEventHandler)(System.Delegate.Combine(this.onSecondHalfBulkDataTransferredEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.onSecondHalfBulkDataTransferredEvent = ((_IAdvAOEvents_OnSecondHalfBulkDataTransferredEventHandler)(System.Delegate.Remove(this.onSecondHalfBulkDataTransferredEvent, value)));
            }
        }

        /// <summary>
        /// Same pattern, with a plain EventHandler.
        /// </summary>
        public event EventHandler OnTerminate
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.onTerminateEvent = ((EventHandler)(System.Delegate.Combine(this.onTerminateEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.onTerminateEvent = ((EventHandler)(System.Delegate.Remove(this.onTerminateEvent, value)));
            }
        }

        public event EventHandler OnUnderRun
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.onUnderRunEvent = ((EventHandler)(System.Delegate.Combine(this.onUnderRunEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.onUnderRunEvent = ((EventHandler)(System.Delegate.Remove(this.onUnderRunEvent, value)));
            }
        }

        public event EventHandler OnTimeOut
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.onTimeOutEvent = ((EventHandler)(System.Delegate.Combine(this.onTimeOutEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.onTimeOutEvent = ((EventHandler)(System.Delegate.Remove(this.onTimeOutEvent, value)));
            }
        }

        /// <summary>
        /// Returns the control's bool unchanged. On false, LastErrorMessage holds the control's
        /// text.
        /// </summary>
        public virtual bool SelectDevice()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SelectDevice", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.SelectDevice();
        }

        /// <summary>
        /// Unlike the input wrapper's GetValueRange, there is no gain code out value, only the two
        /// bounds.
        /// </summary>
        public virtual bool GetValueRange(int channel, out double boundaryLow, out double boundaryHigh)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetValueRange", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetValueRange(channel, out boundaryLow, out boundaryHigh);
        }

        /// <summary>
        /// Bounds go to the control as given. Their order and limits are not checked here.
        /// </summary>
        public virtual bool SetValueRange(int channel, double boundaryLow, double boundaryHigh)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetValueRange", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.SetValueRange(channel, boundaryLow, boundaryHigh);
        }

        /// <summary>
        /// Creates the event multicaster and connects it to the control's event interface. Any
        /// failure is swallowed, so if the connection fails the control works but raises no events.
        /// </summary>
        protected override void CreateSink()
        {
            // Exceptions from either step are swallowed. The control then still works through ocx,
            // but the Raise methods receive nothing from it.
            try
            {
                this.eventMulticaster = new AxAdvAOEventMulticaster(this);
                // Needs ocx from AttachInterfaces. The connection is made for the
                // MitaVan._ISelnoviaAOEvents interface.
                this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(MitaVan._ISelnoviaAOEvents));
            }
            catch (System.Exception)
            {
            }
        }

        protected override void DetachSink()
        {
            try
            {
                // A null cookie from a failed CreateSink makes this throw, and the catch absorbs
                // it.
                this.cookie.Disconnect();
            }
            catch (System.Exception)
            {
            }
        }

        protected override void AttachInterfaces()
        {
            try
            {
                // A failed cast is absorbed and leaves ocx null. Each member then throws
                // InvalidActiveXStateException.
                this.ocx = ((MitaVan.ISelnoviaAO)(this.GetOcx()));
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Internal, so only code in this assembly can raise the event. With no subscriber the
        /// field is null and nothing runs.
        /// </summary>
        internal void RaiseOnOnDeviceRemoved(object sender, _IAdvAOEvents_OnDeviceRemovedEvent e)
        {
            if ((this.onDeviceRemovedEvent != null))
            {
                this.onDeviceRemovedEvent(sender, e);
            }
        }

        /// <summary>
        /// A handler is expected to fill dataArray on the same argument object, so whoever raises
        /// this event must read e after the call returns.
        /// </summary>
        internal void RaiseOnOnFirstHalfBulkDataTransferred(object sender, _IAdvAOEvents_OnFirstHalfBulkDataTransferredEvent e)
        {
            if ((this.onFirstHalfBulkDataTransferredEvent != null))
            {
                this.onFirstHalfBulkDataTransferredEvent(sender, e);
            }
        }

        /// <summary>
        /// Same contract as the first-half event, using its own argument type.
        /// </summary>
        internal void RaiseOnOnSecondHalfBulkDataTransferred(object sender, _IAdvAOEvents_OnSecondHalfBulkDataTransferredEvent e)
        {
            if ((this.onSecondHalfBulkDataTransferredEvent != null))
            {
                this.onSecondHalfBulkDataTransferredEvent(sender, e);
            }
        }

        /// <summary>
        /// Null test and invoke, as in the other Raise methods.
        /// </summary>
        internal void RaiseOnOnTerminate(object sender, System.EventArgs e)
        {
            if ((this.onTerminateEvent != null))
            {
                this.onTerminateEvent(sender, e);
            }
        }

        /// <summary>
        /// Null test and invoke, as in the other Raise methods.
        /// </summary>
        internal void RaiseOnOnUnderRun(object sender, System.EventArgs e)
        {
            if ((this.onUnderRunEvent != null))
            {
                this.onUnderRunEvent(sender, e);
            }
        }

        /// <summary>
        /// Null test and invoke, as in the other Raise methods.
        /// </summary>
        internal void RaiseOnOnTimeOut(object sender, System.EventArgs e)
        {
            if ((this.onTimeOutEvent != null))
            {
                this.onTimeOutEvent(sender, e);
            }
        }
    }

    /// <summary>
    /// Handlers take the sender and an argument object carrying the device number.
    /// </summary>
    public delegate void _IAdvAOEvents_OnDeviceRemovedEventHandler(object sender, _IAdvAOEvents_OnDeviceRemovedEvent e);

    /// <summary>
    /// The argument object is mutable, so handlers return data by assigning its fields.
    /// </summary>
    public delegate void _IAdvAOEvents_OnFirstHalfBulkDataTransferredEventHandler(object sender, _IAdvAOEvents_OnFirstHalfBulkDataTransferredEvent e);

    public delegate void _IAdvAOEvents_OnSecondHalfBulkDataTransferredEventHandler(object sender, _IAdvAOEvents_OnSecondHalfBulkDataTransferredEvent e);

    /// <summary>
    /// Carries the device number from the event as a public field.
    /// </summary>
    public class _IAdvAOEvents_OnDeviceRemovedEvent
    {
        public int deviceNumber;

        public _IAdvAOEvents_OnDeviceRemovedEvent(int deviceNumber)
        {
            this.deviceNumber = deviceNumber;
        }
    }

    /// <summary>
    /// Arguments for the half-buffer events of a bulk transfer: a handler sets dataArray (and may
    /// change dataCount) to hand the next samples back to the control.
    /// </summary>
    public class _IAdvAOEvents_OnFirstHalfBulkDataTransferredEvent
    {
        /// <summary>
        /// The constructor does not set this field, so it starts null until a handler assigns an
        /// array.
        /// </summary>
        public object dataArray;
        /// <summary>
        /// Set from the constructor. A handler may overwrite it along with dataArray.
        /// </summary>
        public int dataCount;

        public _IAdvAOEvents_OnFirstHalfBulkDataTransferredEvent(int dataCount)
        {
            this.dataCount = dataCount;
        }
    }

    /// <summary>
    /// Same shape as the first-half class: dataArray starts null and dataCount comes from the
    /// constructor.
    /// </summary>
    public class _IAdvAOEvents_OnSecondHalfBulkDataTransferredEvent
    {
        public object dataArray;
        public int dataCount;

        public _IAdvAOEvents_OnSecondHalfBulkDataTransferredEvent(int dataCount)
        {
            this.dataCount = dataCount;
        }
    }
}
