namespace AxADVEDITLib {
    using System;

    /// <summary>
    /// Sink for the LED's event interface. Each callback wraps its arguments and raises the
    /// matching event on the wrapper it was built with, the wrapper as sender.
    /// </summary>
    public class AxAdvLEDEventMulticaster : ADVEDITLib._IAdvLEDEvents {

        private AxAdvLED parent;

        public AxAdvLEDEventMulticaster(AxAdvLED parent) {
            this.parent = parent;
        }

        /// <summary>
        /// The values are passed by reference: what a handler puts into the event's fields goes
        /// back to the control.
        /// </summary>
        public virtual void ValueChanged(ref object value, ref object previousValue, bool outOfRange) {
            _IAdvLEDEvents_ValueChangedEvent e = new _IAdvLEDEvents_ValueChangedEvent(value, previousValue, outOfRange);
            parent.RaiseOnValueChanged(parent, e);
            value = e.value;
            previousValue = e.previousValue;
        }

        public virtual void ValueChanging(ref object newValue, ref object attemptedValue, ref object previousValue, bool outOfRange) {
            _IAdvLEDEvents_ValueChangingEvent e = new _IAdvLEDEvents_ValueChangingEvent(newValue, attemptedValue, previousValue, outOfRange);
            parent.RaiseOnValueChanging(parent, e);
            newValue = e.newValue;
            attemptedValue = e.attemptedValue;
            previousValue = e.previousValue;
        }

        public virtual void Error(short errorCode, string errorMessage) {
            parent.RaiseOnError(parent, new _IAdvLEDEvents_ErrorEvent(errorCode, errorMessage));
        }

        public virtual void IncDecButtonClicked(bool incButton) {
            parent.RaiseOnIncDecButtonClicked(parent, new _IAdvLEDEvents_IncDecButtonClickedEvent(incButton));
        }

        public virtual void MouseDown(short button, short shift, int x, int y) {
            parent.RaiseOnMouseDownEvent(parent, new _IAdvLEDEvents_MouseDownEvent(button, shift, x, y));
        }

        public virtual void MouseUp(short button, short shift, int x, int y) {
            parent.RaiseOnMouseUpEvent(parent, new _IAdvLEDEvents_MouseUpEvent(button, shift, x, y));
        }

        public virtual void MouseMove(short button, short shift, int x, int y) {
            parent.RaiseOnMouseMoveEvent(parent, new _IAdvLEDEvents_MouseMoveEvent(button, shift, x, y));
        }

        public virtual void Click() {
            parent.RaiseOnClickEvent(parent, new EventArgs());
        }

        public virtual void DblClick() {
            parent.RaiseOnDblClick(parent, new EventArgs());
        }
    }
}
