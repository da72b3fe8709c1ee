/*
 * Hosts a COM graph control in Windows Forms and exposes its members and events to .NET code.
 * AxAdvGraph derives from AxHost and forwards its properties and methods to the IAdvGraph
 * interface held in ocx. Through AxHost's lifecycle, AttachInterfaces sets ocx first, then
 * CreateSink uses that ocx to connect an event sink and keep the connection cookie, and DetachSink
 * later disconnects it. Until ocx is set, each forwarded member throws
 * InvalidActiveXStateException instead of reaching the control. The internal Raise methods hand
 * one argument object to the matching .NET event, and the file also declares those argument
 * classes and the handler delegates.
 */
namespace AxAdvGraphLib
{
    using System;
    using System.ComponentModel;
    using System.Windows.Forms;

    /// <summary>
    /// Windows Forms host for the graph control with this class id; the id here must match the one
    /// passed to the base constructor.
    /// </summary>
    [AxHost.ClsidAttribute("{888d03ac-7e04-45a3-8d03-494afed8a194}"), DefaultEvent("CursorChange"), DesignTimeVisible(true)]
    public class AxAdvGraph : AxHost
    {
        /// <summary>
        /// Null until AttachInterfaces succeeds; every member below checks it and throws
        /// InvalidActiveXStateException rather than calling through a null reference.
        /// </summary>
        private AdvGraphLib.IAdvGraph ocx;
        /// <summary>
        /// Created in CreateSink with this wrapper as its argument and passed to the connection
        /// cookie as the sink object; the field keeps a reference to it for as long as the wrapper
        /// lives.
        /// </summary>
        private AxAdvGraphEventMulticaster eventMulticaster;
        /// <summary>
        /// Set only when CreateSink connects successfully, and read only by DetachSink to
        /// disconnect; if the connection attempt threw, it stays null.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;

        /// <summary>
        /// The base constructor receives the class id without braces, while the attribute above
        /// carries the same id inside braces; AxHost uses this string to create the ActiveX object.
        /// </summary>
        public AxAdvGraph() :
                base("888d03ac-7e04-45a3-8d03-494afed8a194")
        {
            // Registers AboutBox as the delegate AxHost calls for its About command; calling it
            // before AttachInterfaces has set ocx throws InvalidActiveXStateException from
            // AboutBox itself.
            base.SetAboutBoxDelegate(new AboutBoxDelegate(this.AboutBox));
        }

        /// <summary>
        /// Hidden keeps the designer from writing this property into generated code, so the
        /// designer never reads a getter that throws while the ActiveX object does not yet exist.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual AdvGraphLib.IAdvPlots Plots
        {
            get
            {
                // Guard shared by every forwarded member: ocx stays null until AttachInterfaces
                // has cast the control, so the member fails with a descriptive exception instead
                // of a NullReferenceException.
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Plots", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The object comes straight from the control on each read; the wrapper caches
                // nothing, so every access crosses into the COM object.
                return this.ocx.Plots;
            }
        }

