/*
 * Two sealed classes implement the _IAdvKnobEvents and _IAdvSliderEvents interfaces and relay each
 * incoming callback, with its arguments unchanged, to a matching public delegate field. A callback
 * whose field is null does nothing. The classes differ only in interface and delegate types, so a
 * change to one usually needs the same change in the other. Neither class attaches itself to
 * anything; its fields are public, so the code that creates a helper fills them in.
 */
namespace ADVADJUSTERLib
{

    /// <summary>
    /// ClassInterfaceType.None keeps COM from generating a class interface, so callers reach this
    /// object only through the implemented event interface.
    /// </summary>
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class _IAdvKnobEvents_SinkHelper : global::ADVADJUSTERLib._IAdvKnobEvents
    {

        /// <summary>
        /// Each delegate field holds at most one handler target chain; assigning replaces it, and
        /// null means the matching callback is ignored.
        /// </summary>
        public _IAdvKnobEvents_MouseUpEventHandler m_MouseUpDelegate;

        public _IAdvKnobEvents_MouseMoveEventHandler m_MouseMoveDelegate;

        public _IAdvKnobEvents_MouseDownEventHandler m_MouseDownDelegate;

        public _IAdvKnobEvents_DblClickEventHandler m_DblClickDelegate;

        public _IAdvKnobEvents_ClickEventHandler m_ClickDelegate;

        public _IAdvKnobEvents_ErrorEventHandler m_ErrorDelegate;

        public _IAdvKnobEvents_PointerValueChangedEventHandler m_PointerValueChangedDelegate;

        /// <summary>
        /// Starts at zero and is not read or written anywhere else in this class; its value is
        /// whatever the owning code stores there.
        /// </summary>
        public int m_dwCookie;

        public void MouseUp(short button, short shift, int x, int y)
        {
            // Without this check, a mouse-up with no handler attached would throw
            // NullReferenceException back into the caller of the interface method.
            if ((this.m_MouseUpDelegate != null))
            {
                this.m_MouseUpDelegate(button, shift, x, y);
            }
        }

        public void MouseMove(short button, short shift, int x, int y)
        {
            if ((this.m_MouseMoveDelegate != null))
            {
                this.m_MouseMoveDelegate(button, shift, x, y);
            }
        }

        public void MouseDown(short button, short shift, int x, int y)
        {
            if ((this.m_MouseDownDelegate != null))
            {
                this.m_MouseDownDelegate(button, shift, x, y);
            }
        }

        public void DblClick()
        {
            if ((this.m_DblClickDelegate != null))
            {
                this.m_DblClickDelegate();
            }
        }

        public void Click()
        {
            if ((this.m_ClickDelegate != null))
            {
                this.m_ClickDelegate();
            }
        }

        public void Error(short number, string description)
        {
            if ((this.m_ErrorDelegate != null))
            {
                this.m_ErrorDelegate(number, description);
            }
        }

        /// <summary>
        /// Because value is passed by ref, the handler may replace it and the caller sees the new
        /// object after return; for example, a handler that assigns 5 leaves value holding 5. With
        /// no handler, value comes back unchanged.
        /// </summary>
        public void PointerValueChanged(int pointer, ref object value)
        {
            if ((this.m_PointerValueChangedDelegate != null))
            {
                this.m_PointerValueChangedDelegate(pointer, ref value);
            }
        }

        /// <summary>
        /// Internal, so only code in this assembly can create a helper; every field is reset
        /// explicitly to its default.
        /// </summary>
        internal _IAdvKnobEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_MouseUpDelegate = null;
            this.m_MouseMoveDelegate = null;
            this.m_MouseDownDelegate = null;
            this.m_DblClickDelegate = null;
            this.m_ClickDelegate = null;
            this.m_ErrorDelegate = null;
            this.m_PointerValueChangedDelegate = null;
        }
    }

    /// <summary>
    /// Same relay as the knob helper, for the slider event interface.
    /// </summary>
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class _IAdvSliderEvents_SinkHelper : global::ADVADJUSTERLib._IAdvSliderEvents
    {

        public _IAdvSliderEvents_MouseUpEventHandler m_MouseUpDelegate;

        public _IAdvSliderEvents_MouseMoveEventHandler m_MouseMoveDelegate;

        public _IAdvSliderEvents_MouseDownEventHandler m_MouseDownDelegate;

        public _IAdvSliderEvents_DblClickEventHandler m_DblClickDelegate;

        public _IAdvSliderEvents_ClickEventHandler m_ClickDelegate;

        public _IAdvSliderEvents_ErrorEventHandler m_ErrorDelegate;

        public _IAdvSliderEvents_PointerValueChangedEventHandler m_PointerValueChangedDelegate;

        public int m_dwCookie;

        public void MouseUp(short button, short shift, int x, int y)
        {
            if ((this.m_MouseUpDelegate != null))
            {
                this.m_MouseUpDelegate(button, shift, x, y);
            }
        }

        public void MouseMove(short button, short shift, int x, int y)
        {
            if ((this.m_MouseMoveDelegate != null))
            {
                this.m_MouseMoveDelegate(button, shift, x, y);
            }
        }

        public void MouseDown(short button, short shift, int x, int y)
        {
            if ((this.m_MouseDownDelegate != null))
            {
                this.m_MouseDownDelegate(button, shift, x, y);
            }
        }

        public void DblClick()
        {
            if ((this.m_DblClickDelegate != null))
            {
                this.m_DblClickDelegate();
            }
        }

        public void Click()
        {
            if ((this.m_ClickDelegate != null))
            {
                this.m_ClickDelegate();
            }
        }

        public void Error(short number, string description)
        {
            if ((this.m_ErrorDelegate != null))
            {
                this.m_ErrorDelegate(number, description);
            }
        }

        /// <summary>
        /// Like the knob version, a handler's assignment to value flows back to the caller.
        /// </summary>
        public void PointerValueChanged(int pointer, ref object value)
        {
            if ((this.m_PointerValueChangedDelegate != null))
            {
                this.m_PointerValueChangedDelegate(pointer, ref value);
            }
        }

        internal _IAdvSliderEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_MouseUpDelegate = null;
            this.m_MouseMoveDelegate = null;
            this.m_MouseDownDelegate = null;
            this.m_DblClickDelegate = null;
            this.m_ClickDelegate = null;
            this.m_ErrorDelegate = null;
            this.m_PointerValueChangedDelegate = null;
        }
    }
}
