/*
 * Wraps a COM control behind a Windows Forms AxHost so a form can host it and reach its
 * ISelnoviaThermo members as ordinary .NET properties and methods. AxHost calls AttachInterfaces
 * to fill the ocx field, and every member reads that field and throws while it is still null.
 * CreateSink subscribes an event multicaster to the control's _ISelnoviaThermoEvents connection
 * point and keeps the returned cookie, which DetachSink later uses to unsubscribe. The wrapper
 * keeps no device or range state of its own, so each result, including any list position, comes
 * from the control.
 */
namespace AxValnoTix
{
    using System;
    using System.ComponentModel;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;

    /// <summary>
    /// This is a Windows Forms host for the thermometer ActiveX control. Each member forwards to
    /// the control's ISelnoviaThermo interface and throws InvalidActiveXStateException while the control
    /// is not yet attached.
    /// </summary>
    [DesignTimeVisible(true)]
    [AxHost.ClsidAttribute("{400ca68b-f90b-4c56-8939-b9b8afc1a370}")]
    public class AxAdvThermo : AxHost
    {
        /// <summary>
        /// Typed interface pointer to the hosted control, set only in AttachInterfaces. It stays
        /// null until that succeeds, and every member checks it before forwarding.
        /// </summary>
        private ValnoTix.ISelnoviaThermo ocx;
        /// <summary>
        /// Receives the control's events through the connection point. It is created in CreateSink
        /// with this host as its owner, so it can hand the events on to the wrapper.
        /// </summary>
        private AxAdvThermoEventMulticaster eventMulticaster;
        /// <summary>
        /// Handle to the event subscription made in CreateSink. DetachSink needs it to disconnect,
        /// and it stays null if CreateSink failed.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;

        /// <summary>
        /// Passes the same CLSID as the ClsidAttribute above, so AxHost creates that COM class when
        /// the control handle is made.
        /// </summary>
        public AxAdvThermo() : base("400ca68b-f90b-4c56-8939-b9b8afc1a370")
        {
        }

        /// <summary>
        /// Hidden serialization means the designer never writes this value into form code, so it
        /// has to be set at run time once the control is attached.
        /// </summary>
        [DispId(1), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int DeviceNumber
        {
            get
            {
                // The same guard opens every member. While ocx is null, because the control is not
                // created yet or the cast in AttachInterfaces failed, callers get a typed
                // exception instead of a NullReferenceException.
                if (this.ocx == null)
                {
                    // The exception records the member name and the access kind (PropertyGet here,
                    // PropertySet in setters, MethodInvoke in methods), so a caught error shows
                    // exactly which access was tried too early.
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DeviceNumber", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DeviceNumber;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DeviceNumber", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DeviceNumber = value;
            }
        }

        /// <summary>
        /// Browsable(false) keeps this property out of the designer property grid as well as out of
        /// serialized form code.
        /// </summary>
        [DispId(2)]
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string DeviceName
        {
            // Read-only: no setter is declared, so the name can only change through the control,
            // for example by selecting another device.
            get
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DeviceName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DeviceName;
            }
        }

        [DispId(5), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int ChannelMaxNumber
        {
            // Read-only count reported by the control; the wrapper does no range checking against
            // it when ChannelNow is set.
            get
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ChannelMaxNumber", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ChannelMaxNumber;
            }
        }

        [DispId(6), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string DataValueRange
        {
            // The range comes back as a string, and any parsing or format rules are applied by the
            // control, not here.
            get
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DataValueRange", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DataValueRange;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DataValueRange", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DataValueRange = value;
            }
        }

        [DispId(7), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int ChannelNow
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ChannelNow", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ChannelNow;
            }
            // The value goes straight to the control with no bounds check; whether an out-of-range
            // channel is rejected depends on the control.
            set
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ChannelNow", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ChannelNow = value;
            }
        }

