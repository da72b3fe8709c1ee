/*
 * Hosts the slider control in Windows Forms and forwards its properties and its one event. Every
 * property and AboutBox goes through the control interface held in ocx, after checking that the
 * control exists. Once the base has created the control, it calls AttachInterfaces, which casts
 * the control into ocx, and then CreateSink, which connects a multicaster. When the control calls
 * PointerValueChanged on the multicaster, the multicaster wraps the arguments and raises this
 * wrapper's event with the wrapper as sender. It then hands whatever value the handler left back
 * to the control. DetachSink drops that connection again.
 */
namespace AxADVADJUSTERLib
{
    using System;
    using System.ComponentModel;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using System.Windows.Forms;

    /// <summary>
    /// Windows Forms host for the slider control with this class id; the id here must match the
    /// one passed to the base constructor.
    /// </summary>
    [AxHost.ClsidAttribute("{576492fc-eb92-4311-a0b4-0a47317f642c}"), DefaultEvent("PointerValueChanged"), DesignTimeVisible(true)]
    public class AxAdvSlider : AxHost
    {
        /// <summary>
        /// Null until AttachInterfaces succeeds; each member tests it first, so a call made too
        /// early fails with the member's name and kind of access instead of a
        /// NullReferenceException.
        /// </summary>
        private ADVADJUSTERLib.IAdvSlider ocx;
        /// <summary>
        /// The sink whose incoming calls raise this wrapper's event; built in CreateSink and handed
        /// to the cookie.
        /// </summary>
        private AxAdvSliderEventMulticaster eventMulticaster;
        /// <summary>
        /// Set only if the connection in CreateSink succeeds; if it was never set, Disconnect in
        /// DetachSink throws on null and that catch swallows it.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;
        /// <summary>
        /// Backing delegate for PointerValueChanged; it is null while no handler is attached.
        /// </summary>
        private _IAdvSliderEvents_PointerValueChangedEventHandler pointerValueChangedEvent;

        public AxAdvSlider() :
                base("576492fc-eb92-4311-a0b4-0a47317f642c")
        {
            // Routes the base's about-box request to AboutBox, which throws if the control has not
            // been created yet.
            base.SetAboutBoxDelegate(new AboutBoxDelegate(this.AboutBox));
        }

        /// <summary>
        /// The value of the first pointer, a VARIANT: the control keeps it within the scale.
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

        /// <summary>
        /// The range bounds pass through as VARIANTs, so the control decides their numeric type;
        /// the wrapper does no ordering or type check of its own.
        /// </summary>
        [DispId(2)]
        public virtual object Minimum
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Minimum", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Minimum;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Minimum", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Minimum = value;
            }
        }

        [DispId(3)]
        public virtual object Maximum
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Maximum", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Maximum;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Maximum", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Maximum = value;
            }
        }

        /// <summary>
        /// A plain string passed through to the control unchanged.
        /// </summary>
        [DispId(4)]
        public virtual string Caption
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Caption", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Caption;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Caption", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Caption = value;
            }
        }

        /// <summary>
        /// The scale: its range, labels, discrete steps and ticks. Hidden from designer
        /// serialization, as it is an object of the control and is set up at run time.
        /// </summary>
        [DispId(5), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual ADVADJUSTERLib.IAdvAxis Axis
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Axis", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Axis;
            }
        }

        /// <summary>
        /// Read-only; the wrapper returns the control's pointer collection object exactly as the
        /// control gives it.
        /// </summary>
        [DispId(6), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual ADVADJUSTERLib.IAdvPointers Pointers
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Pointers", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Pointers;
            }
        }

        public event _IAdvSliderEvents_PointerValueChangedEventHandler PointerValueChanged
        {
            // Synchronized locks the wrapper instance during add and remove, so two threads
            // changing handlers at once cannot lose one; Combine and Remove each return a new
            // delegate rather than changing the old one.
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.pointerValueChangedEvent = ((_IAdvSliderEvents_PointerValueChangedEventHandler)(System.Delegate.Combine(this.pointerValueChangedEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.pointerValueChangedEvent = ((_IAdvSliderEvents_PointerValueChangedEventHandler)(System.Delegate.Remove(this.pointerValueChangedEvent, value)));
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

        /// <summary>
        /// Connects the event multicaster to the control's event interface; if that fails the
        /// control works but raises no event.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                this.eventMulticaster = new AxAdvSliderEventMulticaster(this);
                // The type argument names the event interface the connection must use; the
                // multicaster implements it, so the control's calls reach the methods below.
                this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(ADVADJUSTERLib._IAdvSliderEvents));
            }
            catch (System.Exception)
            {
            }
        }

        protected override void DetachSink()
        {
            try
            {
                // Any failure is swallowed, so disposal goes on even when no connection was ever
                // made.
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
                // If the created object is not an IAdvSlider, the cast throws and the catch leaves
                // ocx null; after that, every property and AboutBox throws
                // InvalidActiveXStateException.
                this.ocx = ((ADVADJUSTERLib.IAdvSlider)(this.GetOcx()));
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Called by the multicaster with the wrapper as sender. With no handler attached nothing
        /// runs, and e.value keeps what the control sent, so the control gets its own value back.
        /// </summary>
        internal void RaiseOnPointerValueChanged(object sender, _IAdvSliderEvents_PointerValueChangedEvent e)
        {
            if ((this.pointerValueChangedEvent != null))
            {
                this.pointerValueChangedEvent(sender, e);
            }
        }
    }

    /// <summary>
    /// Handler for the slider's pointer-value event; e.value may be replaced by the handler.
    /// </summary>
    public delegate void _IAdvSliderEvents_PointerValueChangedEventHandler(object sender, _IAdvSliderEvents_PointerValueChangedEvent e);

    /// <summary>
    /// Arguments for the pointer-value event: which pointer moved and its new value.
    /// </summary>
    public class _IAdvSliderEvents_PointerValueChangedEvent
    {
        /// <summary>
        /// The pointer's index exactly as the control reported it; nothing here checks it against
        /// the Pointers collection.
        /// </summary>
        public int pointer;
        public object value;

        public _IAdvSliderEvents_PointerValueChangedEvent(int pointer, object value)
        {
            this.pointer = pointer;
            this.value = value;
        }
    }

    /// <summary>
    /// The sink handed to the connection point; it holds its wrapper in order to raise events on
    /// it.
    /// </summary>
    public class AxAdvSliderEventMulticaster : ADVADJUSTERLib._IAdvSliderEvents
    {
        private AxAdvSlider parent;

        public AxAdvSliderEventMulticaster(AxAdvSlider parent)
        {
            this.parent = parent;
        }

        /// <summary>
        /// Example: the control reports pointer 2 moving to 40, and a handler sets e.value to 35.
        /// On return, value holds 35, so the control receives 35 rather than 40.
        /// </summary>
        public virtual void PointerValueChanged(int pointer, ref object value)
        {
            _IAdvSliderEvents_PointerValueChangedEvent e = new _IAdvSliderEvents_PointerValueChangedEvent(pointer, value);
            this.parent.RaiseOnPointerValueChanged(this.parent, e);
            // Any value a handler assigned to e.value goes back to the control.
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
