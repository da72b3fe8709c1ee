/*
 * Turns each callback of the AdvGraphLib event interface into a .NET event raised on the owning
 * AxAdvGraph. Every method packs its arguments into an event-argument object and passes it to a
 * matching Raise method on the parent, with the parent as the sender. For callbacks that take ref
 * parameters, the values are copied back from the argument object once the handlers return, so a
 * handler can replace them before the caller sees them. The only state is the parent reference,
 * which is set once in the constructor.
 */
namespace AxAdvGraphLib
{
    using System;

    /// <summary>
    /// Its methods are virtual, so a subclass can override a single callback to change or block its
    /// forwarding while the rest still reach the parent.
    /// </summary>
    public class AxAdvGraphEventMulticaster : AdvGraphLib._IAdvGraphEvents
    {
        /// <summary>
        /// Never reassigned after construction, and every callback dereferences it, so a null
        /// parent makes each callback throw NullReferenceException.
        /// </summary>
        private AxAdvGraph parent = null;

        /// <summary>
        /// Does not check parent for null and does not attach itself to any event source; whatever
        /// connects it must pass a live control.
        /// </summary>
        public AxAdvGraphEventMulticaster(AxAdvGraph parent)
        {
            this.parent = parent;
        }

        /// <summary>
        /// The button and shift values go through unchanged and are not decoded into flags or
        /// enums, so handlers receive the same short values the interface delivered.
        /// </summary>
        public virtual void MouseUp(short button, short shift, int x, int y)
        {
            _IAdvGraphEvents_MouseUpEvent e = new _IAdvGraphEvents_MouseUpEvent(button, shift, x, y);
            this.parent.RaiseOnMouseUpEvent(parent, e);
        }

        public virtual void MouseMove(short button, short shift, int x, int y)
        {
            _IAdvGraphEvents_MouseMoveEvent e = new _IAdvGraphEvents_MouseMoveEvent(button, shift, x, y);
            this.parent.RaiseOnMouseMoveEvent(parent, e);
        }

        public virtual void MouseDown(short button, short shift, int x, int y)
        {
            _IAdvGraphEvents_MouseDownEvent e = new _IAdvGraphEvents_MouseDownEvent(button, shift, x, y);
            this.parent.RaiseOnMouseDownEvent(parent, e);
        }

        public virtual void KeyUp(short keyCode, short shift)
        {
            _IAdvGraphEvents_KeyUpEvent e = new _IAdvGraphEvents_KeyUpEvent(keyCode, shift);
            this.parent.RaiseOnKeyUpEvent(parent, e);
        }

        /// <summary>
        /// Only the key value is carried, and nothing is copied back, so a handler that changes the
        /// argument object does not affect the caller.
        /// </summary>
        public virtual void KeyPress(short keyAscii)
        {
            _IAdvGraphEvents_KeyPressEvent e = new _IAdvGraphEvents_KeyPressEvent(keyAscii);
            this.parent.RaiseOnKeyPressEvent(parent, e);
        }

        public virtual void KeyDown(short keyCode, short shift)
        {
            _IAdvGraphEvents_KeyDownEvent e = new _IAdvGraphEvents_KeyDownEvent(keyCode, shift);
            this.parent.RaiseOnKeyDownEvent(parent, e);
        }

        /// <summary>
        /// A fresh System.EventArgs is built for each call because double-click carries no data;
        /// Click below does the same.
        /// </summary>
        public virtual void DblClick()
        {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnDblClick(parent, e);
        }

        public virtual void Click()
        {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnClickEvent(parent, e);
        }

        /// <summary>
        /// The sample count is passed on as given, with no check, so zero or negative counts reach
        /// handlers unchanged.
        /// </summary>
        public virtual void ChartFileFinished(int sampleCount)
        {
            _IAdvGraphEvents_ChartFileFinishedEvent e = new _IAdvGraphEvents_ChartFileFinishedEvent(sampleCount);
            this.parent.RaiseOnChartFileFinished(parent, e);
        }

