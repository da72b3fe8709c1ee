/*
 * Implements the _IAdvButtonEvents interface and forwards every callback to the owning
 * AxAdvButton. Each method wraps its arguments in an event-args object, or a plain EventArgs when
 * there are none, and calls the matching Raise method on parent, passing parent as the sender. The
 * only shared state is the parent reference set at construction.
 */
namespace AxADVBUTTONLib
{
    using System;

    public class AxAdvButtonEventMulticaster : ADVBUTTONLib._IAdvButtonEvents
    {
        /// <summary>
        /// Every callback dereferences this without a null check, so constructing with null makes
        /// each callback throw NullReferenceException.
        /// </summary>
        private AxAdvButton parent;

        public AxAdvButtonEventMulticaster(AxAdvButton parent)
        {
            this.parent = parent;
        }

        public virtual void MouseDown(short button, short shift, int x, int y)
        {
            // The button, shift, x and y values are passed through unchanged, in the order the
            // interface delivers them.
            _IAdvButtonEvents_MouseDownEvent e = new _IAdvButtonEvents_MouseDownEvent(button, shift, x, y);
            parent.RaiseOnMouseDownEvent(parent, e);
        }

        public virtual void MouseUp(short button, short shift, int x, int y)
        {
            _IAdvButtonEvents_MouseUpEvent e = new _IAdvButtonEvents_MouseUpEvent(button, shift, x, y);
            parent.RaiseOnMouseUpEvent(parent, e);
        }

        public virtual void MouseMove(short button, short shift, int x, int y)
        {
            _IAdvButtonEvents_MouseMoveEvent e = new _IAdvButtonEvents_MouseMoveEvent(button, shift, x, y);
            parent.RaiseOnMouseMoveEvent(parent, e);
        }

        /// <summary>
        /// keyAscii is forwarded as received.
        /// </summary>
        public virtual void KeyPress(short keyAscii)
        {
            _IAdvButtonEvents_KeyPressEvent e = new _IAdvButtonEvents_KeyPressEvent(keyAscii);
            parent.RaiseOnKeyPressEvent(parent, e);
        }

        public virtual void KeyUp(short keyCode, short shift)
        {
            _IAdvButtonEvents_KeyUpEvent e = new _IAdvButtonEvents_KeyUpEvent(keyCode, shift);
            parent.RaiseOnKeyUpEvent(parent, e);
        }

        public virtual void KeyDown(short keyCode, short shift)
        {
            _IAdvButtonEvents_KeyDownEvent e = new _IAdvButtonEvents_KeyDownEvent(keyCode, shift);
            parent.RaiseOnKeyDownEvent(parent, e);
        }

        public virtual void DblClick()
        {
            // DblClick and Click carry no data, so a new empty EventArgs is created for each call.
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnDblClick(parent, e);
        }

        public virtual void Click()
        {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnClickEvent(parent, e);
        }

        public virtual void Error(short errorCode, string errorMessage)
        {
            // The error code and message go into the args object unchanged and are not interpreted
            // here.
            _IAdvButtonEvents_ErrorEvent e = new _IAdvButtonEvents_ErrorEvent(errorCode, errorMessage);
            parent.RaiseOnError(parent, e);
        }

        public virtual void ObjectPositionChange(string bstrName, double fLeft, double fTop, double fRight, double fBottom)
        {
            // The name and the four edge coordinates are passed on in left, top, right, bottom
            // order.
            _IAdvButtonEvents_ObjectPositionChangeEvent e = new _IAdvButtonEvents_ObjectPositionChangeEvent(bstrName, fLeft, fTop, fRight, fBottom);
            parent.RaiseOnObjectPositionChange(parent, e);
        }

        public virtual void ValueChanged(bool value)
        {
            // The new boolean value is forwarded as is.
            _IAdvButtonEvents_ValueChangedEvent e = new _IAdvButtonEvents_ValueChangedEvent(value);
            parent.RaiseOnValueChanged(parent, e);
        }
    }
}
