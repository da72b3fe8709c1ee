namespace AxADVADJUSTERLib
{
    using System;
    using System.ComponentModel;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using System.Windows.Forms;

    /// <summary>
    /// Windows Forms host for the knob control with this class id; the id here must match the one
    /// passed to the base constructor.
    /// </summary>
    [AxHost.ClsidAttribute("{b60329af-8260-4180-862d-8dffe254bc30}"), DefaultEvent("PointerValueChanged"), DesignTimeVisible(true)]
    public class AxAdvKnob : AxHost
    {
        /// <summary>
        /// Null until AttachInterfaces succeeds; every member below checks it and throws
        /// InvalidActiveXStateException rather than calling through a null reference.
        /// </summary>
        private ADVADJUSTERLib.IAdvKnob ocx;
        private AxAdvKnobEventMulticaster eventMulticaster;
        private AxHost.ConnectionPointCookie cookie;
        private _IAdvKnobEvents_PointerValueChangedEventHandler pointerValueChangedEvent;

        public AxAdvKnob() :
                base("b60329af-8260-4180-862d-8dffe254bc30")
        {
            base.SetAboutBoxDelegate(new AboutBoxDelegate(this.AboutBox));
        }

        /// <summary>
        /// The value of the knob's first pointer, a VARIANT.
        /// </summary>
        [DispId(1)]
        public virtual object Value
        {
            get
            {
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
                this.ocx.Value = value;
            }
        }

        public event _IAdvKnobEvents_PointerValueChangedEventHandler PointerValueChanged
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.pointerValueChangedEvent = ((_IAdvKnobEvents_PointerValueChangedEventHandler)(System.Delegate.Combine(this.pointerValueChangedEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.pointerValueChangedEvent = ((_IAdvKnobEvents_PointerValueChangedEventHandler)(System.Delegate.Remove(this.pointerValueChangedEvent, value)));
            }
        }

        public virtual void AboutBox()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("AboutBox", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AboutBox();
        }

        protected override void CreateSink()
        {
            try
            {
                this.eventMulticaster = new AxAdvKnobEventMulticaster(this);
                this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(ADVADJUSTERLib._IAdvKnobEvents));
            }
            catch (System.Exception)
            {
            }
        }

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

        protected override void AttachInterfaces()
        {
            try
            {
                this.ocx = ((ADVADJUSTERLib.IAdvKnob)(this.GetOcx()));
            }
            catch (System.Exception)
            {
            }
        }

        internal void RaiseOnPointerValueChanged(object sender, _IAdvKnobEvents_PointerValueChangedEvent e)
        {
            if ((this.pointerValueChangedEvent != null))
            {
                this.pointerValueChangedEvent(sender, e);
            }
        }
    }

    /// <summary>
    /// Handler for the knob's pointer-value event; e.value may be replaced by the handler.
    /// </summary>
    public delegate void _IAdvKnobEvents_PointerValueChangedEventHandler(object sender, _IAdvKnobEvents_PointerValueChangedEvent e);

    /// <summary>
    /// Arguments for the knob's pointer-value event: which pointer turned and its new value.
    /// </summary>
    public class _IAdvKnobEvents_PointerValueChangedEvent
    {
        public int pointer;
        public object value;

        public _IAdvKnobEvents_PointerValueChangedEvent(int pointer, object value)
        {
            this.pointer = pointer;
            this.value = value;
        }
    }

    /// <summary>
    /// Receives the knob's event calls and forwards them to the parent's handlers, with the parent
    /// as sender.
    /// </summary>
    public class AxAdvKnobEventMulticaster : ADVADJUSTERLib._IAdvKnobEvents
    {
        private AxAdvKnob parent;

        public AxAdvKnobEventMulticaster(AxAdvKnob parent)
        {
            this.parent = parent;
        }

        public virtual void PointerValueChanged(int pointer, ref object value)
        {
            _IAdvKnobEvents_PointerValueChangedEvent e = new _IAdvKnobEvents_PointerValueChangedEvent(pointer, value);
            this.parent.RaiseOnPointerValueChanged(this.parent, e);
            value = ((object)(e.value));
        }

        /// <summary>
        /// The wrapper offers no mouse, click or error events of the control, so these calls have
        /// no handler to reach.
        /// </summary>
        public virtual void MouseUp(short button, short shift, int x, int y)
        {
        }

        public virtual void MouseMove(short button, short shift, int x, int y)
        {
        }

        public virtual void MouseDown(short button, short shift, int x, int y)
        {
        }

        public virtual void DblClick()
        {
        }

        public virtual void Click()
        {
        }

        public virtual void Error(short number, string description)
        {
        }
    }
}