        /// <summary>
        /// The error text may be null or empty; it is passed on without being checked.
        /// </summary>
        public virtual void Error(short errorCode, string errorMessage)
        {
            _IAdvGraphEvents_ErrorEvent e = new _IAdvGraphEvents_ErrorEvent(errorCode, errorMessage);
            this.parent.RaiseOnError(parent, e);
        }

        /// <summary>
        /// The ref values are copied into the argument object before raising, then the possibly
        /// changed e.xPos and e.yPos are written back. With no handler attached, or handlers that
        /// leave them alone, the caller gets back the values it passed in. The index is not written
        /// back.
        /// </summary>
        public virtual void AnnotationMouseMove(
            short button,
            short shift,
            ref object xPos,
            ref object yPos,
            short index
        )
        {
            _IAdvGraphEvents_AnnotationMouseMoveEvent e = new _IAdvGraphEvents_AnnotationMouseMoveEvent(button, shift, xPos, yPos, index);
            this.parent.RaiseOnAnnotationMouseMove(parent, e);
            // This write-back must follow the Raise call. Moving it earlier would hand the caller
            // the values from before any handler ran.
            xPos = e.xPos;
            yPos = e.yPos;
        }

        public virtual void AnnotationMouseUp(
            short button,
            short shift,
            ref object xPos,
            ref object yPos,
            short index
        )
        {
            _IAdvGraphEvents_AnnotationMouseUpEvent e = new _IAdvGraphEvents_AnnotationMouseUpEvent(button, shift, xPos, yPos, index);
            this.parent.RaiseOnAnnotationMouseUp(parent, e);
            xPos = e.xPos;
            yPos = e.yPos;
        }

        public virtual void AnnotationMouseDown(
            short button,
            short shift,
            ref object xPos,
            ref object yPos,
            short index
        )
        {
            _IAdvGraphEvents_AnnotationMouseDownEvent e = new _IAdvGraphEvents_AnnotationMouseDownEvent(button, shift, xPos, yPos, index);
            this.parent.RaiseOnAnnotationMouseDown(parent, e);
            xPos = e.xPos;
            yPos = e.yPos;
        }

        /// <summary>
        /// Unlike the annotation and cursor callbacks, this one also carries a point index as int
        /// beside a short plot index. Only xData and yData are written back, so handlers can change
        /// the data values but not which plot or point is reported.
        /// </summary>
        public virtual void PlotMouseMove(
            short button,
            short shift,
            ref object xData,
            ref object yData,
            short plotIndex,
            int pointIndex
        )
        {
            _IAdvGraphEvents_PlotMouseMoveEvent e = new _IAdvGraphEvents_PlotMouseMoveEvent(button, shift, xData, yData, plotIndex, pointIndex);
            this.parent.RaiseOnPlotMouseMove(parent, e);
            xData = e.xData;
            yData = e.yData;
        }

        public virtual void PlotMouseUp(
            short button,
            short shift,
            ref object xData,
            ref object yData,
            short plotIndex,
            int pointIndex
        )
        {
            _IAdvGraphEvents_PlotMouseUpEvent e = new _IAdvGraphEvents_PlotMouseUpEvent(button, shift, xData, yData, plotIndex, pointIndex);
            this.parent.RaiseOnPlotMouseUp(parent, e);
            xData = e.xData;
            yData = e.yData;
        }

        public virtual void PlotMouseDown(
            short button,
            short shift,
            ref object xData,
            ref object yData,
            short plotIndex,
            int pointIndex
        )
        {
            _IAdvGraphEvents_PlotMouseDownEvent e = new _IAdvGraphEvents_PlotMouseDownEvent(button, shift, xData, yData, plotIndex, pointIndex);
            this.parent.RaiseOnPlotMouseDown(parent, e);
            xData = e.xData;
            yData = e.yData;
        }

