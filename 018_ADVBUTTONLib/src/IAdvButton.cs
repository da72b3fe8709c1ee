/*
 * Declares the .NET view of a COM button control and its image companion, so managed code can
 * create them, read and write the button's Boolean Value, and attach handlers to its events. The
 * AdvButton and AdvImage interfaces carry ComImport, a Guid and a CoClass attribute, so `new` on
 * either one builds the matching coclass. AdvButton joins IAdvButton with the add_/remove_ event
 * interface, and AdvButtonClass gives those same members extern bodies that the runtime supplies
 * at call time. When the event provider is finalized it runs Cleanup, which locks the provider,
 * unadvises each stored sink cookie, and then drops the connection point and the sink list.
 */
namespace ADVBUTTONLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The button's property that AxAdvButton forwards: its two-state value (Enabled is the host's).
    /// </summary>
    public partial interface IAdvButton
    {
        /// <summary>
        /// A plain bool on the managed side; in a COM interface its default marshalling is
        /// VARIANT_BOOL, so true and false cross to the control in that form.
        /// </summary>
        bool Value { get; set; }
    }

    /// <summary>
    /// The button's coclass interface: the default interface and its events, as the class exposes them.
    /// </summary>
    [Guid("91430C1A-8DCF-4CA2-B00E-55189453C31B")]
    [CoClass(typeof(AdvButtonClass))]
    [ComImport()]
    public interface AdvButton : IAdvButton, _IAdvButtonEvents_Event
    {
    }

    /// <summary>
    /// The image control's coclass interface.
    /// </summary>
    [Guid("fc0e37af-24a9-40d5-9a8c-368b4740dc99")]
    [CoClass(typeof(AdvImageClass))]
    [ComImport()]
    public interface AdvImage : IAdvImage
    {
    }

    /// <summary>
    /// The button's events as .NET events, in the add_/remove_ form the event provider implements.
    /// </summary>
    [ComVisible(false)]
    public interface _IAdvButtonEvents_Event
    {
        /// <summary>
        /// There are eleven events, each with an add_ and a remove_ method typed to its own
        /// delegate, so the compiler rejects a handler meant for a different event even when the
        /// signatures look alike.
        /// </summary>
        void add_ValueChanged(_IAdvButtonEvents_ValueChangedEventHandler handler);
        void remove_ValueChanged(_IAdvButtonEvents_ValueChangedEventHandler handler);
        void add_ObjectPositionChange(_IAdvButtonEvents_ObjectPositionChangeEventHandler handler);
        void remove_ObjectPositionChange(_IAdvButtonEvents_ObjectPositionChangeEventHandler handler);
        void add_Error(_IAdvButtonEvents_ErrorEventHandler handler);
        void remove_Error(_IAdvButtonEvents_ErrorEventHandler handler);
        void add_Click(_IAdvButtonEvents_ClickEventHandler handler);
        void remove_Click(_IAdvButtonEvents_ClickEventHandler handler);
        void add_DblClick(_IAdvButtonEvents_DblClickEventHandler handler);
        void remove_DblClick(_IAdvButtonEvents_DblClickEventHandler handler);
        void add_KeyDown(_IAdvButtonEvents_KeyDownEventHandler handler);
        void remove_KeyDown(_IAdvButtonEvents_KeyDownEventHandler handler);
        void add_KeyPress(_IAdvButtonEvents_KeyPressEventHandler handler);
        void remove_KeyPress(_IAdvButtonEvents_KeyPressEventHandler handler);
        void add_KeyUp(_IAdvButtonEvents_KeyUpEventHandler handler);
        void remove_KeyUp(_IAdvButtonEvents_KeyUpEventHandler handler);
        void add_MouseDown(_IAdvButtonEvents_MouseDownEventHandler handler);
        void remove_MouseDown(_IAdvButtonEvents_MouseDownEventHandler handler);
        void add_MouseMove(_IAdvButtonEvents_MouseMoveEventHandler handler);
        void remove_MouseMove(_IAdvButtonEvents_MouseMoveEventHandler handler);
        void add_MouseUp(_IAdvButtonEvents_MouseUpEventHandler handler);
        void remove_MouseUp(_IAdvButtonEvents_MouseUpEventHandler handler);
    }

    /// <summary>
    /// The coclass's share of the members above, forwarded to the COM object like the others.
    /// </summary>
    public partial class AdvButtonClass
    {
        /// <summary>
        /// extern together with MethodCodeType.Runtime means there is no managed body: the runtime
        /// generates the getter and setter and routes them to the COM object, and a failing HRESULT
        /// from the control reaches the caller as an exception.
        /// </summary>
        public virtual extern bool Value { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }

        /// <summary>
        /// The event methods are extern in the same way and keep the exact names and delegate types
        /// declared in _IAdvButtonEvents_Event, one add_/remove_ pair per event.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void add_ValueChanged(_IAdvButtonEvents_ValueChangedEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void remove_ValueChanged(_IAdvButtonEvents_ValueChangedEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void add_ObjectPositionChange(_IAdvButtonEvents_ObjectPositionChangeEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void remove_ObjectPositionChange(_IAdvButtonEvents_ObjectPositionChangeEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void add_Error(_IAdvButtonEvents_ErrorEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void remove_Error(_IAdvButtonEvents_ErrorEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void add_Click(_IAdvButtonEvents_ClickEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void remove_Click(_IAdvButtonEvents_ClickEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void add_DblClick(_IAdvButtonEvents_DblClickEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void remove_DblClick(_IAdvButtonEvents_DblClickEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void add_KeyDown(_IAdvButtonEvents_KeyDownEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void remove_KeyDown(_IAdvButtonEvents_KeyDownEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void add_KeyPress(_IAdvButtonEvents_KeyPressEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void remove_KeyPress(_IAdvButtonEvents_KeyPressEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void add_KeyUp(_IAdvButtonEvents_KeyUpEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void remove_KeyUp(_IAdvButtonEvents_KeyUpEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void add_MouseDown(_IAdvButtonEvents_MouseDownEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void remove_MouseDown(_IAdvButtonEvents_MouseDownEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void add_MouseMove(_IAdvButtonEvents_MouseMoveEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void remove_MouseMove(_IAdvButtonEvents_MouseMoveEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void add_MouseUp(_IAdvButtonEvents_MouseUpEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void remove_MouseUp(_IAdvButtonEvents_MouseUpEventHandler handler);
    }

    internal sealed partial class _IAdvButtonEvents_EventProvider
    {
        /// <summary>
        /// Runs on the finalizer thread when the provider is collected, and goes through Cleanup so
        /// that the same lock and null check apply as for any other caller.
        /// </summary>
        ~_IAdvButtonEvents_EventProvider()
        {
            Cleanup();
        }

        /// <summary>
        /// Unadvises every sink still connected and lets the connection point go.
        /// </summary>
        private void Cleanup()
        {
            // The lock is taken on the provider instance itself, and Enter comes before the try,
            // so the Exit in finally only runs once the lock is actually held.
            System.Threading.Monitor.Enter(this);
            try
            {
                // The end of this method sets the connection point to null, so a second Cleanup
                // stops here; the return inside the try still passes through finally, so the lock
                // is released.
                if (m_ConnectionPoint == null)
                {
                    return;
                }
                foreach (_IAdvButtonEvents_SinkHelper helper in m_aEventSinkHelpers)
                {
                    // Each helper's m_dwCookie is the value passed to Unadvise to disconnect that
                    // one sink; if Unadvise throws, the loop stops and both fields below keep
                    // their current values.
                    m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                }
                // Clearing the connection point and the sink list only after every cookie is
                // unadvised means any later Cleanup returns at the null check instead of
                // unadvising the same cookies again.
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
            finally
            {
                // This runs on every path, including the early return and an exception from
                // Unadvise, so the provider never stays locked.
                System.Threading.Monitor.Exit(this);
            }
        }
    }
}
