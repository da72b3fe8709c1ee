/*
 * Wraps an ActiveX numeric edit control so Windows Forms can host it through AxHost.
 * AttachInterfaces stores the control as IAdvNumEdit in ocx, CreateSink connects an
 * AxAdvNumEditEventMulticaster to the control's event interface, and DetachSink disconnects it. Of
 * the control's callbacks, only ValueChanged reaches the wrapper. The multicaster builds an
 * argument object, raises the wrapper's ValueChanged with the wrapper as sender, and then writes
 * the possibly edited value and previousValue back into the control's by-reference parameters. The
 * other argument classes mirror the remaining callbacks' parameters, but the sink shown here never
 * builds them.
 */
namespace AxADVEDITLib {
    using System;
    using System.ComponentModel;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;

    /// <summary>
    /// Hosts the ActiveX numeric edit through AxHost: the value the user types in, and the event
    /// raised when it changes.
    /// </summary>
    [DefaultEvent("ValueChanged")]
    [DesignTimeVisible(true)]
    [ClsidAttribute("{2db6a1f7-80c9-4858-b49d-40d1b8cd7732}")]
    public class AxAdvNumEdit : AxHost {
        /// <summary>
        /// Null until AttachInterfaces succeeds; Value and AboutBox throw
        /// InvalidActiveXStateException while it is null.
        /// </summary>
        private ADVEDITLib.IAdvNumEdit ocx;
        private AxAdvNumEditEventMulticaster eventMulticaster;
        private ConnectionPointCookie cookie;
        /// <summary>
        /// Handler list behind the ValueChanged event; it is null when no handler is attached.
        /// </summary>
        private _IAdvNumEditEvents_ValueChangedEventHandler ValueChangedEvent;

        public AxAdvNumEdit() :
                base("2db6a1f7-80c9-4858-b49d-40d1b8cd7732") {
            // Registers AboutBox so the designer can offer it as the control's About command.
            SetAboutBoxDelegate(new AboutBoxDelegate(this.AboutBox));
        }

