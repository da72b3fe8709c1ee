#pragma warning disable 1591

namespace AxAdvPulseLib
{
    using System;
    using System.Windows.Forms;
    using System.ComponentModel;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// AxHost uses this class id to create the COM object, so it must stay identical to the string
    /// passed to the base constructor; DesignTimeVisible lets the control show up on the designer
    /// toolbox and surface.
    /// </summary>
    [AxHost.ClsidAttribute("{dcd32e1b-1704-44ac-b918-b410663a0213}")]
    [DesignTimeVisible(true)]
    public class AxAdvPulse : AxHost
    {
        /// <summary>
        /// Typed interface to the hosted control, filled only by AttachInterfaces; it stays null
        /// before that runs or when the cast fails, which is the state every member checks for.
        /// </summary>
        private AdvPulseLib.IAdvPulse ocx;
        
        /// <summary>
        /// Receives the control's COM events through the connection point opened in CreateSink.
        /// </summary>
        private AxAdvPulseEventMulticaster eventMulticaster;
        
        /// <summary>
        /// Handle on the open connection point; DetachSink needs it to disconnect the multicaster.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;
        
        public AxAdvPulse() : 
                base("dcd32e1b-1704-44ac-b918-b410663a0213")
        {
            // Registers AboutBox with AxHost so the host's about command reaches the control's own
            // about dialog, which throws if the interface is not attached yet.
            SetAboutBoxDelegate(new AboutBoxDelegate(AboutBox));
        }
        
        /// <summary>
        /// DispId ties the property to the control's dispatch member 1; Hidden keeps the designer
        /// from writing its value into form initialization code, so it has to be set at run time.
        /// </summary>
        [DispId(1)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int DeviceNumber
        {
            get
            {
                if ((this.ocx == null))
                {
                    // The exception records the member name and whether a get, set or method call
                    // was attempted, which tells the caller which access happened before the
                    // control was ready.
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
        /// Browsable(false) also hides the property from the property grid, unlike DeviceNumber,
        /// which stays visible there.
        /// </summary>
        [Browsable(false)]
        [DispId(2)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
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
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DeviceName", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DeviceName = value;
            }
        }
        
        [Browsable(false)]
        [DispId(3)]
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
        
        [Browsable(false)]
        [DispId(4)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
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
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("LastErrorMessage", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LastErrorMessage = value;
            }
        }
        
        [DispId(5)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int Channel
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
        /// Getter only: the value comes from the control and callers cannot set it through this
        /// wrapper.
        /// </summary>
        [DispId(6)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int ChannelNumberMaximum
        {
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
        /// Uses the enum type from the interop library directly, so values pass through to the
        /// control without conversion.
        /// </summary>
        [DispId(7)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual AdvPulseLib.MeasurementType MeasurementType
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("MeasurementType", AxHost.ActiveXInvokeKind.PropertyGet);
                }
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
        
        [DispId(8)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual float Period
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Period", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Period;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Period", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Period = value;
            }
        }
        
        [DispId(9)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual float DutyCycle
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DutyCycle", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DutyCycle;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DutyCycle", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DutyCycle = value;
            }
        }
        
        [DispId(10)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int FreqDividerValue
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("FreqDividerValue", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.FreqDividerValue;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("FreqDividerValue", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.FreqDividerValue = value;
            }
        }
        
        [DispId(11)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int FreqClkSource
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("FreqClkSource", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.FreqClkSource;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("FreqClkSource", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.FreqClkSource = value;
            }
        }
        
        [DispId(12)]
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
        /// Getter only, like ChannelNumberMaximum; the value is read from the control.
        /// </summary>
        [DispId(17)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int NumOfClkSrc
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("NumOfClkSrc", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.NumOfClkSrc;
            }
        }
        
        [DispId(18)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int PulseOutFreq
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PulseOutFreq", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PulseOutFreq;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PulseOutFreq", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PulseOutFreq = value;
            }
        }
        
        /// <summary>
        /// The text comes back through the out parameter from the control's own call; the range of
        /// valid indexes is decided by the control.
        /// </summary>
        public virtual void GetClkSrcText(int index, out string clkSrcText)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetClkSrcText", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GetClkSrcText(index, out clkSrcText);
        }
        
        /// <summary>
        /// typeList is returned as a plain object, so the caller has to cast it to whatever the
        /// control fills in, with typeCount as the count the control reports.
        /// </summary>
        public virtual bool GetSupportedMeasurementType(int channel, out object typeList, out int typeCount)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetSupportedMeasurementType", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetSupportedMeasurementType(channel, out typeList, out typeCount);
        }
        
        /// <summary>
        /// Forwards to the control and returns its int result together with the name through the
        /// out parameter; any state between this call and GetDeviceListFirst is held inside the
        /// control.
        /// </summary>
        public virtual int GetDeviceListNext(out string deviceName)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetDeviceListNext", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetDeviceListNext(out deviceName);
        }
        
        /// <summary>
        /// Same pattern as GetDeviceListNext: the wrapper adds only the null check on ocx.
        /// </summary>
        public virtual int GetDeviceListFirst(out string deviceName)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetDeviceListFirst", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetDeviceListFirst(out deviceName);
        }
        
        /// <summary>
        /// Returns the control's bool result unchanged.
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
        /// Also reached through the delegate registered in the constructor.
        /// </summary>
        public virtual void AboutBox()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("AboutBox", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AboutBox();
        }
        
        /// <summary>
        /// AxHost calls this when the control's events should be connected; any failure is
        /// swallowed, so the control still works but raises no events through the multicaster.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                // The multicaster is created before the cookie because the connection point needs
                // a sink object to call into.
                this.eventMulticaster = new AxAdvPulseEventMulticaster(this);
                // Opens the connection point on ocx for the _IAdvPulseEvents interface; if ocx is
                // still null here the constructor throws and the catch below absorbs it.
                this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(AdvPulseLib._IAdvPulseEvents));
            }
            catch (System.Exception )
            {
            }
        }
        
        /// <summary>
        /// AxHost calls this when the events should be disconnected; exceptions are swallowed so
        /// teardown can carry on.
        /// </summary>
        protected override void DetachSink()
        {
            try
            {
                // If CreateSink did not manage to set cookie, the exception from this call is
                // absorbed by the catch as well.
                this.cookie.Disconnect();
            }
            catch (System.Exception )
            {
            }
        }
        
        /// <summary>
        /// AxHost calls this once the COM object exists so the wrapper can take its typed
        /// interface; a failed cast is swallowed and leaves ocx null.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                // GetOcx returns the underlying COM object; the cast to IAdvPulse is what makes
                // the forwarding members usable.
                this.ocx = ((AdvPulseLib.IAdvPulse)(this.GetOcx()));
            }
            catch (System.Exception )
            {
            }
        }
    }
}

#pragma warning restore 1591
