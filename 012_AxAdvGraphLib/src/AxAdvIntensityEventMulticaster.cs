/*
 * Relays events from the AdvGraphLib intensity-graph event interface to an AxAdvIntensity control.
 * Each handler wraps its arguments in an event-args object and calls the matching Raise method on
 * the parent given to the constructor. Mouse, key, click and error events only pass data outward.
 * The map and map-area mouse events carry positions by reference, and their handlers copy the
 * positions back out of the args object after raising, so values stored there by subscribers reach
 * the caller. The parent reference is the only state, and it serves as both target and sender.
 */
using System;
using System.Windows.Forms;

namespace AxAdvGraphLib
{
    public class AxAdvIntensityEventMulticaster : AdvGraphLib._IAdvIntensityGraphEvents
    {
        /// <summary>
        /// Receives every forwarded event and is set once in the constructor. It must not be null,
        /// or each handler throws NullReferenceException on its Raise call.
        /// </summary>
        private AxAdvIntensity parent;

        public AxAdvIntensityEventMulticaster(AxAdvIntensity parent)
        {
            this.parent = parent;
        }

        public virtual void MouseUp(short button, short shift, int x, int y)
        {
            _IAdvIntensityGraphEvents_MouseUpEvent e = new _IAdvIntensityGraphEvents_MouseUpEvent((short) button, (short) shift, (int) x, (int) y);
            // The parent is passed as sender, so subscribers see the control rather than this
            // relay object.
            parent.RaiseOnMouseUpEvent(parent, e);
        }


        public virtual void MouseMove(short button, short shift, int x, int y)
        {
            _IAdvIntensityGraphEvents_MouseMoveEvent e = new _IAdvIntensityGraphEvents_MouseMoveEvent((short) button, (short) shift, (int) x, (int) y);
            parent.RaiseOnMouseMoveEvent(parent, e);
        }


        public virtual void MouseDown(short button, short shift, int x, int y)
        {
            _IAdvIntensityGraphEvents_MouseDownEvent e = new _IAdvIntensityGraphEvents_MouseDownEvent((short) button, (short) shift, (int) x, (int) y);
            parent.RaiseOnMouseDownEvent(parent, e);
        }


        public virtual void KeyUp(short keyCode, short shift)
        {
            _IAdvIntensityGraphEvents_KeyUpEvent e = new _IAdvIntensityGraphEvents_KeyUpEvent((short) keyCode, (short) shift);
            parent.RaiseOnKeyUpEvent(parent, e);
        }


        public virtual void KeyPress(short keyAscii)
        {
            _IAdvIntensityGraphEvents_KeyPressEvent e = new _IAdvIntensityGraphEvents_KeyPressEvent((short) keyAscii);
            parent.RaiseOnKeyPressEvent(parent, e);
        }


        public virtual void KeyDown(short keyCode, short shift)
        {
            _IAdvIntensityGraphEvents_KeyDownEvent e = new _IAdvIntensityGraphEvents_KeyDownEvent((short) keyCode, (short) shift);
            parent.RaiseOnKeyDownEvent(parent, e);
        }


        public virtual void DblClick()
        {
            // Double-click and click carry no data, so a new empty EventArgs is raised each time.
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
            // The error code and message go to subscribers unchanged, and nothing is returned to
            // the caller.
            _IAdvIntensityGraphEvents_ErrorEvent e = new _IAdvIntensityGraphEvents_ErrorEvent((short) errorCode, (string) errorMessage);
            parent.RaiseOnError(parent, e);
        }


        public virtual void MapMouseMove(short button, short shift, ref object xPos, ref object yPos, ref object zPos)
        {
            // The three positions go into the args object as object values, where subscribers can
            // read or replace them during the raise.
            _IAdvIntensityGraphEvents_MapMouseMoveEvent e = new _IAdvIntensityGraphEvents_MapMouseMoveEvent((short) button, (short) shift, (object) xPos, (object) yPos, (object) zPos);
            parent.RaiseOnMapMouseMove(parent, e);
            // These copies must follow the raise so that subscriber changes flow back through the
            // ref parameters. If the args object keeps what it was given, and no handler alters
            // it, the caller gets its own values back, e.g. xPos 3.5 in, 3.5 out.
            xPos = e.xPos;
            yPos = e.yPos;
            zPos = e.zPos;
        }


        public virtual void MapMouseUp(short button, short shift, ref object xPos, ref object yPos, ref object zPos)
        {
            _IAdvIntensityGraphEvents_MapMouseUpEvent e = new _IAdvIntensityGraphEvents_MapMouseUpEvent((short) button, (short) shift, (object) xPos, (object) yPos, (object) zPos);
            parent.RaiseOnMapMouseUp(parent, e);
            // Same write-back as in MapMouseMove: positions left in the args object by subscribers
            // are returned through the ref parameters.
            xPos = e.xPos;
            yPos = e.yPos;
            zPos = e.zPos;
        }


        public virtual void MapMouseDown(short button, short shift, ref object xPos, ref object yPos, ref object zPos)
        {
            _IAdvIntensityGraphEvents_MapMouseDownEvent e = new _IAdvIntensityGraphEvents_MapMouseDownEvent((short) button, (short) shift, (object) xPos, (object) yPos, (object) zPos);
            parent.RaiseOnMapMouseDown(parent, e);
            // Write-back for the mouse-down case, done after the raise for the same reason.
            xPos = e.xPos;
            yPos = e.yPos;
            zPos = e.zPos;
        }


        public virtual void MapAreaMouseMove(short button, short shift, ref object xPos, ref object yPos)
        {
            // Map-area events carry only x and y positions, so there is no zPos to pass or return.
            _IAdvIntensityGraphEvents_MapAreaMouseMoveEvent e = new _IAdvIntensityGraphEvents_MapAreaMouseMoveEvent((short) button, (short) shift, (object) xPos, (object) yPos);
            parent.RaiseOnMapAreaMouseMove(parent, e);
            xPos = e.xPos;
            yPos = e.yPos;
        }


        public virtual void MapAreaMouseUp(short button, short shift, ref object xPos, ref object yPos)
        {
            _IAdvIntensityGraphEvents_MapAreaMouseUpEvent e = new _IAdvIntensityGraphEvents_MapAreaMouseUpEvent((short) button, (short) shift, (object) xPos, (object) yPos);
            parent.RaiseOnMapAreaMouseUp(parent, e);
            // Only xPos and yPos are written back, matching the two-position args object.
            xPos = e.xPos;
            yPos = e.yPos;
        }


        public virtual void MapAreaMouseDown(short button, short shift, ref object xPos, ref object yPos)
        {
            _IAdvIntensityGraphEvents_MapAreaMouseDownEvent e = new _IAdvIntensityGraphEvents_MapAreaMouseDownEvent((short) button, (short) shift, (object) xPos, (object) yPos);
            parent.RaiseOnMapAreaMouseDown(parent, e);
            // This is the last write-back, following the same rule: the assignments happen after
            // the raise, so handler changes are not lost.
            xPos = e.xPos;
            yPos = e.yPos;
        }
    }
}
