/*
 * Wraps an intensity-graph ActiveX control as a Windows Forms control. AxHost creates the control
 * from the class id given to the base constructor, and AttachInterfaces casts it to IAdvIntensity.
 * The properties and methods then check that interface and forward to it. Events flow the other
 * way: CreateSink connects an AxAdvIntensityEventMulticaster, built with a reference to this
 * wrapper, to the control's _IAdvIntensityGraphEvents connection point. The internal RaiseOn
 * methods pass notifications on to the public events, and DetachSink disconnects the cookie. The
 * argument classes and delegates after the wrapper give those events their typed signatures.
 */
namespace AxAdvGraphLib
{
    using System;
    using System.ComponentModel;
    using System.Windows.Forms;

    /// <summary>
    /// Windows Forms host for the intensity graph (a colour map of x, y, z points). The control's
    /// class id is in none of the project's files; this one is the id its stand-in carries.
    /// </summary>
    [AxHost.ClsidAttribute("{35ab227d-5a64-4a97-9f8d-5391e2d4acab}"), DefaultEvent("MapMouseDown"), DesignTimeVisible(true)]
    public class AxAdvIntensity : AxHost
    {
        /// <summary>
        /// Null until AttachInterfaces succeeds; every member below checks it and throws
        /// InvalidActiveXStateException rather than calling through a null reference.
        /// </summary>
        private AdvGraphLib.IAdvIntensity ocx;
        /// <summary>
        /// Created in CreateSink with a reference back to this wrapper, then registered through the
        /// cookie below as the object that receives the control's event calls.
        /// </summary>
        private AxAdvIntensityEventMulticaster eventMulticaster;
        /// <summary>
        /// Holds the connection made in CreateSink until DetachSink disconnects it. It stays null
        /// if building the connection threw, because CreateSink swallows that exception.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;

        /// <summary>
        /// The string passed to the base is the same class id as the ClsidAttribute above, and
        /// AxHost uses it to create the control; keep the two in step if either changes.
        /// </summary>
        public AxAdvIntensity() :
                base("35ab227d-5a64-4a97-9f8d-5391e2d4acab")
        {
            // Gives the designer's About command a target. Because AboutBox checks ocx first,
            // choosing About before the control is attached throws InvalidActiveXStateException.
            base.SetAboutBoxDelegate(new AboutBoxDelegate(this.AboutBox));
        }

