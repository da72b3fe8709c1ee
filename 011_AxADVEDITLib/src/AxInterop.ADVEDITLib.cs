/*
 * Hosts the ActiveX control whose CLSID is given to AxHost and exposes it as a Windows Forms
 * control. AttachInterfaces casts the hosted object to ADVEDITLib.IAdvLED and keeps it in ocx.
 * Nearly every property and method checks ocx and forwards the call to it, converting colors
 * between System.Drawing.Color and OLE_COLOR on the way. CreateSink connects an
 * AxAdvLEDEventMulticaster to the control's _IAdvLEDEvents connection point, and DetachSink
 * disconnects it through the saved cookie. Subscribers are kept in private delegate fields and
 * called by the internal RaiseOn methods, which take the small argument classes defined at the end
 * of the namespace.
 */
namespace AxADVEDITLib {
    using System;
    using System.ComponentModel;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;
    using System.Drawing;

    /// <summary>
    /// DefaultEvent makes a designer double-click create a ValueChanged handler, and
    /// DesignTimeVisible lets the designer show the control. ClsidAttribute records the same class
    /// id string that the constructor passes to AxHost.
    /// </summary>
    [DefaultEvent("ValueChanged")]
    [DesignTimeVisible(true)]
    [ClsidAttribute("{c4ee776f-83f8-4bea-89dc-42febbdc41e4}")]
    public class AxAdvLED : AxHost {
        /// <summary>
        /// The control's IAdvLED interface, set only by AttachInterfaces. Every forwarding member
        /// below tests it, and while it is null they throw instead of calling into COM.
        /// </summary>
        private ADVEDITLib.IAdvLED ocx;
        /// <summary>
        /// Sink object built in CreateSink around this wrapper. It is the object registered with
        /// the control's event connection point.
        /// </summary>
        private AxAdvLEDEventMulticaster eventMulticaster;
        /// <summary>
        /// Connection returned by the ConnectionPointCookie constructor in CreateSink. DetachSink
        /// calls Disconnect on it.
        /// </summary>
        private ConnectionPointCookie cookie;
        /// <summary>
        /// Each of these delegate fields holds the combined handler list for one public event
        /// below. Null means nobody is subscribed, and the matching RaiseOn method then does
        /// nothing.
        /// </summary>
        private _IAdvLEDEvents_MouseMoveEventHandler MouseMoveEventDelegate;
        private EventHandler DblClickEvent;
        private EventHandler ClickEventDelegate;
        private _IAdvLEDEvents_MouseUpEventHandler MouseUpEventDelegate;
        private _IAdvLEDEvents_MouseDownEventHandler MouseDownEventDelegate;
        private _IAdvLEDEvents_IncDecButtonClickedEventHandler IncDecButtonClickedEvent;
        private _IAdvLEDEvents_ErrorEventHandler ErrorEvent;
        private _IAdvLEDEvents_ValueChangingEventHandler ValueChangingEvent;
        private _IAdvLEDEvents_ValueChangedEventHandler ValueChangedEvent;

        /// <summary>
        /// The class id string is handed to AxHost, which uses it to create the COM object it
        /// hosts.
        /// </summary>
        public AxAdvLED() : 
                base("c4ee776f-83f8-4bea-89dc-42febbdc41e4") {
            // Registers AboutBox with AxHost, so the base class's about-box request reaches the
            // control's own AboutBox method.
            SetAboutBoxDelegate(new AboutBoxDelegate(this.AboutBox));
        }

        /// <summary>
        /// Like most properties below, it throws InvalidActiveXStateException, naming the property
        /// and whether a get or set was tried, when ocx is null, for example before the control has
        /// been created. Hidden stops the designer from writing this property into generated code.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1)]
        public virtual bool ShowButton {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ShowButton", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The value comes straight from the COM control on each read; nothing is cached in
                // the wrapper.
                return this.ocx.ShowButton;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ShowButton", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ShowButton = value;
            }
        }

        /// <summary>
        /// The enum type comes from the interop library and is passed through in both directions
        /// without conversion.
        /// </summary>
        [DispId(2)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual ADVEDITLib.AdvButtonPosition ButtonPosition {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ButtonPosition", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ButtonPosition;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ButtonPosition", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ButtonPosition = value;
            }
        }