        /// <summary>
        /// The number shown, as a VARIANT; callers convert it to the type they need.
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
                // The wrapper does no range or type check here; the object goes straight to the
                // control.
                this.ocx.Value = value;
            }
        }

        /// <summary>
        /// Synchronized add and remove lock on this wrapper, so concurrent subscribers cannot
        /// overwrite each other's Combine or Remove result.
        /// </summary>
        public event _IAdvNumEditEvents_ValueChangedEventHandler ValueChanged {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                this.ValueChangedEvent = (_IAdvNumEditEvents_ValueChangedEventHandler)System.Delegate.Combine(ValueChangedEvent, value);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                this.ValueChangedEvent = (_IAdvNumEditEvents_ValueChangedEventHandler)System.Delegate.Remove(ValueChangedEvent, value);
            }
        }

        public virtual void AboutBox() {
            if ((ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("AboutBox", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.AboutBox();
        }

        /// <summary>
        /// Any failure here is swallowed, as for the LED: the control then works but raises no events.
        /// </summary>
        protected override void CreateSink() {
            try {
                eventMulticaster = new AxAdvNumEditEventMulticaster(this);
                // Needs ocx from AttachInterfaces. If ocx is null or the control has no connection
                // point for this interface, the cookie constructor throws and cookie stays null.
                cookie = new ConnectionPointCookie(ocx, eventMulticaster, typeof(ADVEDITLib._IAdvNumEditEvents));
            }
            catch (Exception) {
            }
        }

        protected override void DetachSink() {
            try {
                // If a failed CreateSink left cookie null, this call throws, and the catch lets
                // teardown go on.
                cookie.Disconnect();
            }
            catch (Exception) {
            }
        }

        protected override void AttachInterfaces() {
            try {
                // A failed cast is swallowed and leaves ocx null.
                this.ocx = ((ADVEDITLib.IAdvNumEdit)(this.GetOcx()));
            }
            catch (Exception) {
            }
        }

        /// <summary>
        /// Invokes each handler in order with the same argument object, so a later handler sees any
        /// field an earlier one changed.
        /// </summary>
        internal void RaiseOnValueChanged(object sender, _IAdvNumEditEvents_ValueChangedEvent e) {
            if ((ValueChangedEvent != null)) {
                ValueChangedEvent(sender, e);
            }
        }
    }

    /// <summary>
    /// Sink for the numeric edit's event interface. The wrapper offers only ValueChanged, so the
    /// control's other events have no handler to reach.
    /// </summary>
    public class AxAdvNumEditEventMulticaster : ADVEDITLib._IAdvNumEditEvents {

        private AxAdvNumEdit parent;

        public AxAdvNumEditEventMulticaster(AxAdvNumEdit parent) {
            this.parent = parent;
        }

        /// <summary>
        /// Example: the control reports value 5 and previousValue 3, and a handler sets e.value to
        /// 4. After the call, 4 is written into the control's value parameter and previousValue
        /// stays 3.
        /// </summary>
        public virtual void ValueChanged(ref object value, ref object previousValue, bool outOfRange) {
            _IAdvNumEditEvents_ValueChangedEvent e = new _IAdvNumEditEvents_ValueChangedEvent(value, previousValue, outOfRange);
            parent.RaiseOnValueChanged(parent, e);
            // These copies run after all handlers have returned; without them, any edit a handler
            // made would never reach the control.
            value = e.value;
            previousValue = e.previousValue;
        }

        /// <summary>
        /// The empty bodies satisfy the interface, so these callbacks are accepted and dropped
        /// without raising anything on the wrapper.
        /// </summary>
        public virtual void ValueChanging(ref object newValue, ref object attemptedValue, ref object previousValue, bool outOfRange) { }
        public virtual void Error(short errorCode, string errorMessage) { }
        public virtual void IncDecButtonClicked(bool incButton) { }
        public virtual void KeyPress(short keyAscii) { }
        public virtual void KeyDown(short keyCode, short shift) { }
        public virtual void KeyUp(short keyCode, short shift) { }
        public virtual void MouseDown(short button, short shift, int x, int y) { }
        public virtual void MouseUp(short button, short shift, int x, int y) { }
        public virtual void Click() { }
        public virtual void DblClick() { }
        public virtual void MouseMove(short button, short shift, int x, int y) { }
    }

    /// <summary>
    /// The numeric edit's event arguments, laid out as the LED's; the key events carry the key
    /// code (or character) and the shift mask.
    /// </summary>
    public class _IAdvNumEditEvents_ValueChangedEvent {
        /// <summary>
        /// Public so handlers can replace them. The multicaster reads value and previousValue back
        /// afterwards but does not copy outOfRange back.
        /// </summary>
        public object value;
        public object previousValue;
        public bool outOfRange;

        public _IAdvNumEditEvents_ValueChangedEvent(object value, object previousValue, bool outOfRange) {
            this.value = value;
            this.previousValue = previousValue;
            this.outOfRange = outOfRange;
        }
    }

    public class _IAdvNumEditEvents_ValueChangingEvent {
        public object newValue;
        public object attemptedValue;
        public object previousValue;
        public bool outOfRange;

        public _IAdvNumEditEvents_ValueChangingEvent(object newValue, object attemptedValue, object previousValue, bool outOfRange) {
            this.newValue = newValue;
            this.attemptedValue = attemptedValue;
            this.previousValue = previousValue;
            this.outOfRange = outOfRange;
        }
    }

    public class _IAdvNumEditEvents_IncDecButtonClickedEvent {
        public bool incButton;

        public _IAdvNumEditEvents_IncDecButtonClickedEvent(bool incButton) {
            this.incButton = incButton;
        }
    }

    public class _IAdvNumEditEvents_ErrorEvent {
        public short errorCode;
        public string errorMessage;

        public _IAdvNumEditEvents_ErrorEvent(short errorCode, string errorMessage) {
            this.errorCode = errorCode;
            this.errorMessage = errorMessage;
        }
    }

    public class _IAdvNumEditEvents_KeyPressEvent {
        public short keyAscii;

        public _IAdvNumEditEvents_KeyPressEvent(short keyAscii) {
            this.keyAscii = keyAscii;
        }
    }

    public class _IAdvNumEditEvents_KeyDownEvent {
        public short keyCode;
        public short shift;

        public _IAdvNumEditEvents_KeyDownEvent(short keyCode, short shift) {
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }

    public class _IAdvNumEditEvents_KeyUpEvent {
        public short keyCode;
        public short shift;

        public _IAdvNumEditEvents_KeyUpEvent(short keyCode, short shift) {
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }

    public class _IAdvNumEditEvents_MouseDownEvent {
        public short button;
        public short shift;
        public int x;
        public int y;

        public _IAdvNumEditEvents_MouseDownEvent(short button, short shift, int x, int y) {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }

    public class _IAdvNumEditEvents_MouseUpEvent {
        public short button;
        public short shift;
        public int x;
        public int y;

        public _IAdvNumEditEvents_MouseUpEvent(short button, short shift, int x, int y) {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }

    public class _IAdvNumEditEvents_MouseMoveEvent {
        public short button;
        public short shift;
        public int x;
        public int y;

        public _IAdvNumEditEvents_MouseMoveEvent(short button, short shift, int x, int y) {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
}