        /// <summary>
        /// Hidden keeps the designer from writing this property into generated initialisation code.
        /// The value exists only once the control is attached, so reading it earlier would throw.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual AdvGraphLib.IAdvGradientMap Map
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Map", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Map;
            }
        }

        /// <summary>
        /// Hidden for the same reason as Map: the axes object comes from the live control and
        /// cannot be read at design time before attachment.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual AdvGraphLib.IAdvAxes Axes
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Axes", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Axes;
            }
        }

        /// <summary>
        /// The Event suffix keeps these names apart from MouseUp, MouseMove, MouseDown, KeyUp,
        /// KeyPress, KeyDown and Click, which AxHost inherits from Control; reusing those names
        /// would hide the inherited events.
        /// </summary>
        public event _IAdvIntensityGraphEvents_MouseUpEventHandler MouseUpEvent;
        public event _IAdvIntensityGraphEvents_MouseMoveEventHandler MouseMoveEvent;
        public event _IAdvIntensityGraphEvents_MouseDownEventHandler MouseDownEvent;
        public event _IAdvIntensityGraphEvents_KeyUpEventHandler KeyUpEvent;
        public event _IAdvIntensityGraphEvents_KeyPressEventHandler KeyPressEvent;
        public event _IAdvIntensityGraphEvents_KeyDownEventHandler KeyDownEvent;
        /// <summary>
        /// DblClick and ClickEvent use plain EventArgs, since their RaiseOn methods receive no
        /// event data from the control.
        /// </summary>
        public event System.EventHandler DblClick;
        public event System.EventHandler ClickEvent;
        public event _IAdvIntensityGraphEvents_ErrorEventHandler Error;
        /// <summary>
        /// The Map mouse events report a position as x, y and z values, while the MapArea events
        /// below carry only x and y.
        /// </summary>
        public event _IAdvIntensityGraphEvents_MapMouseMoveEventHandler MapMouseMove;
        public event _IAdvIntensityGraphEvents_MapMouseUpEventHandler MapMouseUp;
        public event _IAdvIntensityGraphEvents_MapMouseDownEventHandler MapMouseDown;
        public event _IAdvIntensityGraphEvents_MapAreaMouseMoveEventHandler MapAreaMouseMove;
        public event _IAdvIntensityGraphEvents_MapAreaMouseUpEventHandler MapAreaMouseUp;
        public event _IAdvIntensityGraphEvents_MapAreaMouseDownEventHandler MapAreaMouseDown;

        /// <summary>
        /// Maps the points of a two-dimensional array, one (x, y, z) point per row unless
        /// pointPerRow says otherwise.
        /// </summary>
        public virtual void MapXYZ(ref object xyzData)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("MapXYZ", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Missing.Value is marshalled to COM as an omitted optional argument, so the control
            // applies its own default for pointPerRow. It sits in a local because the parameter
            // must be passed by reference.
            object pointPerRow = System.Reflection.Missing.Value;
            this.ocx.MapXYZ(ref xyzData, ref pointPerRow);
        }

        /// <summary>
        /// Unlike the one-argument overload, the caller chooses pointPerRow here. Both arguments go
        /// to the control by reference exactly as given.
        /// </summary>
        public virtual void MapXYZ(ref object xyzData, ref object pointPerRow)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("MapXYZ", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.MapXYZ(ref xyzData, ref pointPerRow);
        }

        /// <summary>
        /// Takes the three coordinates as separate arrays, not the single combined array that
        /// MapXYZ takes. All three are forwarded by reference as given.
        /// </summary>
        public virtual void MapXvsYvsZ(ref object xData, ref object yData, ref object zData)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("MapXvsYvsZ", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.MapXvsYvsZ(ref xData, ref yData, ref zData);
        }

        public virtual void ClearData()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ClearData", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The wrapper keeps no copy of mapped data, so clearing is done entirely by the
            // control.
            this.ocx.ClearData();
        }

        /// <summary>
        /// Redraws the control; renamed from the interop's Refresh as on the graph.
        /// </summary>
        public virtual void CtlRefresh()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("CtlRefresh", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Refresh();
        }

        public virtual void AboutBox()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("AboutBox", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AboutBox();
        }

        /// <summary>
        /// AxHost calls this to connect events. The multicaster must exist first, because the
        /// cookie constructor registers it with the control's _IAdvIntensityGraphEvents connection
        /// point. If either step throws, the exception is swallowed, no sink is connected and
        /// cookie stays null.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                this.eventMulticaster = new AxAdvIntensityEventMulticaster(this);
                this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(AdvGraphLib._IAdvIntensityGraphEvents));
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Undoes the connection made by CreateSink. Any exception is caught, including one raised
        /// when cookie was never assigned, so this method returns normally in every case.
        /// </summary>
        protected override void DetachSink()
        {
            try
            {
                this.cookie.Disconnect();
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// AxHost calls this once the control object exists. GetOcx returns that object, and the
        /// cast selects its IAdvIntensity interface. A failed cast is swallowed, leaving ocx null.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                this.ocx = ((AdvGraphLib.IAdvIntensity)(this.GetOcx()));
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// The null test skips the call when nobody has subscribed, because invoking a null
        /// delegate throws NullReferenceException. The sender is passed through as received, not
        /// replaced with this wrapper.
        /// </summary>
        internal void RaiseOnMouseUpEvent(object sender, _IAdvIntensityGraphEvents_MouseUpEvent e)
        {
            if ((this.MouseUpEvent != null))
            {
                this.MouseUpEvent(sender, e);
            }
        }

        internal void RaiseOnMouseMoveEvent(object sender, _IAdvIntensityGraphEvents_MouseMoveEvent e)
        {
            if ((this.MouseMoveEvent != null))
            {
                this.MouseMoveEvent(sender, e);
            }
        }

        internal void RaiseOnMouseDownEvent(object sender, _IAdvIntensityGraphEvents_MouseDownEvent e)
        {
            if ((this.MouseDownEvent != null))
            {
                this.MouseDownEvent(sender, e);
            }
        }

        internal void RaiseOnKeyUpEvent(object sender, _IAdvIntensityGraphEvents_KeyUpEvent e)
        {
            if ((this.KeyUpEvent != null))
            {
                this.KeyUpEvent(sender, e);
            }
        }

        internal void RaiseOnKeyPressEvent(object sender, _IAdvIntensityGraphEvents_KeyPressEvent e)
        {
            if ((this.KeyPressEvent != null))
            {
                this.KeyPressEvent(sender, e);
            }
        }

        internal void RaiseOnKeyDownEvent(object sender, _IAdvIntensityGraphEvents_KeyDownEvent e)
        {
            if ((this.KeyDownEvent != null))
            {
                this.KeyDownEvent(sender, e);
            }
        }

        /// <summary>
        /// Same pattern as the mouse and key methods, with plain EventArgs; nothing is raised when
        /// DblClick has no subscribers.
        /// </summary>
        internal void RaiseOnDblClick(object sender, System.EventArgs e)
        {
            if ((this.DblClick != null))
            {
                this.DblClick(sender, e);
            }
        }

        internal void RaiseOnClickEvent(object sender, System.EventArgs e)
        {
            if ((this.ClickEvent != null))
            {
                this.ClickEvent(sender, e);
            }
        }

        /// <summary>
        /// Passes the control's error code and message to subscribers. With no Error handler
        /// attached, the notification is dropped here without any other reporting.
        /// </summary>
        internal void RaiseOnError(object sender, _IAdvIntensityGraphEvents_ErrorEvent e)
        {
            if ((this.Error != null))
            {
                this.Error(sender, e);
            }
        }

        /// <summary>
        /// xPos, yPos and zPos reach handlers typed as object, so each handler must cast them to
        /// whatever type the control supplies.
        /// </summary>
        internal void RaiseOnMapMouseMove(object sender, _IAdvIntensityGraphEvents_MapMouseMoveEvent e)
        {
            if ((this.MapMouseMove != null))
            {
                this.MapMouseMove(sender, e);
            }
        }

        internal void RaiseOnMapMouseUp(object sender, _IAdvIntensityGraphEvents_MapMouseUpEvent e)
        {
            if ((this.MapMouseUp != null))
            {
                this.MapMouseUp(sender, e);
            }
        }

        internal void RaiseOnMapMouseDown(object sender, _IAdvIntensityGraphEvents_MapMouseDownEvent e)
        {
            if ((this.MapMouseDown != null))
            {
                this.MapMouseDown(sender, e);
            }
        }

        /// <summary>
        /// The MapArea methods follow the same null-check pattern, with arguments that carry only
        /// two positions.
        /// </summary>
        internal void RaiseOnMapAreaMouseMove(object sender, _IAdvIntensityGraphEvents_MapAreaMouseMoveEvent e)
        {
            if ((this.MapAreaMouseMove != null))
            {
                this.MapAreaMouseMove(sender, e);
            }
        }

        internal void RaiseOnMapAreaMouseUp(object sender, _IAdvIntensityGraphEvents_MapAreaMouseUpEvent e)
        {
            if ((this.MapAreaMouseUp != null))
            {
                this.MapAreaMouseUp(sender, e);
            }
        }

        internal void RaiseOnMapAreaMouseDown(object sender, _IAdvIntensityGraphEvents_MapAreaMouseDownEvent e)
        {
            if ((this.MapAreaMouseDown != null))
            {
                this.MapAreaMouseDown(sender, e);
            }
        }
    }

    /// <summary>
    /// The arguments of the intensity graph's events, one class an event. Fields passed by reference to the
    /// multicaster are read back after the handlers run, so a handler may change them.
    /// </summary>
    public class _IAdvIntensityGraphEvents_MouseUpEvent
    {
        /// <summary>
        /// button and shift are the control's raw short values. They are not converted to
        /// MouseButtons or Keys here.
        /// </summary>
        public short button;
        public short shift;
        /// <summary>
        /// x and y are ints here, while the Map events give their positions as object.
        /// </summary>
        public int x;
        public int y;

        public _IAdvIntensityGraphEvents_MouseUpEvent(short button, short shift, int x, int y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }

    public class _IAdvIntensityGraphEvents_MouseMoveEvent
    {
        public short button;
        public short shift;
        public int x;
        public int y;

        public _IAdvIntensityGraphEvents_MouseMoveEvent(short button, short shift, int x, int y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }

    public class _IAdvIntensityGraphEvents_MouseDownEvent
    {
        public short button;
        public short shift;
        public int x;
        public int y;

        public _IAdvIntensityGraphEvents_MouseDownEvent(short button, short shift, int x, int y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }

    public class _IAdvIntensityGraphEvents_KeyUpEvent
    {
        /// <summary>
        /// keyCode and shift stay raw shorts, with no mapping to the Keys enumeration.
        /// </summary>
        public short keyCode;
        public short shift;

        public _IAdvIntensityGraphEvents_KeyUpEvent(short keyCode, short shift)
        {
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }

    public class _IAdvIntensityGraphEvents_KeyPressEvent
    {
        /// <summary>
        /// The only field of the key-press arguments: unlike KeyUp and KeyDown, no shift state is
        /// carried.
        /// </summary>
        public short keyAscii;

        public _IAdvIntensityGraphEvents_KeyPressEvent(short keyAscii)
        {
            this.keyAscii = keyAscii;
        }
    }

    public class _IAdvIntensityGraphEvents_KeyDownEvent
    {
        public short keyCode;
        public short shift;

        public _IAdvIntensityGraphEvents_KeyDownEvent(short keyCode, short shift)
        {
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }

    public class _IAdvIntensityGraphEvents_ErrorEvent
    {
        /// <summary>
        /// errorCode and errorMessage are copied as given; neither is checked or formatted here.
        /// </summary>
        public short errorCode;
        public string errorMessage;

        public _IAdvIntensityGraphEvents_ErrorEvent(short errorCode, string errorMessage)
        {
            this.errorCode = errorCode;
            this.errorMessage = errorMessage;
        }
    }

    public class _IAdvIntensityGraphEvents_MapMouseMoveEvent
    {
        public short button;
        public short shift;
        /// <summary>
        /// The positions are stored as plain object references with no cast or check; their runtime
        /// type is whatever the caller passed.
        /// </summary>
        public object xPos;
        public object yPos;
        public object zPos;

        public _IAdvIntensityGraphEvents_MapMouseMoveEvent(short button, short shift, object xPos, object yPos, object zPos)
        {
            this.button = button;
            this.shift = shift;
            this.xPos = xPos;
            this.yPos = yPos;
            this.zPos = zPos;
        }
    }

    public class _IAdvIntensityGraphEvents_MapMouseUpEvent
    {
        public short button;
        public short shift;
        public object xPos;
        public object yPos;
        public object zPos;

        public _IAdvIntensityGraphEvents_MapMouseUpEvent(short button, short shift, object xPos, object yPos, object zPos)
        {
            this.button = button;
            this.shift = shift;
            this.xPos = xPos;
            this.yPos = yPos;
            this.zPos = zPos;
        }
    }

    public class _IAdvIntensityGraphEvents_MapMouseDownEvent
    {
        public short button;
        public short shift;
        public object xPos;
        public object yPos;
        public object zPos;

        public _IAdvIntensityGraphEvents_MapMouseDownEvent(short button, short shift, object xPos, object yPos, object zPos)
        {
            this.button = button;
            this.shift = shift;
            this.xPos = xPos;
            this.yPos = yPos;
            this.zPos = zPos;
        }
    }

    /// <summary>
    /// The MapArea argument classes have no zPos: they report only an x, y position, alongside
    /// button and shift.
    /// </summary>
    public class _IAdvIntensityGraphEvents_MapAreaMouseMoveEvent
    {
        public short button;
        public short shift;
        public object xPos;
        public object yPos;

        public _IAdvIntensityGraphEvents_MapAreaMouseMoveEvent(short button, short shift, object xPos, object yPos)
        {
            this.button = button;
            this.shift = shift;
            this.xPos = xPos;
            this.yPos = yPos;
        }
    }

    public class _IAdvIntensityGraphEvents_MapAreaMouseUpEvent
    {
        public short button;
        public short shift;
        public object xPos;
        public object yPos;

        public _IAdvIntensityGraphEvents_MapAreaMouseUpEvent(short button, short shift, object xPos, object yPos)
        {
            this.button = button;
            this.shift = shift;
            this.xPos = xPos;
            this.yPos = yPos;
        }
    }

    public class _IAdvIntensityGraphEvents_MapAreaMouseDownEvent
    {
        public short button;
        public short shift;
        public object xPos;
        public object yPos;

        public _IAdvIntensityGraphEvents_MapAreaMouseDownEvent(short button, short shift, object xPos, object yPos)
        {
            this.button = button;
            this.shift = shift;
            this.xPos = xPos;
            this.yPos = yPos;
        }
    }

    /// <summary>
    /// The handlers of the wrapper's events: the wrapper as sender and the event's arguments.
    /// </summary>
    public delegate void _IAdvIntensityGraphEvents_MouseUpEventHandler(object sender, _IAdvIntensityGraphEvents_MouseUpEvent e);

    /// <summary>
    /// Each delegate pairs an object sender with one argument class from above, so a handler is
    /// tied to exactly one event's fields.
    /// </summary>
    public delegate void _IAdvIntensityGraphEvents_MouseMoveEventHandler(object sender, _IAdvIntensityGraphEvents_MouseMoveEvent e);

    public delegate void _IAdvIntensityGraphEvents_MouseDownEventHandler(object sender, _IAdvIntensityGraphEvents_MouseDownEvent e);

    public delegate void _IAdvIntensityGraphEvents_KeyUpEventHandler(object sender, _IAdvIntensityGraphEvents_KeyUpEvent e);

    public delegate void _IAdvIntensityGraphEvents_KeyPressEventHandler(object sender, _IAdvIntensityGraphEvents_KeyPressEvent e);

    public delegate void _IAdvIntensityGraphEvents_KeyDownEventHandler(object sender, _IAdvIntensityGraphEvents_KeyDownEvent e);

    public delegate void _IAdvIntensityGraphEvents_ErrorEventHandler(object sender, _IAdvIntensityGraphEvents_ErrorEvent e);

    /// <summary>
    /// The Map delegates take the three-position argument classes, and the MapArea delegates below
    /// take the two-position ones.
    /// </summary>
    public delegate void _IAdvIntensityGraphEvents_MapMouseMoveEventHandler(object sender, _IAdvIntensityGraphEvents_MapMouseMoveEvent e);

    public delegate void _IAdvIntensityGraphEvents_MapMouseUpEventHandler(object sender, _IAdvIntensityGraphEvents_MapMouseUpEvent e);

    public delegate void _IAdvIntensityGraphEvents_MapMouseDownEventHandler(object sender, _IAdvIntensityGraphEvents_MapMouseDownEvent e);

    public delegate void _IAdvIntensityGraphEvents_MapAreaMouseMoveEventHandler(object sender, _IAdvIntensityGraphEvents_MapAreaMouseMoveEvent e);

    public delegate void _IAdvIntensityGraphEvents_MapAreaMouseUpEventHandler(object sender, _IAdvIntensityGraphEvents_MapAreaMouseUpEvent e);

    public delegate void _IAdvIntensityGraphEvents_MapAreaMouseDownEventHandler(object sender, _IAdvIntensityGraphEvents_MapAreaMouseDownEvent e);
}