        /// <summary>
        /// Same copy-in, raise, copy-back order as the annotation callbacks. If several handlers
        /// are attached, each sees the edits of the ones before it, and the caller gets the last
        /// values left on e.
        /// </summary>
        public virtual void CursorMouseMove(
            short button,
            short shift,
            ref object xPos,
            ref object yPos,
            short index
        )
        {
            _IAdvGraphEvents_CursorMouseMoveEvent e = new _IAdvGraphEvents_CursorMouseMoveEvent(button, shift, xPos, yPos, index);
            this.parent.RaiseOnCursorMouseMove(parent, e);
            xPos = e.xPos;
            yPos = e.yPos;
        }

        public virtual void CursorMouseUp(
            short button,
            short shift,
            ref object xPos,
            ref object yPos,
            short index
        )
        {
            _IAdvGraphEvents_CursorMouseUpEvent e = new _IAdvGraphEvents_CursorMouseUpEvent(button, shift, xPos, yPos, index);
            this.parent.RaiseOnCursorMouseUp(parent, e);
            xPos = e.xPos;
            yPos = e.yPos;
        }

        public virtual void CursorMouseDown(
            short button,
            short shift,
            ref object xPos,
            ref object yPos,
            short index
        )
        {
            _IAdvGraphEvents_CursorMouseDownEvent e = new _IAdvGraphEvents_CursorMouseDownEvent(button, shift, xPos, yPos, index);
            this.parent.RaiseOnCursorMouseDown(parent, e);
            xPos = e.xPos;
            yPos = e.yPos;
        }

        /// <summary>
        /// The plot-area callbacks carry no index, only the button, shift and the two ref
        /// positions. The positions are written back from e in the same way.
        /// </summary>
        public virtual void PlotAreaMouseMove(
            short button,
            short shift,
            ref object xPos,
            ref object yPos
        )
        {
            _IAdvGraphEvents_PlotAreaMouseMoveEvent e = new _IAdvGraphEvents_PlotAreaMouseMoveEvent(button, shift, xPos, yPos);
            this.parent.RaiseOnPlotAreaMouseMove(parent, e);
            xPos = e.xPos;
            yPos = e.yPos;
        }

        public virtual void PlotAreaMouseUp(
            short button,
            short shift,
            ref object xPos,
            ref object yPos
        )
        {
            _IAdvGraphEvents_PlotAreaMouseUpEvent e = new _IAdvGraphEvents_PlotAreaMouseUpEvent(button, shift, xPos, yPos);
            this.parent.RaiseOnPlotAreaMouseUp(parent, e);
            xPos = e.xPos;
            yPos = e.yPos;
        }

        public virtual void PlotAreaMouseDown(
            short button,
            short shift,
            ref object xPos,
            ref object yPos
        )
        {
            _IAdvGraphEvents_PlotAreaMouseDownEvent e = new _IAdvGraphEvents_PlotAreaMouseDownEvent(button, shift, xPos, yPos);
            this.parent.RaiseOnPlotAreaMouseDown(parent, e);
            xPos = e.xPos;
            yPos = e.yPos;
        }

        /// <summary>
        /// Takes an int index, not the short used by the mouse callbacks, and has no button or
        /// shift. The positions a handler leaves on e become the caller's new values.
        /// </summary>
        public virtual void AnnotationChange(
            int index,
            ref object xPos,
            ref object yPos
        )
        {
            _IAdvGraphEvents_AnnotationChangeEvent e = new _IAdvGraphEvents_AnnotationChangeEvent(index, xPos, yPos);
            this.parent.RaiseOnAnnotationChange(parent, e);
            xPos = e.xPos;
            yPos = e.yPos;
        }

        /// <summary>
        /// Mirrors AnnotationChange for cursors. If a handler sets e.xPos to null, null is what the
        /// caller receives, because the write-back does not check the value.
        /// </summary>
        public virtual void CursorChange(
            int index,
            ref object xPos,
            ref object yPos
        )
        {
            _IAdvGraphEvents_CursorChangeEvent e = new _IAdvGraphEvents_CursorChangeEvent(index, xPos, yPos);
            this.parent.RaiseOnCursorChange(parent, e);
            xPos = e.xPos;
            yPos = e.yPos;
        }

    }
}
