/*
 * Wraps an ActiveX two-state button so Windows Forms can host it through AxHost. AttachInterfaces
 * casts the created control to IAdvButton and stores it in ocx. CreateSink then connects a
 * multicaster to the control's event interface through a ConnectionPointCookie, and DetachSink
 * disconnects it. The Value property and AboutBox call straight through ocx. The internal RaiseOn
 * methods hand a sender and an argument object to the handlers added through the matching public
 * events, and each argument class holds one event's parameters in public fields.
 */
namespace AxADVBUTTONLib
{
    using System;
    using System.ComponentModel;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;

    /// <summary>
    /// Windows Forms host for the two-state button control; the id here must match the one passed
    /// to the base constructor.
    /// </summary>
    [AxHost.ClsidAttribute("{cdfd77e7-8a7c-4b3f-9572-ff48a12a53d6}"), DefaultEvent("ValueChanged"), DesignTimeVisible(true)]
    public class AxAdvButton : AxHost
    {
        /// <summary>
        /// Null until AttachInterfaces succeeds; every member below checks it and throws
        /// InvalidActiveXStateException rather than calling through a null reference.
        /// </summary>
        private ADVBUTTONLib.IAdvButton ocx;
        /// <summary>
        /// Built in CreateSink around this wrapper and registered as the listener for the control's
        /// event interface.
        /// </summary>
        private AxAdvButtonEventMulticaster eventMulticaster;
        /// <summary>
        /// Connection handle from CreateSink, which DetachSink uses to disconnect; it stays null if
        /// CreateSink failed before assigning it.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;
        /// <summary>
        /// Handler lists, one per public event below. Each is null while no handler is attached,
        /// because Delegate.Remove returns null once the last handler is removed.
        /// </summary>
        private _IAdvButtonEvents_MouseDownEventHandler mouseDownEvent;
        private _IAdvButtonEvents_MouseUpEventHandler mouseUpEvent;
        private _IAdvButtonEvents_MouseMoveEventHandler mouseMoveEvent;
        private _IAdvButtonEvents_KeyPressEventHandler keyPressEvent;
        private _IAdvButtonEvents_KeyUpEventHandler keyUpEvent;
        private _IAdvButtonEvents_KeyDownEventHandler keyDownEvent;
        private EventHandler dblClickEvent;
        private EventHandler clickEvent;
        private _IAdvButtonEvents_ErrorEventHandler errorEvent;
        private _IAdvButtonEvents_ObjectPositionChangeEventHandler objectPositionChangeEvent;
        private _IAdvButtonEvents_ValueChangedEventHandler valueChangedEvent;

        /// <summary>
        /// AxHost creates the control from the CLSID given here. SetAboutBoxDelegate registers
        /// AboutBox so the designer can offer an About command for the control.
        /// </summary>
        public AxAdvButton() :
                base("cdfd77e7-8a7c-4b3f-9572-ff48a12a53d6")
        {
            base.SetAboutBoxDelegate(new AboutBoxDelegate(this.AboutBox));
        }

        /// <summary>
        /// The button's state; setting it to a different value makes the control raise ValueChanged.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool Value
        {
            get
            {
                // Throws when AttachInterfaces has not run or its cast failed; in both cases ocx
                // is still null.
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Value", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Value;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Value", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The new state goes straight to the control and the wrapper keeps no copy, so the
                // getter reads it back from ocx each time.
                this.ocx.Value = value;
            }
        }

        /// <summary>
        /// Add and remove are Synchronized, so each locks on this wrapper and two threads
        /// subscribing at once cannot lose each other's handler. Delegate.Combine with a null list
        /// returns just the new handler.
        /// </summary>
        public event _IAdvButtonEvents_MouseDownEventHandler MouseDownEvent
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.mouseDownEvent = (_IAdvButtonEvents_MouseDownEventHandler)Delegate.Combine(this.mouseDownEvent, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.mouseDownEvent = (_IAdvButtonEvents_MouseDownEventHandler)Delegate.Remove(this.mouseDownEvent, value); }
        }