        /// <summary>
        /// Unlike the other error members, this one also has a setter, so a caller can write a
        /// value back to the control, for example to clear it.
        /// </summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(9)]
        public virtual int LastErrorCode
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LastErrorCode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.LastErrorCode;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LastErrorCode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LastErrorCode = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false), DispId(10)]
        public virtual string LastErrorMessage
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LastErrorMessage", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.LastErrorMessage;
            }
            // Settable like LastErrorCode and forwarded unchanged.
            set
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LastErrorMessage", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LastErrorMessage = value;
            }
        }

        [DispId(11), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int ChannelSignalConnection
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ChannelSignalConnection", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ChannelSignalConnection;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ChannelSignalConnection", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ChannelSignalConnection = value;
            }
        }

        /// <summary>
        /// Typed as the interop enum, so only that enum's values pass through, and conversion to
        /// the COM value happens in the interop layer.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(12)]
        public virtual ValnoTix.ThermocoupleType ThermocoupleType
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ThermocoupleType", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ThermocoupleType;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ThermocoupleType", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ThermocoupleType = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(13)]
        public virtual ValnoTix.TemperatureScale TemperatureScale
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TemperatureScale", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TemperatureScale;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TemperatureScale", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TemperatureScale = value;
            }
        }

        /// <summary>
        /// Read-only double taken from the control on each get; the wrapper does not cache it.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(14)]
        public virtual double Temperature
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Temperature", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Temperature;
            }
        }

        /// <summary>
        /// 0x16 is dispatch ID 22; this ID must match the control's own for the member to bind.
        /// </summary>
        [DispId(0x16), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int ChannelOfExpansionBoard
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ChannelOfExpansionBoard", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ChannelOfExpansionBoard;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ChannelOfExpansionBoard", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ChannelOfExpansionBoard = value;
            }
        }

        /// <summary>
        /// Both counts come back through out parameters in one call to the control, so there is no
        /// return value to check.
        /// </summary>
        public virtual void GetSingleDiffChanNum(out int singleChanNum, out int diffChanNum)
        {
            if (this.ocx == null)
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetSingleDiffChanNum", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GetSingleDiffChanNum(out singleChanNum, out diffChanNum);
        }

        /// <summary>
        /// Convenience overload for callers that need only the success flag. It calls the control
        /// through reflection, passing placeholders for the three out slots.
        /// </summary>
        public virtual bool GetValueRange(int channel)
        {
            if (this.ocx == null)
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetValueRange", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The first slot carries the channel, and Missing.Value fills the three out positions;
            // whatever the call writes back into this array is thrown away.
            object[] parameters = new object[] { channel, System.Reflection.Missing.Value, System.Reflection.Missing.Value, System.Reflection.Missing.Value };
            Type type = typeof(ValnoTix.ISelnoviaThermo);
            // The method is found by name on the interface type at run time, so renaming the
            // interface method breaks this overload only when it runs, not when it compiles.
            System.Reflection.MethodInfo method = type.GetMethod("GetValueRange");
            // Reflection wraps any exception the control throws in a TargetInvocationException,
            // unlike the direct-call overload below, which lets exceptions out unchanged.
            return (bool) method.Invoke(this.ocx, parameters);
        }

        /// <summary>
        /// Direct typed call: the low and high bounds and the gain code for the channel come back
        /// through out parameters, and the bool reports success.
        /// </summary>
        public virtual bool GetValueRange(int channel, out double boundaryLow, out double boundaryHigh, out int gainCode)
        {
            if (this.ocx == null)
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetValueRange", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetValueRange(channel, out boundaryLow, out boundaryHigh, out gainCode);
        }

        /// <summary>
        /// Sends both bounds in one call; the bool result is the only sign of whether the control
        /// accepted them.
        /// </summary>
        public virtual bool SetValueRange(int channel, double boundaryLow, double boundaryHigh)
        {
            if (this.ocx == null)
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetValueRange", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.SetValueRange(channel, boundaryLow, boundaryHigh);
        }

        /// <summary>
        /// Flag-only overload, built like the single-argument GetValueRange: three Missing.Value
        /// placeholders, invoked by name, with the out values dropped.
        /// </summary>
        public virtual bool GetValueRangeListNext()
        {
            if (this.ocx == null)
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetValueRangeListNext", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            object[] parameters = new object[] { System.Reflection.Missing.Value, System.Reflection.Missing.Value, System.Reflection.Missing.Value };
            Type type = typeof(ValnoTix.ISelnoviaThermo);
            System.Reflection.MethodInfo method = type.GetMethod("GetValueRangeListNext");
            return (bool) method.Invoke(this.ocx, parameters);
        }

        /// <summary>
        /// Returns the next range entry from the control. The wrapper holds no cursor, so the
        /// position comes from the control's own state set by earlier First and Next calls.
        /// </summary>
        public virtual bool GetValueRangeListNext(out double boundaryLow, out double boundaryHigh, out int gainCode)
        {
            if (this.ocx == null)
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetValueRangeListNext", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetValueRangeListNext(out boundaryLow, out boundaryHigh, out gainCode);
        }

        /// <summary>
        /// Flag-only form of GetValueRangeListFirst, using the same reflection and placeholder
        /// pattern as the other flag-only overloads.
        /// </summary>
        public virtual bool GetValueRangeListFirst()
        {
            if (this.ocx == null)
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetValueRangeListFirst", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            object[] parameters = new object[] { System.Reflection.Missing.Value, System.Reflection.Missing.Value, System.Reflection.Missing.Value };
            Type type = typeof(ValnoTix.ISelnoviaThermo);
            System.Reflection.MethodInfo method = type.GetMethod("GetValueRangeListFirst");
            return (bool) method.Invoke(this.ocx, parameters);
        }

        /// <summary>
        /// Returns the first range entry through the same three out parameters that
        /// GetValueRangeListNext fills.
        /// </summary>
        public virtual bool GetValueRangeListFirst(out double boundaryLow, out double boundaryHigh, out int gainCode)
        {
            if (this.ocx == null)
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetValueRangeListFirst", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetValueRangeListFirst(out boundaryLow, out boundaryHigh, out gainCode);
        }

        /// <summary>
        /// Returns an int along with the device name; the wrapper does not interpret it, so its
        /// meaning is whatever the control defines.
        /// </summary>
        public virtual int GetDeviceListNext(out string pDeviceName)
        {
            if (this.ocx == null)
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetDeviceListNext", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetDeviceListNext(out pDeviceName);
        }

        /// <summary>
        /// Paired by name with GetDeviceListNext, and like the range list, any iteration position
        /// lives in the control.
        /// </summary>
        public virtual int GetDeviceListFirst(out string pDeviceName)
        {
            if (this.ocx == null)
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetDeviceListFirst", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetDeviceListFirst(out pDeviceName);
        }

        /// <summary>
        /// Forwards with no arguments and returns the control's bool. Any device choice happens
        /// inside the control, and DeviceNumber and DeviceName can then be read back.
        /// </summary>
        public virtual bool SelectDevice()
        {
            if (this.ocx == null)
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SelectDevice", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.SelectDevice();
        }

        /// <summary>
        /// AxHost calls this to hook up events. Any failure, including a null ocx, is swallowed, so
        /// the control still works but raises no events.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                // The multicaster gets this host so that the events it receives are raised on the
                // wrapper.
                this.eventMulticaster = new AxAdvThermoEventMulticaster(this);
                // Connects the multicaster to the control's connection point for
                // _ISelnoviaThermoEvents; the cookie is kept so the same subscription can be
                // released later.
                this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(ValnoTix._ISelnoviaThermoEvents));
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Called by AxHost when releasing event hookup. Errors are swallowed so teardown carries
        /// on even if the subscription was never made.
        /// </summary>
        protected override void DetachSink()
        {
            try
            {
                // If CreateSink failed, cookie is still null, and the resulting exception is
                // caught by the empty handler below.
                this.cookie.Disconnect();
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// AxHost calls this once the underlying control exists, to fetch the typed interface the
        /// members use.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                // GetOcx returns the raw control object and the cast needs it to support
                // ISelnoviaThermo. If the cast fails, the catch leaves ocx null, and every member
                // then throws InvalidActiveXStateException.
                this.ocx = (ValnoTix.ISelnoviaThermo) this.GetOcx();
            }
            catch (Exception)
            {
            }
        }
    }
}
