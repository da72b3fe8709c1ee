/*
 * Declares the COM event surface of the knob and slider controls and the .NET pieces that expose
 * it. The dispatch-only event interfaces give each event a DispId by which the controls fire it.
 * Matching delegates carry the same parameters to .NET handlers, and the _Event interfaces pair an
 * add_ with a remove_ for each event. The coclass interfaces join each control interface with its
 * events, and the class parts declare members the runtime implements. Each event provider's
 * finalizer calls Cleanup, which unadvises the sinks that provider still holds.
 */
namespace ADVADJUSTERLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The knob's events. Dispatch-only (InterfaceType 2): the ids of the mouse and click events are
    /// the standard ones; the id here is the one the event provider looks the connection point up by.
    /// </summary>
    [ComImport]
    [Guid("78884707-B339-4DF9-81E6-40593C20FAF6")]
    [TypeLibType((short)4096)]
    [InterfaceType((short)2)]
    public interface _IAdvKnobEvents
    {
        /// <summary>
        /// Because the interface is dispatch-only, the control fires each event through IDispatch
        /// by this DispId, not by method order. Changing an id stops that event from reaching the
        /// sink, while reordering the methods changes nothing.
        /// </summary>
        [DispId(-607)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void MouseUp(short button, short shift, int x, int y);
        [DispId(-606)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void MouseMove(short button, short shift, int x, int y);
        /// <summary>
        /// Button and shift arrive as shorts and x and y as ints, in the same order as the delegate
        /// parameters below.
        /// </summary>
        [DispId(-605)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void MouseDown(short button, short shift, int x, int y);
        [DispId(-601)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DblClick();
        [DispId(-600)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Click();
        /// <summary>
        /// -608 is the standard OLE error-event id; the number arrives as a short and the
        /// description as a BSTR.
        /// </summary>
        [DispId(-608)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Error(short number, [MarshalAs(UnmanagedType.BStr)] string description);
        /// <summary>
        /// Id 1 is the control's own event id rather than a standard one. The pointer arrives as an
        /// int and the value as a VARIANT passed by reference.
        /// </summary>
        [DispId(1)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void PointerValueChanged(int pointer, [MarshalAs(UnmanagedType.Struct)] ref object value);
    }

    /// <summary>
    /// The slider's events: the same methods as the knob's, under the slider's own interface id.
    /// </summary>
    [ComImport]
    [Guid("3D196990-7401-4C98-9DBB-29F556AB67E0")]
    [TypeLibType((short)4096)]
    [InterfaceType((short)2)]
    public interface _IAdvSliderEvents
    {
        /// <summary>
        /// The slider's events repeat the knob's DispIds one for one, so both controls fire the
        /// same ids; only the interface Guid tells the two event interfaces apart.
        /// </summary>
        [DispId(-607)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void MouseUp(short button, short shift, int x, int y);
        [DispId(-606)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void MouseMove(short button, short shift, int x, int y);
        [DispId(-605)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void MouseDown(short button, short shift, int x, int y);
        [DispId(-601)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DblClick();
        [DispId(-600)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Click();
        [DispId(-608)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Error(short number, [MarshalAs(UnmanagedType.BStr)] string description);
        /// <summary>
        /// PointerValueChanged keeps id 1 here too, with the same by-reference VARIANT value.
        /// </summary>
        [DispId(1)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void PointerValueChanged(int pointer, [MarshalAs(UnmanagedType.Struct)] ref object value);
    }

    /// <summary>
    /// ComVisible(false) keeps these delegates out of COM. Each delegate's parameters line up, in
    /// order and type, with the event method of the same name, so an incoming event's arguments can
    /// be handed straight to the handler.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IAdvKnobEvents_MouseUpEventHandler(short button, short shift, int x, int y);

    [ComVisible(false)]
    public delegate void _IAdvKnobEvents_MouseMoveEventHandler(short button, short shift, int x, int y);

    [ComVisible(false)]
    public delegate void _IAdvKnobEvents_MouseDownEventHandler(short button, short shift, int x, int y);

    [ComVisible(false)]
    public delegate void _IAdvKnobEvents_DblClickEventHandler();

    [ComVisible(false)]
    public delegate void _IAdvKnobEvents_ClickEventHandler();

    /// <summary>
    /// The description keeps its BSTR marshalling, matching the event method it mirrors.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IAdvKnobEvents_ErrorEventHandler(short number, [MarshalAs(UnmanagedType.BStr)] string description);

    /// <summary>
    /// The value stays a ref parameter, as in the event method, so the handler receives the same
    /// by-reference VARIANT argument.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IAdvKnobEvents_PointerValueChangedEventHandler(int pointer, [MarshalAs(UnmanagedType.Struct)] ref object value);

    /// <summary>
    /// The slider's delegates copy the knob's signatures but are distinct types. A knob handler
    /// delegate therefore cannot be passed to a slider add_ method without being wrapped in a
    /// slider delegate.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IAdvSliderEvents_MouseUpEventHandler(short button, short shift, int x, int y);

    [ComVisible(false)]
    public delegate void _IAdvSliderEvents_MouseMoveEventHandler(short button, short shift, int x, int y);

    [ComVisible(false)]
    public delegate void _IAdvSliderEvents_MouseDownEventHandler(short button, short shift, int x, int y);

    [ComVisible(false)]
    public delegate void _IAdvSliderEvents_DblClickEventHandler();

    [ComVisible(false)]
    public delegate void _IAdvSliderEvents_ClickEventHandler();

    [ComVisible(false)]
    public delegate void _IAdvSliderEvents_ErrorEventHandler(short number, [MarshalAs(UnmanagedType.BStr)] string description);

    [ComVisible(false)]
    public delegate void _IAdvSliderEvents_PointerValueChangedEventHandler(int pointer, [MarshalAs(UnmanagedType.Struct)] ref object value);

    /// <summary>
    /// The knob's events as .NET events, in the add_/remove_ form the event provider implements.
    /// </summary>
    [ComVisible(false)]
    public interface _IAdvKnobEvents_Event
    {
        /// <summary>
        /// Each event has an add_ and a remove_ that take the same delegate type. To stop receiving
        /// an event, pass remove_ the handler that was given to add_.
        /// </summary>
        void add_MouseUp(_IAdvKnobEvents_MouseUpEventHandler handler);
        void remove_MouseUp(_IAdvKnobEvents_MouseUpEventHandler handler);
        void add_MouseMove(_IAdvKnobEvents_MouseMoveEventHandler handler);
        void remove_MouseMove(_IAdvKnobEvents_MouseMoveEventHandler handler);
        void add_MouseDown(_IAdvKnobEvents_MouseDownEventHandler handler);
        void remove_MouseDown(_IAdvKnobEvents_MouseDownEventHandler handler);
        void add_DblClick(_IAdvKnobEvents_DblClickEventHandler handler);
        void remove_DblClick(_IAdvKnobEvents_DblClickEventHandler handler);
        void add_Click(_IAdvKnobEvents_ClickEventHandler handler);
        void remove_Click(_IAdvKnobEvents_ClickEventHandler handler);
        void add_Error(_IAdvKnobEvents_ErrorEventHandler handler);
        void remove_Error(_IAdvKnobEvents_ErrorEventHandler handler);
        /// <summary>
        /// The value parameter of these handlers is a ref object, so a handler method must declare
        /// it ref as well.
        /// </summary>
        void add_PointerValueChanged(_IAdvKnobEvents_PointerValueChangedEventHandler handler);
        void remove_PointerValueChanged(_IAdvKnobEvents_PointerValueChangedEventHandler handler);
    }

    /// <summary>
    /// The slider's events as .NET events, in the add_/remove_ form the event provider implements.
    /// </summary>
    [ComVisible(false)]
    public interface _IAdvSliderEvents_Event
    {
        /// <summary>
        /// These are the same pairs as the knob's, typed with the slider's delegates.
        /// </summary>
        void add_MouseUp(_IAdvSliderEvents_MouseUpEventHandler handler);
        void remove_MouseUp(_IAdvSliderEvents_MouseUpEventHandler handler);
        void add_MouseMove(_IAdvSliderEvents_MouseMoveEventHandler handler);
        void remove_MouseMove(_IAdvSliderEvents_MouseMoveEventHandler handler);
        void add_MouseDown(_IAdvSliderEvents_MouseDownEventHandler handler);
        void remove_MouseDown(_IAdvSliderEvents_MouseDownEventHandler handler);
        void add_DblClick(_IAdvSliderEvents_DblClickEventHandler handler);
        void remove_DblClick(_IAdvSliderEvents_DblClickEventHandler handler);
        void add_Click(_IAdvSliderEvents_ClickEventHandler handler);
        void remove_Click(_IAdvSliderEvents_ClickEventHandler handler);
        void add_Error(_IAdvSliderEvents_ErrorEventHandler handler);
        void remove_Error(_IAdvSliderEvents_ErrorEventHandler handler);
        void add_PointerValueChanged(_IAdvSliderEvents_PointerValueChangedEventHandler handler);
        void remove_PointerValueChanged(_IAdvSliderEvents_PointerValueChangedEventHandler handler);
    }

    /// <summary>
    /// The knob as a creatable type: its interface and its events, made through AdvKnobClass.
    /// </summary>
    [ComImport]
    [Guid("B54EC3CD-4F1E-4727-86B3-0068C8A2A4E7")]
    [CoClass(typeof(AdvKnobClass))]
    public interface AdvKnob : IAdvKnob, _IAdvKnobEvents_Event
    {
    }

    /// <summary>
    /// The slider as a creatable type: its interface and its events, made through AdvSliderClass.
    /// </summary>
    [ComImport]
    [Guid("74BED3EC-C812-41C5-B5F6-AE05B826D84E")]
    [CoClass(typeof(AdvSliderClass))]
    public interface AdvSlider : IAdvSlider, _IAdvSliderEvents_Event
    {
    }

    /// <summary>
    /// The tick marks of an axis: how the scale is divided (DivisionType), the major and minor
    /// division (a count or a unit, as DivisionType says) and their colours. The graph's axes
    /// (AdvGraphLib.IAdvAxis.Ticks) use this same interface. Its interface id is this project's own.
    /// </summary>
    [ComImport]
    [Guid("6F1D2C3A-5B0E-4E53-9C47-1A8B2D7E4F60")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IAdvTicks
    {
        /// <summary>
        /// DispIds 1 to 5 bind each property through IDispatch. DivisionType is an AdvDivisionType,
        /// which crosses as its integer value.
        /// </summary>
        [DispId(1)]
        AdvDivisionType DivisionType { [DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        /// <summary>
        /// Major and Minor are VARIANTs, so one property can hold a count or a unit size of any
        /// numeric type, read as DivisionType directs.
        /// </summary>
        [DispId(2)]
        object Major { [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Struct)] get; [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, MarshalAs(UnmanagedType.Struct)] set; }
        [DispId(3)]
        object Minor { [DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Struct)] get; [DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, MarshalAs(UnmanagedType.Struct)] set; }
        /// <summary>
        /// The tick colours are OLE_COLOR values held in a uint, the same form as the caption
        /// colours.
        /// </summary>
        [DispId(4)]
        [ComAliasName("stdole.OLE_COLOR")]
        uint MajorTicksColor { [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: ComAliasName("stdole.OLE_COLOR")] get; [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, ComAliasName("stdole.OLE_COLOR")] set; }
        [DispId(5)]
        [ComAliasName("stdole.OLE_COLOR")]
        uint MinorTicksColor { [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: ComAliasName("stdole.OLE_COLOR")] get; [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, ComAliasName("stdole.OLE_COLOR")] set; }
    }

    /// <summary>
    /// The members that AdvKnobClass takes from the properties and events added to its interfaces.
    /// </summary>
    public partial class AdvKnobClass
    {
        /// <summary>
        /// Value uses DispId 1, as the slider's does. The runtime supplies the body of each extern
        /// member here and forwards the call to the COM object.
        /// </summary>
        public virtual extern object Value { [MethodImpl(MethodImplOptions.InternalCall), DispId(1)] [return: MarshalAs(UnmanagedType.Struct)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1)] [param: In, MarshalAs(UnmanagedType.Struct)] set; }
        /// <summary>
        /// For a ComImport class that lists _IAdvKnobEvents as its event source, the runtime routes
        /// these add_ and remove_ calls to the event provider for that interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void add_MouseUp(_IAdvKnobEvents_MouseUpEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void remove_MouseUp(_IAdvKnobEvents_MouseUpEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void add_MouseMove(_IAdvKnobEvents_MouseMoveEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void remove_MouseMove(_IAdvKnobEvents_MouseMoveEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void add_MouseDown(_IAdvKnobEvents_MouseDownEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void remove_MouseDown(_IAdvKnobEvents_MouseDownEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void add_DblClick(_IAdvKnobEvents_DblClickEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void remove_DblClick(_IAdvKnobEvents_DblClickEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void add_Click(_IAdvKnobEvents_ClickEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void remove_Click(_IAdvKnobEvents_ClickEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void add_Error(_IAdvKnobEvents_ErrorEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void remove_Error(_IAdvKnobEvents_ErrorEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void add_PointerValueChanged(_IAdvKnobEvents_PointerValueChangedEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void remove_PointerValueChanged(_IAdvKnobEvents_PointerValueChangedEventHandler handler);
    }

    /// <summary>
    /// The members that AdvSliderClass takes from the properties and events added to its interfaces.
    /// </summary>
    public partial class AdvSliderClass
    {
        /// <summary>
        /// Value, Minimum and Maximum are VARIANTs under DispIds 1 to 3, so the slider's range and
        /// position can be any numeric type the control accepts.
        /// </summary>
        public virtual extern object Value { [MethodImpl(MethodImplOptions.InternalCall), DispId(1)] [return: MarshalAs(UnmanagedType.Struct)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1)] [param: In, MarshalAs(UnmanagedType.Struct)] set; }
        public virtual extern object Minimum { [MethodImpl(MethodImplOptions.InternalCall), DispId(2)] [return: MarshalAs(UnmanagedType.Struct)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(2)] [param: In, MarshalAs(UnmanagedType.Struct)] set; }
        public virtual extern object Maximum { [MethodImpl(MethodImplOptions.InternalCall), DispId(3)] [return: MarshalAs(UnmanagedType.Struct)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(3)] [param: In, MarshalAs(UnmanagedType.Struct)] set; }
        /// <summary>
        /// Caption here is a plain BSTR property at DispId 4; the caption object with colours and
        /// font comes through GetCaption.
        /// </summary>
        public virtual extern string Caption { [MethodImpl(MethodImplOptions.InternalCall), DispId(4)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(4)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// Axis and Pointers have getters only, so callers change the scale and the pointers
        /// through the returned interfaces rather than by replacing them.
        /// </summary>
        public virtual extern IAdvAxis Axis { [MethodImpl(MethodImplOptions.InternalCall), DispId(5)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        public virtual extern IAdvPointers Pointers { [MethodImpl(MethodImplOptions.InternalCall), DispId(6)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// Slider handlers are routed the same way as the knob's, to the provider for the
        /// _IAdvSliderEvents interface named in the class's ComSourceInterfaces.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void add_MouseUp(_IAdvSliderEvents_MouseUpEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void remove_MouseUp(_IAdvSliderEvents_MouseUpEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void add_MouseMove(_IAdvSliderEvents_MouseMoveEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void remove_MouseMove(_IAdvSliderEvents_MouseMoveEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void add_MouseDown(_IAdvSliderEvents_MouseDownEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void remove_MouseDown(_IAdvSliderEvents_MouseDownEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void add_DblClick(_IAdvSliderEvents_DblClickEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void remove_DblClick(_IAdvSliderEvents_DblClickEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void add_Click(_IAdvSliderEvents_ClickEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void remove_Click(_IAdvSliderEvents_ClickEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void add_Error(_IAdvSliderEvents_ErrorEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void remove_Error(_IAdvSliderEvents_ErrorEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void add_PointerValueChanged(_IAdvSliderEvents_PointerValueChangedEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall)] public virtual extern void remove_PointerValueChanged(_IAdvSliderEvents_PointerValueChangedEventHandler handler);
    }

    internal sealed partial class _IAdvKnobEvents_EventProvider
    {
        /// <summary>
        /// This is the last chance to disconnect when handlers were never removed. The finalizer
        /// goes through Cleanup, so it takes the same lock as any other cleanup of this provider.
        /// </summary>
        ~_IAdvKnobEvents_EventProvider()
        {
            Cleanup();
        }

        /// <summary>
        /// Unadvises every sink still connected and lets the connection point go.
        /// </summary>
        private void Cleanup()
        {
            // Locking on the provider serialises Cleanup with other code that locks the same
            // object, so the sink list and the connection point are read together.
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    return;
                }
                // Each sink's cookie identifies its advise on the connection point; unadvising
                // that cookie stops the control from calling the sink.
                foreach (_IAdvKnobEvents_SinkHelper sink in m_aEventSinkHelpers)
                {
                    m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                }
                // Clearing both fields after the loop makes any later Cleanup return at the null
                // check above.
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }

    internal sealed partial class _IAdvSliderEvents_EventProvider
    {
        /// <summary>
        /// The slider's provider follows the same steps over _IAdvSliderEvents_SinkHelper entries.
        /// </summary>
        ~_IAdvSliderEvents_EventProvider()
        {
            Cleanup();
        }

        /// <summary>
        /// Unadvises every sink still connected and lets the connection point go.
        /// </summary>
        private void Cleanup()
        {
            lock (this)
            {
                // For example, a provider whose sinks were already unadvised has a null connection
                // point, so Cleanup returns at once instead of unadvising the same cookies twice.
                if (m_ConnectionPoint == null)
                {
                    return;
                }
                foreach (_IAdvSliderEvents_SinkHelper sink in m_aEventSinkHelpers)
                {
                    m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                }
                // The connection point is dropped only after every sink in the list has been
                // unadvised through it.
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }
}