        /// <summary>
        /// Same read-only forwarding pattern as Plots: guard on ocx, then return the control's
        /// object.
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
        /// Read-only like Plots and Axes; the exception names the property and marks the access as
        /// a PropertyGet.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual AdvGraphLib.IAdvAnnotations Annotations
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Annotations", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Annotations;
            }
        }

        /// <summary>
        /// Returns the control's own cursor object and has nothing to do with the Windows Forms
        /// mouse pointer that Control.Cursor sets.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual AdvGraphLib.IAdvCursors Cursors
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Cursors", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Cursors;
            }
        }

        /// <summary>
        /// The only property here with a setter; both accessors repeat the ocx guard, and each
        /// reports its own access kind in the exception.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual AdvGraphLib.AdvGraphTrackMode TrackMode
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("TrackMode", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TrackMode;
            }
            set
            {
                if ((this.ocx == null))
                {
                    // PropertySet tells the caller that the failed access was a write, not a read
                    // of the same property.
                    throw new AxHost.InvalidActiveXStateException("TrackMode", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The value goes to the control unchanged; the wrapper checks no range, so any
                // rejection of a value comes from the control.
                this.ocx.TrackMode = value;
            }
        }

        /// <summary>
        /// Events whose names would clash with members Control already defines, such as MouseUp,
        /// KeyDown and Click, carry an Event suffix so that they do not hide the inherited Windows
        /// Forms events.
        /// </summary>
        public event _IAdvGraphEvents_MouseUpEventHandler MouseUpEvent;
        public event _IAdvGraphEvents_MouseMoveEventHandler MouseMoveEvent;
        public event _IAdvGraphEvents_MouseDownEventHandler MouseDownEvent;
        public event _IAdvGraphEvents_KeyUpEventHandler KeyUpEvent;
        public event _IAdvGraphEvents_KeyPressEventHandler KeyPressEvent;
        public event _IAdvGraphEvents_KeyDownEventHandler KeyDownEvent;
        /// <summary>
        /// DblClick does not clash with Control.DoubleClick, so it keeps its name and uses the
        /// plain EventHandler with no event data.
        /// </summary>
        public event System.EventHandler DblClick;
        /// <summary>
        /// Renamed to ClickEvent because Control already has Click; like DblClick it passes plain
        /// EventArgs.
        /// </summary>
        public event System.EventHandler ClickEvent;
        /// <summary>
        /// Its handler receives the sample count carried by
        /// _IAdvGraphEvents_ChartFileFinishedEvent.
        /// </summary>
        public event _IAdvGraphEvents_ChartFileFinishedEventHandler ChartFileFinished;
        /// <summary>
        /// Carries the control's error code and message to handlers; the wrapper raises it only
        /// through RaiseOnError and does not throw.
        /// </summary>
        public event _IAdvGraphEvents_ErrorEventHandler Error;
        public event _IAdvGraphEvents_AnnotationMouseMoveEventHandler AnnotationMouseMove;
        public event _IAdvGraphEvents_AnnotationMouseUpEventHandler AnnotationMouseUp;
        public event _IAdvGraphEvents_AnnotationMouseDownEventHandler AnnotationMouseDown;
        public event _IAdvGraphEvents_PlotMouseMoveEventHandler PlotMouseMove;
        public event _IAdvGraphEvents_PlotMouseUpEventHandler PlotMouseUp;
        public event _IAdvGraphEvents_PlotMouseDownEventHandler PlotMouseDown;
        public event _IAdvGraphEvents_CursorMouseMoveEventHandler CursorMouseMove;
        public event _IAdvGraphEvents_CursorMouseUpEventHandler CursorMouseUp;
        public event _IAdvGraphEvents_CursorMouseDownEventHandler CursorMouseDown;
        public event _IAdvGraphEvents_PlotAreaMouseMoveEventHandler PlotAreaMouseMove;
        public event _IAdvGraphEvents_PlotAreaMouseUpEventHandler PlotAreaMouseUp;
        public event _IAdvGraphEvents_PlotAreaMouseDownEventHandler PlotAreaMouseDown;
        public event _IAdvGraphEvents_AnnotationChangeEventHandler AnnotationChange;
        /// <summary>
        /// Named as the default event in the class attribute, so double-clicking the control in the
        /// designer creates a handler for this event.
        /// </summary>
        public event _IAdvGraphEvents_CursorChangeEventHandler CursorChange;

        /// <summary>
        /// Redraws the control. The interop names it Refresh; the wrapper renames it so that it
        /// does not hide Control.Refresh.
        /// </summary>
        public virtual void CtlRefresh()
        {
            // The exception reports the wrapper's name CtlRefresh, not the interop method's name,
            // so a failure points at the member that was actually called.
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("CtlRefresh", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Calls the interop Refresh method, which redraws inside the control rather than
            // invalidating the Windows Forms host.
            this.ocx.Refresh();
        }

        /// <summary>
        /// Also used as the about-box delegate registered in the constructor, so the designer's
        /// About command reaches this guard too.
        /// </summary>
        public virtual void AboutBox()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("AboutBox", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Shows the control's own about box; the call returns whatever the COM method does and
            // adds no behaviour of its own.
            this.ocx.AboutBox();
        }

        /// <summary>
        /// Forwards to the control's ClearData; the wrapper keeps no data of its own, so there is
        /// nothing to reset on this side.
        /// </summary>
        public virtual void ClearData()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ClearData", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // No argument is passed, so which data gets cleared is decided entirely by the
            // control.
            this.ocx.ClearData();
        }

        /// <summary>
        /// Creates the event multicaster and connects it to the control's event interface. Any
        /// failure is swallowed, so if the connection fails the control works but raises no event.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                // The multicaster must exist before the cookie is built, because the cookie
                // constructor receives it as the object that will receive the control's calls.
                this.eventMulticaster = new AxAdvGraphEventMulticaster(this);
                // The cookie connects the sink to the connection point for _IAdvGraphEvents on
                // ocx; if ocx is still null or no such connection point exists, the throw is
                // caught below and cookie stays unset.
                this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(AdvGraphLib._IAdvGraphEvents));
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Undoes CreateSink; the try block also absorbs the exception raised when cookie was never
        /// set because the connection failed.
        /// </summary>
        protected override void DetachSink()
        {
            try
            {
                // Disconnect breaks the link made in CreateSink, so the control stops calling the
                // sink; it leaves eventMulticaster in place.
                this.cookie.Disconnect();
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// AxHost runs this once the ActiveX object exists; it is the only place where ocx is
        /// assigned.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                // GetOcx returns the underlying COM object; if it does not implement IAdvGraph the
                // cast throws, the catch swallows the exception, and ocx stays null, so every
                // member then throws InvalidActiveXStateException.
                this.ocx = ((AdvGraphLib.IAdvGraph)(this.GetOcx()));
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Pattern shared by every Raise method: with no subscribers the call is skipped, so
        /// raising an event that has no handlers does nothing; otherwise handlers run in
        /// subscription order with the same argument object.
        /// </summary>
        internal void RaiseOnMouseUpEvent(object sender, _IAdvGraphEvents_MouseUpEvent e)
        {
            if ((this.MouseUpEvent != null))
            {
                // Every handler receives the same e instance, so a change one handler makes to a
                // public field is visible to the handlers after it.
                this.MouseUpEvent(sender, e);
            }
        }

        internal void RaiseOnMouseMoveEvent(object sender, _IAdvGraphEvents_MouseMoveEvent e)
        {
            if ((this.MouseMoveEvent != null))
            {
                this.MouseMoveEvent(sender, e);
            }
        }

        internal void RaiseOnMouseDownEvent(object sender, _IAdvGraphEvents_MouseDownEvent e)
        {
            if ((this.MouseDownEvent != null))
            {
                this.MouseDownEvent(sender, e);
            }
        }

        internal void RaiseOnKeyUpEvent(object sender, _IAdvGraphEvents_KeyUpEvent e)
        {
            if ((this.KeyUpEvent != null))
            {
                this.KeyUpEvent(sender, e);
            }
        }

        internal void RaiseOnKeyPressEvent(object sender, _IAdvGraphEvents_KeyPressEvent e)
        {
            if ((this.KeyPressEvent != null))
            {
                this.KeyPressEvent(sender, e);
            }
        }

        internal void RaiseOnKeyDownEvent(object sender, _IAdvGraphEvents_KeyDownEvent e)
        {
            if ((this.KeyDownEvent != null))
            {
                this.KeyDownEvent(sender, e);
            }
        }

        /// <summary>
        /// Unlike the typed events, this one passes whatever EventArgs the caller supplies.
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
        /// The argument carries only the sample count; nothing in this class reads it.
        /// </summary>
        internal void RaiseOnChartFileFinished(object sender, _IAdvGraphEvents_ChartFileFinishedEvent e)
        {
            if ((this.ChartFileFinished != null))
            {
                this.ChartFileFinished(sender, e);
            }
        }

        /// <summary>
        /// Reports the control's error to subscribers; with none subscribed, the error is dropped
        /// without being logged or thrown.
        /// </summary>
        internal void RaiseOnError(object sender, _IAdvGraphEvents_ErrorEvent e)
        {
            if ((this.Error != null))
            {
                this.Error(sender, e);
            }
        }

        /// <summary>
        /// The annotation, plot, cursor and plot-area Raise methods below repeat the same null
        /// check and forward the argument object as is.
        /// </summary>
        internal void RaiseOnAnnotationMouseMove(object sender, _IAdvGraphEvents_AnnotationMouseMoveEvent e)
        {
            if ((this.AnnotationMouseMove != null))
            {
                this.AnnotationMouseMove(sender, e);
            }
        }

        internal void RaiseOnAnnotationMouseUp(object sender, _IAdvGraphEvents_AnnotationMouseUpEvent e)
        {
            if ((this.AnnotationMouseUp != null))
            {
                this.AnnotationMouseUp(sender, e);
            }
        }

        internal void RaiseOnAnnotationMouseDown(object sender, _IAdvGraphEvents_AnnotationMouseDownEvent e)
        {
            if ((this.AnnotationMouseDown != null))
            {
                this.AnnotationMouseDown(sender, e);
            }
        }

        internal void RaiseOnPlotMouseMove(object sender, _IAdvGraphEvents_PlotMouseMoveEvent e)
        {
            if ((this.PlotMouseMove != null))
            {
                this.PlotMouseMove(sender, e);
            }
        }

        internal void RaiseOnPlotMouseUp(object sender, _IAdvGraphEvents_PlotMouseUpEvent e)
        {
            if ((this.PlotMouseUp != null))
            {
                this.PlotMouseUp(sender, e);
            }
        }

        internal void RaiseOnPlotMouseDown(object sender, _IAdvGraphEvents_PlotMouseDownEvent e)
        {
            if ((this.PlotMouseDown != null))
            {
                this.PlotMouseDown(sender, e);
            }
        }

        internal void RaiseOnCursorMouseMove(object sender, _IAdvGraphEvents_CursorMouseMoveEvent e)
        {
            if ((this.CursorMouseMove != null))
            {
                this.CursorMouseMove(sender, e);
            }
        }

        internal void RaiseOnCursorMouseUp(object sender, _IAdvGraphEvents_CursorMouseUpEvent e)
        {
            if ((this.CursorMouseUp != null))
            {
                this.CursorMouseUp(sender, e);
            }
        }

        internal void RaiseOnCursorMouseDown(object sender, _IAdvGraphEvents_CursorMouseDownEvent e)
        {
            if ((this.CursorMouseDown != null))
            {
                this.CursorMouseDown(sender, e);
            }
        }

        internal void RaiseOnPlotAreaMouseMove(object sender, _IAdvGraphEvents_PlotAreaMouseMoveEvent e)
        {
            if ((this.PlotAreaMouseMove != null))
            {
                this.PlotAreaMouseMove(sender, e);
            }
        }

        internal void RaiseOnPlotAreaMouseUp(object sender, _IAdvGraphEvents_PlotAreaMouseUpEvent e)
        {
            if ((this.PlotAreaMouseUp != null))
            {
                this.PlotAreaMouseUp(sender, e);
            }
        }

        internal void RaiseOnPlotAreaMouseDown(object sender, _IAdvGraphEvents_PlotAreaMouseDownEvent e)
        {
            if ((this.PlotAreaMouseDown != null))
            {
                this.PlotAreaMouseDown(sender, e);
            }
        }

        /// <summary>
        /// Change events pass an index and two positions and carry no button or shift state, unlike
        /// the mouse events.
        /// </summary>
        internal void RaiseOnAnnotationChange(object sender, _IAdvGraphEvents_AnnotationChangeEvent e)
        {
            if ((this.AnnotationChange != null))
            {
                this.AnnotationChange(sender, e);
            }
        }

        /// <summary>
        /// Raises the event named as the default in the class attribute; the null check is the same
        /// as in every other Raise method.
        /// </summary>
        internal void RaiseOnCursorChange(object sender, _IAdvGraphEvents_CursorChangeEvent e)
        {
            if ((this.CursorChange != null))
            {
                this.CursorChange(sender, e);
            }
        }
    }

    /// <summary>
    /// The arguments of the graph's events, one class an event. Fields passed by reference to the
    /// multicaster are read back after the handlers run, so a handler may change them.
    /// </summary>
    public class _IAdvGraphEvents_MouseUpEvent
    {
        /// <summary>
        /// Public fields rather than properties; a handler can assign them directly.
        /// </summary>
        public short button;
        public short shift;
        public int x;
        public int y;

        /// <summary>
        /// Copies each parameter into the field of the same name and does no checking, so any value
        /// the control sends is kept as is.
        /// </summary>
        public _IAdvGraphEvents_MouseUpEvent(short button, short shift, int x, int y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }

    public class _IAdvGraphEvents_MouseMoveEvent
    {
        public short button;
        public short shift;
        public int x;
        public int y;

        public _IAdvGraphEvents_MouseMoveEvent(short button, short shift, int x, int y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }

    public class _IAdvGraphEvents_MouseDownEvent
    {
        public short button;
        public short shift;
        public int x;
        public int y;

        public _IAdvGraphEvents_MouseDownEvent(short button, short shift, int x, int y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }

    public class _IAdvGraphEvents_KeyUpEvent
    {
        /// <summary>
        /// Key events carry a key code and a shift value; KeyPress instead carries a single
        /// character value.
        /// </summary>
        public short keyCode;
        public short shift;

        public _IAdvGraphEvents_KeyUpEvent(short keyCode, short shift)
        {
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }

    public class _IAdvGraphEvents_KeyPressEvent
    {
        /// <summary>
        /// The character value arrives as a short, not a char, so a handler must convert it to a
        /// char itself.
        /// </summary>
        public short keyAscii;

        public _IAdvGraphEvents_KeyPressEvent(short keyAscii)
        {
            this.keyAscii = keyAscii;
        }
    }

    public class _IAdvGraphEvents_KeyDownEvent
    {
        public short keyCode;
        public short shift;

        public _IAdvGraphEvents_KeyDownEvent(short keyCode, short shift)
        {
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }

    public class _IAdvGraphEvents_ChartFileFinishedEvent
    {
        /// <summary>
        /// The only value this event passes to handlers.
        /// </summary>
        public int sampleCount;

        public _IAdvGraphEvents_ChartFileFinishedEvent(int sampleCount)
        {
            this.sampleCount = sampleCount;
        }
    }

    public class _IAdvGraphEvents_ErrorEvent
    {
        /// <summary>
        /// errorCode is a short and errorMessage may be any string the control supplies, including
        /// null.
        /// </summary>
        public short errorCode;
        public string errorMessage;

        public _IAdvGraphEvents_ErrorEvent(short errorCode, string errorMessage)
        {
            this.errorCode = errorCode;
            this.errorMessage = errorMessage;
        }
    }

    public class _IAdvGraphEvents_AnnotationMouseMoveEvent
    {
        public short button;
        public short shift;
        /// <summary>
        /// The positions are typed as object, so a handler must cast them to whatever type the
        /// control puts in them.
        /// </summary>
        public object xPos;
        public object yPos;
        /// <summary>
        /// Annotation and cursor mouse events use a short index, while the Change events further
        /// down use an int.
        /// </summary>
        public short index;

        public _IAdvGraphEvents_AnnotationMouseMoveEvent(short button, short shift, object xPos, object yPos, short index)
        {
            this.button = button;
            this.shift = shift;
            this.xPos = xPos;
            this.yPos = yPos;
            this.index = index;
        }
    }

    public class _IAdvGraphEvents_AnnotationMouseUpEvent
    {
        public short button;
        public short shift;
        public object xPos;
        public object yPos;
        public short index;

        public _IAdvGraphEvents_AnnotationMouseUpEvent(short button, short shift, object xPos, object yPos, short index)
        {
            this.button = button;
            this.shift = shift;
            this.xPos = xPos;
            this.yPos = yPos;
            this.index = index;
        }
    }

    public class _IAdvGraphEvents_AnnotationMouseDownEvent
    {
        public short button;
        public short shift;
        public object xPos;
        public object yPos;
        public short index;

        public _IAdvGraphEvents_AnnotationMouseDownEvent(short button, short shift, object xPos, object yPos, short index)
        {
            this.button = button;
            this.shift = shift;
            this.xPos = xPos;
            this.yPos = yPos;
            this.index = index;
        }
    }

    public class _IAdvGraphEvents_PlotMouseMoveEvent
    {
        public short button;
        public short shift;
        public object xData;
        public object yData;
        /// <summary>
        /// A plot index (short) together with a point index (int) identify the data point under the
        /// mouse; xData and yData are object-typed like the positions elsewhere.
        /// </summary>
        public short plotIndex;
        public int pointIndex;

        public _IAdvGraphEvents_PlotMouseMoveEvent(short button, short shift, object xData, object yData, short plotIndex, int pointIndex)
        {
            this.button = button;
            this.shift = shift;
            this.xData = xData;
            this.yData = yData;
            this.plotIndex = plotIndex;
            this.pointIndex = pointIndex;
        }
    }

    public class _IAdvGraphEvents_PlotMouseUpEvent
    {
        public short button;
        public short shift;
        public object xData;
        public object yData;
        public short plotIndex;
        public int pointIndex;

        public _IAdvGraphEvents_PlotMouseUpEvent(short button, short shift, object xData, object yData, short plotIndex, int pointIndex)
        {
            this.button = button;
            this.shift = shift;
            this.xData = xData;
            this.yData = yData;
            this.plotIndex = plotIndex;
            this.pointIndex = pointIndex;
        }
    }

    public class _IAdvGraphEvents_PlotMouseDownEvent
    {
        public short button;
        public short shift;
        public object xData;
        public object yData;
        public short plotIndex;
        public int pointIndex;

        public _IAdvGraphEvents_PlotMouseDownEvent(short button, short shift, object xData, object yData, short plotIndex, int pointIndex)
        {
            this.button = button;
            this.shift = shift;
            this.xData = xData;
            this.yData = yData;
            this.plotIndex = plotIndex;
            this.pointIndex = pointIndex;
        }
    }

    public class _IAdvGraphEvents_CursorMouseMoveEvent
    {
        public short button;
        public short shift;
        public object xPos;
        public object yPos;
        public short index;

        public _IAdvGraphEvents_CursorMouseMoveEvent(short button, short shift, object xPos, object yPos, short index)
        {
            this.button = button;
            this.shift = shift;
            this.xPos = xPos;
            this.yPos = yPos;
            this.index = index;
        }
    }

    public class _IAdvGraphEvents_CursorMouseUpEvent
    {
        public short button;
        public short shift;
        public object xPos;
        public object yPos;
        public short index;

        public _IAdvGraphEvents_CursorMouseUpEvent(short button, short shift, object xPos, object yPos, short index)
        {
            this.button = button;
            this.shift = shift;
            this.xPos = xPos;
            this.yPos = yPos;
            this.index = index;
        }
    }

    public class _IAdvGraphEvents_CursorMouseDownEvent
    {
        public short button;
        public short shift;
        public object xPos;
        public object yPos;
        public short index;

        public _IAdvGraphEvents_CursorMouseDownEvent(short button, short shift, object xPos, object yPos, short index)
        {
            this.button = button;
            this.shift = shift;
            this.xPos = xPos;
            this.yPos = yPos;
            this.index = index;
        }
    }

    public class _IAdvGraphEvents_PlotAreaMouseMoveEvent
    {
        public short button;
        public short shift;
        /// <summary>
        /// The plot-area events carry positions but no index, because they do not refer to a
        /// particular plot, cursor or annotation.
        /// </summary>
        public object xPos;
        public object yPos;

        public _IAdvGraphEvents_PlotAreaMouseMoveEvent(short button, short shift, object xPos, object yPos)
        {
            this.button = button;
            this.shift = shift;
            this.xPos = xPos;
            this.yPos = yPos;
        }
    }

    public class _IAdvGraphEvents_PlotAreaMouseUpEvent
    {
        public short button;
        public short shift;
        public object xPos;
        public object yPos;

        public _IAdvGraphEvents_PlotAreaMouseUpEvent(short button, short shift, object xPos, object yPos)
        {
            this.button = button;
            this.shift = shift;
            this.xPos = xPos;
            this.yPos = yPos;
        }
    }

    public class _IAdvGraphEvents_PlotAreaMouseDownEvent
    {
        public short button;
        public short shift;
        public object xPos;
        public object yPos;

        public _IAdvGraphEvents_PlotAreaMouseDownEvent(short button, short shift, object xPos, object yPos)
        {
            this.button = button;
            this.shift = shift;
            this.xPos = xPos;
            this.yPos = yPos;
        }
    }

    public class _IAdvGraphEvents_AnnotationChangeEvent
    {
        /// <summary>
        /// Declared as int here, wider than the short index of the mouse events, so a handler that
        /// compares the two has to convert between them.
        /// </summary>
        public int index;
        public object xPos;
        public object yPos;

        public _IAdvGraphEvents_AnnotationChangeEvent(int index, object xPos, object yPos)
        {
            this.index = index;
            this.xPos = xPos;
            this.yPos = yPos;
        }
    }

    public class _IAdvGraphEvents_CursorChangeEvent
    {
        /// <summary>
        /// Same layout as the annotation change arguments: an int index followed by two object
        /// positions.
        /// </summary>
        public int index;
        public object xPos;
        public object yPos;

        public _IAdvGraphEvents_CursorChangeEvent(int index, object xPos, object yPos)
        {
            this.index = index;
            this.xPos = xPos;
            this.yPos = yPos;
        }
    }

    /// <summary>
    /// The handlers of the wrapper's events: the wrapper as sender and the event's arguments.
    /// </summary>
    public delegate void _IAdvGraphEvents_MouseUpEventHandler(object sender, _IAdvGraphEvents_MouseUpEvent e);

    /// <summary>
    /// Each delegate pairs the sender with the matching argument class; the Raise methods pass on
    /// whatever sender they receive.
    /// </summary>
    public delegate void _IAdvGraphEvents_MouseMoveEventHandler(object sender, _IAdvGraphEvents_MouseMoveEvent e);

    public delegate void _IAdvGraphEvents_MouseDownEventHandler(object sender, _IAdvGraphEvents_MouseDownEvent e);

    public delegate void _IAdvGraphEvents_KeyUpEventHandler(object sender, _IAdvGraphEvents_KeyUpEvent e);

    public delegate void _IAdvGraphEvents_KeyPressEventHandler(object sender, _IAdvGraphEvents_KeyPressEvent e);

    public delegate void _IAdvGraphEvents_KeyDownEventHandler(object sender, _IAdvGraphEvents_KeyDownEvent e);

    public delegate void _IAdvGraphEvents_ChartFileFinishedEventHandler(object sender, _IAdvGraphEvents_ChartFileFinishedEvent e);

    public delegate void _IAdvGraphEvents_ErrorEventHandler(object sender, _IAdvGraphEvents_ErrorEvent e);

    public delegate void _IAdvGraphEvents_AnnotationMouseMoveEventHandler(object sender, _IAdvGraphEvents_AnnotationMouseMoveEvent e);

    public delegate void _IAdvGraphEvents_AnnotationMouseUpEventHandler(object sender, _IAdvGraphEvents_AnnotationMouseUpEvent e);

    public delegate void _IAdvGraphEvents_AnnotationMouseDownEventHandler(object sender, _IAdvGraphEvents_AnnotationMouseDownEvent e);

    public delegate void _IAdvGraphEvents_PlotMouseMoveEventHandler(object sender, _IAdvGraphEvents_PlotMouseMoveEvent e);

    public delegate void _IAdvGraphEvents_PlotMouseUpEventHandler(object sender, _IAdvGraphEvents_PlotMouseUpEvent e);

    public delegate void _IAdvGraphEvents_PlotMouseDownEventHandler(object sender, _IAdvGraphEvents_PlotMouseDownEvent e);

    public delegate void _IAdvGraphEvents_CursorMouseMoveEventHandler(object sender, _IAdvGraphEvents_CursorMouseMoveEvent e);

    public delegate void _IAdvGraphEvents_CursorMouseUpEventHandler(object sender, _IAdvGraphEvents_CursorMouseUpEvent e);

    public delegate void _IAdvGraphEvents_CursorMouseDownEventHandler(object sender, _IAdvGraphEvents_CursorMouseDownEvent e);

    public delegate void _IAdvGraphEvents_PlotAreaMouseMoveEventHandler(object sender, _IAdvGraphEvents_PlotAreaMouseMoveEvent e);

    public delegate void _IAdvGraphEvents_PlotAreaMouseUpEventHandler(object sender, _IAdvGraphEvents_PlotAreaMouseUpEvent e);

    public delegate void _IAdvGraphEvents_PlotAreaMouseDownEventHandler(object sender, _IAdvGraphEvents_PlotAreaMouseDownEvent e);

    public delegate void _IAdvGraphEvents_AnnotationChangeEventHandler(object sender, _IAdvGraphEvents_AnnotationChangeEvent e);

    /// <summary>
    /// Handler type of CursorChange, the designer's default event for this control.
    /// </summary>
    public delegate void _IAdvGraphEvents_CursorChangeEventHandler(object sender, _IAdvGraphEvents_CursorChangeEvent e);
}