        /// <summary>
        /// Forwarded unchanged, so any range check on the enum value happens inside the control,
        /// not here.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(3)]
        public virtual ADVEDITLib.AdvButtonStyle ButtonStyle {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ButtonStyle", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ButtonStyle;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ButtonStyle", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ButtonStyle = value;
            }
        }

        /// <summary>
        /// CtrlBorderStyle and DispBorderStyle below use different interop enum types,
        /// AdvFrameStyle and AdvDispBorderStyle, and neither is converted.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(4)]
        public virtual ADVEDITLib.AdvFrameStyle CtrlBorderStyle {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("CtrlBorderStyle", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.CtrlBorderStyle;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("CtrlBorderStyle", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.CtrlBorderStyle = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(5)]
        public virtual ADVEDITLib.AdvDispBorderStyle DispBorderStyle {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("DispBorderStyle", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DispBorderStyle;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("DispBorderStyle", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DispBorderStyle = value;
            }
        }

        /// <summary>
        /// ComAliasName marks the COM-side type as an unsigned 32-bit OLE_COLOR, which is why the
        /// accessors convert instead of passing the value through.
        /// </summary>
        [ComAliasName("System.UInt32")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(6)]
        public virtual System.Drawing.Color ButtonColor {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ButtonColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // GetColorFromOleColor turns the 32-bit value into a Color. OLE_COLOR keeps red in
                // the low byte, so 0x000000FF reads back as red 255, green 0, blue 0.
                return AxHost.GetColorFromOleColor(this.ocx.ButtonColor);
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ButtonColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The reverse conversion. Color.FromArgb(0, 128, 255) becomes 0x00FF8000, blue in
                // the third byte and red in the low byte, and the alpha channel is not carried.
                this.ocx.ButtonColor = AxHost.GetOleColorFromColor(value);
            }
        }

        [ComAliasName("System.UInt32")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(8)]
        public virtual System.Drawing.Color CtrlBackColor {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("CtrlBackColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Same OLE_COLOR conversion as ButtonColor. CtrlBackColor is a separate COM
                // property and does not touch the BackColor that AxHost inherits from Control.
                return AxHost.GetColorFromOleColor(this.ocx.CtrlBackColor);
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("CtrlBackColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.CtrlBackColor = AxHost.GetOleColorFromColor(value);
            }
        }

        [ComAliasName("System.UInt32")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(9)]
        public virtual System.Drawing.Color LEDForeColor {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("LEDForeColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Each color property converts on every get and set, so a Color read back may
                // differ from the one assigned only in alpha.
                return AxHost.GetColorFromOleColor(this.ocx.LEDForeColor);
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("LEDForeColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LEDForeColor = AxHost.GetOleColorFromColor(value);
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [ComAliasName("System.UInt32")]
        [DispId(10)]
        public virtual System.Drawing.Color LEDBackColor {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("LEDBackColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return AxHost.GetColorFromOleColor(this.ocx.LEDBackColor);
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("LEDBackColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LEDBackColor = AxHost.GetOleColorFromColor(value);
            }
        }
        
        /// <summary>
        /// Typed as object because the COM property is a VARIANT. The wrapper does no conversion,
        /// so whatever numeric type the caller passes goes to the control as is.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(11)]
        public virtual object IncStep {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("IncStep", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.IncStep;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("IncStep", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.IncStep = value;
            }
        }

        /// <summary>
        /// AccelIncStep is a VARIANT like IncStep, passed through untouched.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(12)]
        public virtual object AccelIncStep {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("AccelIncStep", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AccelIncStep;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("AccelIncStep", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AccelIncStep = value;
            }
        }
        
        /// <summary>
        /// Unlike the step properties, the delay is a plain int on both sides.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(13)]
        public virtual int AccelIncDelay {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("AccelIncDelay", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AccelIncDelay;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("AccelIncDelay", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AccelIncDelay = value;
            }
        }
        
        /// <summary>
        /// The setter passes the object straight to the control. Any comparison with Minimum and
        /// Maximum, or RangeChecking, is done by the control, not by this wrapper.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(14)]
        public virtual object Value {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Value", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Value;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Value", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Value = value;
            }
        }
        
        /// <summary>
        /// Setting Minimum and Maximum here takes two separate COM calls. SetMinMax below sends
        /// both in one call.
        /// </summary>
        [DispId(15)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual object Minimum {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Minimum", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Minimum;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Minimum", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Minimum = value;
            }
        }
        
        /// <summary>
        /// A VARIANT like Minimum. No check here keeps Maximum at or above Minimum.
        /// </summary>
        [DispId(16)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual object Maximum {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Maximum", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Maximum;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Maximum", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Maximum = value;
            }
        }

        /// <summary>
        /// Forwarded bool. Its effect on Value is decided inside the control.
        /// </summary>
        [DispId(17)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool RangeChecking {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("RangeChecking", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.RangeChecking;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("RangeChecking", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.RangeChecking = value;
            }
        }

        /// <summary>
        /// The only property that does not throw when ocx is null. DispId -514 is the standard OLE
        /// dispatch id for Enabled, and Browsable keeps it in the property grid.
        /// </summary>
        [Browsable(true)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(-514)]
        public override bool Enabled {
            get {
                // It reads from the control only when ocx exists and AxHost's PropsValid reports
                // true. Otherwise it returns the state Control keeps itself, so reading before
                // creation still works.
                if ((this.ocx != null) && this.PropsValid()) {
                    return this.ocx.Enabled;
                }
                else {
                    return base.Enabled;
                }
            }
            set {
                // Base is updated first so Control's own enabled state always follows the caller.
                // The value reaches the COM control only when ocx is already attached.
                base.Enabled = value;

                if ((this.ocx != null)) {
                    this.ocx.Enabled = value;
                }
            }
        }

        /// <summary>
        /// Browsable(false) on DiscreteBase, DiscreteInterval and Discrete hides them from the
        /// property grid as well as from designer code generation. They stay usable from code.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(29)]
        [Browsable(false)]
        public virtual object DiscreteBase {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("DiscreteBase", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DiscreteBase;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("DiscreteBase", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DiscreteBase = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(30)]
        [Browsable(false)]
        public virtual object DiscreteInterval {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("DiscreteInterval", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Read fresh from the control; a VARIANT like DiscreteBase.
                return this.ocx.DiscreteInterval;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("DiscreteInterval", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DiscreteInterval = value;
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(31)]
        [Browsable(false)]
        public virtual bool Discrete {
            // Forwarded bool. How it interacts with DiscreteBase and DiscreteInterval is decided
            // inside the control.
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Discrete", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Discrete;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Discrete", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Discrete = value;
            }
        }
        
        /// <summary>
        /// Plain bool forwarded with the usual null check.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(32)]
        public virtual bool Frame3D {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Frame3D", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Frame3D;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Frame3D", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Frame3D = value;
            }
        }
        
        /// <summary>
        /// Interop enum passed through without conversion.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(33)]
        public virtual ADVEDITLib.AdvDispAppearance DispAppearance {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("DispAppearance", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DispAppearance;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("DispAppearance", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DispAppearance = value;
            }
        }

        /// <summary>
        /// The string is passed as is in both directions, null included. The wrapper neither checks
        /// nor parses the format.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(34)]
        public virtual string FormatString {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("FormatString", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.FormatString;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("FormatString", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.FormatString = value;
            }
        }
        
        /// <summary>
        /// Uses the same OLE_COLOR conversion as the other color properties.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [ComAliasName("System.UInt32")]
        [DispId(35)]
        public virtual System.Drawing.Color LEDShadowColor {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("LEDShadowColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return AxHost.GetColorFromOleColor(this.ocx.LEDShadowColor);
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("LEDShadowColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LEDShadowColor = AxHost.GetOleColorFromColor(value);
            }
        }

        /// <summary>
        /// The Event suffix keeps this separate from the inherited Control.MouseMove, which uses
        /// MouseEventHandler. Subscribers here get the control's own button, shift and x, y values.
        /// </summary>
        public event _IAdvLEDEvents_MouseMoveEventHandler MouseMoveEvent {
            // Synchronized locks on this instance for each add and remove, so two threads
            // subscribing at once cannot drop a handler. Combine with a null field returns the new
            // handler itself.
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                this.MouseMoveEventDelegate = (_IAdvLEDEvents_MouseMoveEventHandler)System.Delegate.Combine(this.MouseMoveEventDelegate, value);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                // Remove takes out the last matching entry. Removing the only handler sets the
                // field back to null, and removing one that was never added leaves the list
                // unchanged.
                this.MouseMoveEventDelegate = (_IAdvLEDEvents_MouseMoveEventHandler)System.Delegate.Remove(this.MouseMoveEventDelegate, value);
            }
        }

        /// <summary>
        /// Uses plain EventHandler, so handlers get no position or button data.
        /// </summary>
        public event EventHandler DblClick {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                DblClickEvent = (EventHandler)System.Delegate.Combine(DblClickEvent, value);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                DblClickEvent = (EventHandler)System.Delegate.Remove(DblClickEvent, value);
            }
        }

        /// <summary>
        /// Named ClickEvent rather than Click, so it stays separate from the inherited
        /// Control.Click.
        /// </summary>
        public event EventHandler ClickEvent {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                ClickEventDelegate = (EventHandler)System.Delegate.Combine(ClickEventDelegate, value);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                ClickEventDelegate = (EventHandler)System.Delegate.Remove(ClickEventDelegate, value);
            }
        }

        /// <summary>
        /// Handlers get a _IAdvLEDEvents_MouseUpEvent with the button, shift and coordinates.
        /// </summary>
        public event _IAdvLEDEvents_MouseUpEventHandler MouseUpEvent {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                MouseUpEventDelegate = (_IAdvLEDEvents_MouseUpEventHandler)System.Delegate.Combine(MouseUpEventDelegate, value);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                MouseUpEventDelegate = (_IAdvLEDEvents_MouseUpEventHandler)System.Delegate.Remove(MouseUpEventDelegate, value);
            }
        }

        /// <summary>
        /// Same add and remove pattern as MouseMoveEvent, with MouseDown argument data.
        /// </summary>
        public event _IAdvLEDEvents_MouseDownEventHandler MouseDownEvent {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                MouseDownEventDelegate = (_IAdvLEDEvents_MouseDownEventHandler)System.Delegate.Combine(MouseDownEventDelegate, value);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                MouseDownEventDelegate = (_IAdvLEDEvents_MouseDownEventHandler)System.Delegate.Remove(MouseDownEventDelegate, value);
            }
        }

        /// <summary>
        /// Handlers get a _IAdvLEDEvents_IncDecButtonClickedEvent whose only field is the incButton
        /// flag.
        /// </summary>
        public event _IAdvLEDEvents_IncDecButtonClickedEventHandler IncDecButtonClicked {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                this.IncDecButtonClickedEvent = (_IAdvLEDEvents_IncDecButtonClickedEventHandler)System.Delegate.Combine(IncDecButtonClickedEvent, value);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                this.IncDecButtonClickedEvent = (_IAdvLEDEvents_IncDecButtonClickedEventHandler)System.Delegate.Remove(IncDecButtonClickedEvent, value);
            }
        }

        /// <summary>
        /// Handlers get a _IAdvLEDEvents_ErrorEvent carrying a short code and a message string.
        /// </summary>
        public event _IAdvLEDEvents_ErrorEventHandler Error {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                this.ErrorEvent = (_IAdvLEDEvents_ErrorEventHandler)System.Delegate.Combine(this.ErrorEvent, value);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                this.ErrorEvent = (_IAdvLEDEvents_ErrorEventHandler)System.Delegate.Remove(this.ErrorEvent, value);
            }
        }

        /// <summary>
        /// Handlers get a _IAdvLEDEvents_ValueChangingEvent with new, attempted and previous values
        /// and an out-of-range flag.
        /// </summary>
        public event _IAdvLEDEvents_ValueChangingEventHandler ValueChanging {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                this.ValueChangingEvent = (_IAdvLEDEvents_ValueChangingEventHandler)System.Delegate.Combine(ValueChangingEvent, value);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                this.ValueChangingEvent = (_IAdvLEDEvents_ValueChangingEventHandler)System.Delegate.Remove(ValueChangingEvent, value);
            }
        }

        /// <summary>
        /// The designer's default event, named by the DefaultEvent attribute on the class.
        /// </summary>
        public event _IAdvLEDEvents_ValueChangedEventHandler ValueChanged {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                this.ValueChangedEvent = (_IAdvLEDEvents_ValueChangedEventHandler)System.Delegate.Combine(ValueChangedEvent, value);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                this.ValueChangedEvent = (_IAdvLEDEvents_ValueChangedEventHandler)System.Delegate.Remove(ValueChangedEvent, value);
            }
        }

        /// <summary>
        /// Also reached through the delegate registered in the constructor. It throws with
        /// MethodInvoke as the kind when ocx is null.
        /// </summary>
        public virtual void AboutBox() {
            if ((ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("AboutBox", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.AboutBox();
        }

        /// <summary>
        /// Forwarded with no arguments. What gets repainted is up to the control.
        /// </summary>
        public virtual void Redraw() {
            if ((ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("Redraw", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.Redraw();
        }

        /// <summary>
        /// The path is passed unchanged. Nothing here checks it for null or existence, so any file
        /// error comes from the control's call.
        /// </summary>
        public virtual void ExportStyle(string szFilePath) {
            if ((ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("ExportStyle", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.ExportStyle(szFilePath);
        }

        /// <summary>
        /// Same pass-through as ExportStyle, in the other direction.
        /// </summary>
        public virtual void ImportStyle(string szFilePath) {
            if ((ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("ImportStyle", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.ImportStyle(szFilePath);
        }

        /// <summary>
        /// Both bounds go to the control in one call as VARIANTs. Their order and types are not
        /// checked here.
        /// </summary>
        public virtual void SetMinMax(object min, object max) {
            if ((ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("SetMinMax", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SetMinMax(min, max);
        }

        /// <summary>
        /// Order matters: the multicaster is built first, then ConnectionPointCookie registers it
        /// with ocx for _IAdvLEDEvents. If either step throws, the exception is discarded and
        /// cookie keeps its earlier value.
        /// </summary>
        protected override void CreateSink() {
            try {
                eventMulticaster = new AxAdvLEDEventMulticaster(this);
                cookie = new ConnectionPointCookie(ocx, eventMulticaster, typeof(ADVEDITLib._IAdvLEDEvents));
            }
            catch (Exception) {
            }
        }

        /// <summary>
        /// Any exception from Disconnect is discarded, including a NullReferenceException when
        /// CreateSink never assigned cookie.
        /// </summary>
        protected override void DetachSink() {
            try {
                cookie.Disconnect();
            }
            catch (Exception) {
            }
        }

        /// <summary>
        /// GetOcx returns the hosted COM object, and the cast queries it for IAdvLED. If that
        /// fails, the exception is discarded and ocx stays null, so the forwarding members throw
        /// and Enabled falls back to base.
        /// </summary>
        protected override void AttachInterfaces() {
            try {
                this.ocx = ((ADVEDITLib.IAdvLED)(this.GetOcx()));
            }
            catch (Exception) {
            }
        }

        /// <summary>
        /// Calls every subscribed MouseMoveEvent handler in order with the given sender and
        /// arguments. With no subscribers the field is null and nothing runs.
        /// </summary>
        internal void RaiseOnMouseMoveEvent(object sender, _IAdvLEDEvents_MouseMoveEvent e) {
            if ((MouseMoveEventDelegate != null)) {
                MouseMoveEventDelegate(sender, e);
            }
        }

        /// <summary>
        /// Same null-checked call for the DblClick list.
        /// </summary>
        internal void RaiseOnDblClick(object sender, EventArgs e) {
            if ((DblClickEvent != null)) {
                DblClickEvent(sender, e);
            }
        }

        /// <summary>
        /// Same pattern for ClickEventDelegate. Control.Click subscribers are not called here.
        /// </summary>
        internal void RaiseOnClickEvent(object sender, EventArgs e) {
            if ((ClickEventDelegate != null)) {
                ClickEventDelegate(sender, e);
            }
        }

        /// <summary>
        /// Passes the MouseUp argument object to each handler. All handlers share that same
        /// instance.
        /// </summary>
        internal void RaiseOnMouseUpEvent(object sender, _IAdvLEDEvents_MouseUpEvent e) {
            if ((MouseUpEventDelegate != null)) {
                MouseUpEventDelegate(sender, e);
            }
        }

        /// <summary>
        /// Same pattern for MouseDown handlers.
        /// </summary>
        internal void RaiseOnMouseDownEvent(object sender, _IAdvLEDEvents_MouseDownEvent e) {
            if ((MouseDownEventDelegate != null)) {
                MouseDownEventDelegate(sender, e);
            }
        }

        /// <summary>
        /// Passes one shared IncDecButtonClicked argument object to every handler in the list.
        /// </summary>
        internal void RaiseOnIncDecButtonClicked(object sender, _IAdvLEDEvents_IncDecButtonClickedEvent e) {
            if ((IncDecButtonClickedEvent != null)) {
                IncDecButtonClickedEvent(sender, e);
            }
        }

        /// <summary>
        /// Calls the Error handlers. The wrapper does not log or throw anything for the error
        /// itself.
        /// </summary>
        internal void RaiseOnError(object sender, _IAdvLEDEvents_ErrorEvent e) {
            if ((ErrorEvent != null)) {
                ErrorEvent(sender, e);
            }
        }

        /// <summary>
        /// All ValueChanging handlers get the same argument object, so a change one handler makes
        /// to its public fields is seen by the handlers after it.
        /// </summary>
        internal void RaiseOnValueChanging(object sender, _IAdvLEDEvents_ValueChangingEvent e) {
            if ((ValueChangingEvent != null)) {
                ValueChangingEvent(sender, e);
            }
        }

        /// <summary>
        /// Calls the ValueChanged handlers with the given sender and arguments, skipped when nobody
        /// is subscribed.
        /// </summary>
        internal void RaiseOnValueChanged(object sender, _IAdvLEDEvents_ValueChangedEvent e) {
            if ((ValueChangedEvent != null)) {
                ValueChangedEvent(sender, e);
            }
        }
    }

    /// <summary>
    /// Holds mouse-move data in public, writable fields. The constructor copies its four arguments
    /// without checking them.
    /// </summary>
    public class _IAdvLEDEvents_MouseMoveEvent {

        public short button;

        public short shift;

        public int x;

        public int y;

        public _IAdvLEDEvents_MouseMoveEvent(short button, short shift, int x, int y) {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }

    /// <summary>
    /// Same shape as the MouseMove argument class: button and shift as short, x and y as int,
    /// copied unchanged.
    /// </summary>
    public class _IAdvLEDEvents_MouseUpEvent {

        public short button;

        public short shift;

        public int x;

        public int y;

        public _IAdvLEDEvents_MouseUpEvent(short button, short shift, int x, int y) {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }

    /// <summary>
    /// Same four fields as the MouseUp class, filled from the constructor with no conversion.
    /// </summary>
    public class _IAdvLEDEvents_MouseDownEvent {

        public short button;

        public short shift;

        public int x;

        public int y;

        public _IAdvLEDEvents_MouseDownEvent(short button, short shift, int x, int y) {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }

    /// <summary>
    /// Carries a single bool, copied from the constructor argument.
    /// </summary>
    public class _IAdvLEDEvents_IncDecButtonClickedEvent {

        public bool incButton;

        public _IAdvLEDEvents_IncDecButtonClickedEvent(bool incButton) {
            this.incButton = incButton;
        }
    }

    /// <summary>
    /// The code is a short and the message a string. Both are stored as given, null message
    /// included.
    /// </summary>
    public class _IAdvLEDEvents_ErrorEvent {

        public short errorCode;

        public string errorMessage;

        public _IAdvLEDEvents_ErrorEvent(short errorCode, string errorMessage) {
            this.errorCode = errorCode;
            this.errorMessage = errorMessage;
        }
    }

    /// <summary>
    /// newValue and attemptedValue are kept as separate VARIANT-typed fields alongside
    /// previousValue and the outOfRange flag. All four are copied as given.
    /// </summary>
    public class _IAdvLEDEvents_ValueChangingEvent {

        public object newValue;

        public object attemptedValue;

        public object previousValue;

        public bool outOfRange;

        public _IAdvLEDEvents_ValueChangingEvent(object newValue, object attemptedValue, object previousValue, bool outOfRange) {
            this.newValue = newValue;
            this.attemptedValue = attemptedValue;
            this.previousValue = previousValue;
            this.outOfRange = outOfRange;
        }
    }

    /// <summary>
    /// Holds the value, the previous value and the outOfRange flag, copied unchanged from the
    /// constructor.
    /// </summary>
    public class _IAdvLEDEvents_ValueChangedEvent {

        public object value;

        public object previousValue;

        public bool outOfRange;

        public _IAdvLEDEvents_ValueChangedEvent(object value, object previousValue, bool outOfRange) {
            this.value = value;
            this.previousValue = previousValue;
            this.outOfRange = outOfRange;
        }
    }
}