        public event _IAdvButtonEvents_MouseUpEventHandler MouseUpEvent
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.mouseUpEvent = (_IAdvButtonEvents_MouseUpEventHandler)Delegate.Combine(this.mouseUpEvent, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.mouseUpEvent = (_IAdvButtonEvents_MouseUpEventHandler)Delegate.Remove(this.mouseUpEvent, value); }
        }

        public event _IAdvButtonEvents_MouseMoveEventHandler MouseMoveEvent
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.mouseMoveEvent = (_IAdvButtonEvents_MouseMoveEventHandler)Delegate.Combine(this.mouseMoveEvent, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.mouseMoveEvent = (_IAdvButtonEvents_MouseMoveEventHandler)Delegate.Remove(this.mouseMoveEvent, value); }
        }

        public event _IAdvButtonEvents_KeyPressEventHandler KeyPressEvent
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.keyPressEvent = (_IAdvButtonEvents_KeyPressEventHandler)Delegate.Combine(this.keyPressEvent, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.keyPressEvent = (_IAdvButtonEvents_KeyPressEventHandler)Delegate.Remove(this.keyPressEvent, value); }
        }

        public event _IAdvButtonEvents_KeyUpEventHandler KeyUpEvent
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.keyUpEvent = (_IAdvButtonEvents_KeyUpEventHandler)Delegate.Combine(this.keyUpEvent, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.keyUpEvent = (_IAdvButtonEvents_KeyUpEventHandler)Delegate.Remove(this.keyUpEvent, value); }
        }

        public event _IAdvButtonEvents_KeyDownEventHandler KeyDownEvent
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.keyDownEvent = (_IAdvButtonEvents_KeyDownEventHandler)Delegate.Combine(this.keyDownEvent, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.keyDownEvent = (_IAdvButtonEvents_KeyDownEventHandler)Delegate.Remove(this.keyDownEvent, value); }
        }

        /// <summary>
        /// DblClick and ClickEvent come from the control; they are not Control.DoubleClick and Click.
        /// </summary>
        public event EventHandler DblClick
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.dblClickEvent = (EventHandler)Delegate.Combine(this.dblClickEvent, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.dblClickEvent = (EventHandler)Delegate.Remove(this.dblClickEvent, value); }
        }

        public event EventHandler ClickEvent
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.clickEvent = (EventHandler)Delegate.Combine(this.clickEvent, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.clickEvent = (EventHandler)Delegate.Remove(this.clickEvent, value); }
        }

        public event _IAdvButtonEvents_ErrorEventHandler Error
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.errorEvent = (_IAdvButtonEvents_ErrorEventHandler)Delegate.Combine(this.errorEvent, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.errorEvent = (_IAdvButtonEvents_ErrorEventHandler)Delegate.Remove(this.errorEvent, value); }
        }

        public event _IAdvButtonEvents_ObjectPositionChangeEventHandler ObjectPositionChange
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.objectPositionChangeEvent = (_IAdvButtonEvents_ObjectPositionChangeEventHandler)Delegate.Combine(this.objectPositionChangeEvent, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.objectPositionChangeEvent = (_IAdvButtonEvents_ObjectPositionChangeEventHandler)Delegate.Remove(this.objectPositionChangeEvent, value); }
        }

        /// <summary>
        /// This is the class's DefaultEvent, so double-clicking the control in the designer
        /// generates a handler for this event.
        /// </summary>
        public event _IAdvButtonEvents_ValueChangedEventHandler ValueChanged
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add { this.valueChangedEvent = (_IAdvButtonEvents_ValueChangedEventHandler)Delegate.Combine(this.valueChangedEvent, value); }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove { this.valueChangedEvent = (_IAdvButtonEvents_ValueChangedEventHandler)Delegate.Remove(this.valueChangedEvent, value); }
        }

        /// <summary>
        /// Asks the control to show its own About dialog; this is the method the constructor
        /// registers with the designer.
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
        /// Creates the event multicaster and connects it to the control's event interface. Any
        /// failure is swallowed, so if the connection fails the control works but raises no events.
        /// </summary>
        protected override void CreateSink()
        {
            // Reads ocx, so it depends on AttachInterfaces having set it first. If ocx is null or
            // has no connection point for the event interface, the cookie constructor throws, the
            // catch leaves no connection, and no events arrive.
            try
            {
                this.eventMulticaster = new AxAdvButtonEventMulticaster(this);
                // Registers the multicaster with the control for _IAdvButtonEvents; DetachSink
                // later disconnects the returned cookie.
                this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(ADVBUTTONLib._IAdvButtonEvents));
            }
            catch (System.Exception)
            {
            }
        }

        protected override void DetachSink()
        {
            try
            {
                // If CreateSink failed, cookie is still null and this call throws. The catch
                // swallows that, so teardown carries on.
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
                // GetOcx returns the underlying COM object. If that object does not implement
                // IAdvButton, the cast throws and the catch leaves ocx null, so Value and AboutBox
                // later report InvalidActiveXStateException.
                this.ocx = ((ADVBUTTONLib.IAdvButton)(this.GetOcx()));
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Each RaiseOn method reads its handler field once through ?., so a handler removed on
        /// another thread between the check and the call cannot produce a null call. With no
        /// handlers attached, the method does nothing.
        /// </summary>
        internal void RaiseOnMouseDownEvent(object sender, _IAdvButtonEvents_MouseDownEvent e)
        {
            this.mouseDownEvent?.Invoke(sender, e);
        }

        internal void RaiseOnMouseUpEvent(object sender, _IAdvButtonEvents_MouseUpEvent e)
        {
            this.mouseUpEvent?.Invoke(sender, e);
        }

        internal void RaiseOnMouseMoveEvent(object sender, _IAdvButtonEvents_MouseMoveEvent e)
        {
            this.mouseMoveEvent?.Invoke(sender, e);
        }

        internal void RaiseOnKeyPressEvent(object sender, _IAdvButtonEvents_KeyPressEvent e)
        {
            this.keyPressEvent?.Invoke(sender, e);
        }

        internal void RaiseOnKeyUpEvent(object sender, _IAdvButtonEvents_KeyUpEvent e)
        {
            this.keyUpEvent?.Invoke(sender, e);
        }

        internal void RaiseOnKeyDownEvent(object sender, _IAdvButtonEvents_KeyDownEvent e)
        {
            this.keyDownEvent?.Invoke(sender, e);
        }

        /// <summary>
        /// DblClick and ClickEvent pass plain EventArgs; the other events pass the argument classes
        /// below.
        /// </summary>
        internal void RaiseOnDblClick(object sender, EventArgs e)
        {
            this.dblClickEvent?.Invoke(sender, e);
        }

        internal void RaiseOnClickEvent(object sender, EventArgs e)
        {
            this.clickEvent?.Invoke(sender, e);
        }

        internal void RaiseOnError(object sender, _IAdvButtonEvents_ErrorEvent e)
        {
            this.errorEvent?.Invoke(sender, e);
        }

        internal void RaiseOnObjectPositionChange(object sender, _IAdvButtonEvents_ObjectPositionChangeEvent e)
        {
            this.objectPositionChangeEvent?.Invoke(sender, e);
        }

        /// <summary>
        /// Every handler in the list receives this same argument object, so a change one handler
        /// makes to e.value is visible to the handlers after it.
        /// </summary>
        internal void RaiseOnValueChanged(object sender, _IAdvButtonEvents_ValueChangedEvent e)
        {
            this.valueChangedEvent?.Invoke(sender, e);
        }
    }

    /// <summary>
    /// One delegate per event that has typed arguments; each takes the sender and the matching
    /// argument class below.
    /// </summary>
    public delegate void _IAdvButtonEvents_MouseDownEventHandler(object sender, _IAdvButtonEvents_MouseDownEvent e);
    public delegate void _IAdvButtonEvents_MouseUpEventHandler(object sender, _IAdvButtonEvents_MouseUpEvent e);
    public delegate void _IAdvButtonEvents_MouseMoveEventHandler(object sender, _IAdvButtonEvents_MouseMoveEvent e);
    public delegate void _IAdvButtonEvents_KeyPressEventHandler(object sender, _IAdvButtonEvents_KeyPressEvent e);
    public delegate void _IAdvButtonEvents_KeyUpEventHandler(object sender, _IAdvButtonEvents_KeyUpEvent e);
    public delegate void _IAdvButtonEvents_KeyDownEventHandler(object sender, _IAdvButtonEvents_KeyDownEvent e);
    public delegate void _IAdvButtonEvents_ErrorEventHandler(object sender, _IAdvButtonEvents_ErrorEvent e);
    public delegate void _IAdvButtonEvents_ObjectPositionChangeEventHandler(object sender, _IAdvButtonEvents_ObjectPositionChangeEvent e);
    public delegate void _IAdvButtonEvents_ValueChangedEventHandler(object sender, _IAdvButtonEvents_ValueChangedEvent e);

    /// <summary>
    /// Mouse arguments as the control gives them: button and shift codes, x and y in pixels. The
    /// mouse-up and mouse-move classes have the same layout.
    /// </summary>
    public class _IAdvButtonEvents_MouseDownEvent
    {
        /// <summary>
        /// Public fields, not properties; the constructor copies each parameter unchanged, with no
        /// conversion of the button, shift or coordinate values.
        /// </summary>
        public short button;
        public short shift;
        public int x;
        public int y;

        public _IAdvButtonEvents_MouseDownEvent(short button, short shift, int x, int y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }

    public class _IAdvButtonEvents_MouseUpEvent
    {
        public short button;
        public short shift;
        public int x;
        public int y;

        public _IAdvButtonEvents_MouseUpEvent(short button, short shift, int x, int y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }

    public class _IAdvButtonEvents_MouseMoveEvent
    {
        public short button;
        public short shift;
        public int x;
        public int y;

        public _IAdvButtonEvents_MouseMoveEvent(short button, short shift, int x, int y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }

    public class _IAdvButtonEvents_KeyPressEvent
    {
        public short keyAscii;

        public _IAdvButtonEvents_KeyPressEvent(short keyAscii)
        {
            this.keyAscii = keyAscii;
        }
    }

    public class _IAdvButtonEvents_KeyUpEvent
    {
        /// <summary>
        /// Key code and shift mask exactly as the control reports them; nothing here converts them
        /// to the Keys enumeration.
        /// </summary>
        public short keyCode;
        public short shift;

        public _IAdvButtonEvents_KeyUpEvent(short keyCode, short shift)
        {
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }

    public class _IAdvButtonEvents_KeyDownEvent
    {
        public short keyCode;
        public short shift;

        public _IAdvButtonEvents_KeyDownEvent(short keyCode, short shift)
        {
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }

    public class _IAdvButtonEvents_ErrorEvent
    {
        /// <summary>
        /// Error number and text from the control, passed on unchanged.
        /// </summary>
        public short errorCode;
        public string errorMessage;

        public _IAdvButtonEvents_ErrorEvent(short errorCode, string errorMessage)
        {
            this.errorCode = errorCode;
            this.errorMessage = errorMessage;
        }
    }

    public class _IAdvButtonEvents_ObjectPositionChangeEvent
    {
        /// <summary>
        /// A name and four edge coordinates stored as doubles without conversion; nothing here
        /// checks that left is below right or that top is below bottom.
        /// </summary>
        public string bstrName;
        public double fLeft;
        public double fTop;
        public double fRight;
        public double fBottom;

        public _IAdvButtonEvents_ObjectPositionChangeEvent(string bstrName, double fLeft, double fTop, double fRight, double fBottom)
        {
            this.bstrName = bstrName;
            this.fLeft = fLeft;
            this.fTop = fTop;
            this.fRight = fRight;
            this.fBottom = fBottom;
        }
    }

    /// <summary>
    /// The button's new state.
    /// </summary>
    public class _IAdvButtonEvents_ValueChangedEvent
    {
        public bool value;

        public _IAdvButtonEvents_ValueChangedEvent(bool value)
        {
            this.value = value;
        }
    }
}
