/*
 * Declares the graph control's COM event contract and the delegates that carry its events into
 * .NET. It also declares the add_/remove_ interface for the intensity graph's events.
 * _IAdvGraphEvents maps each event to a DispId that the control fires through IDispatch::Invoke.
 * The delegates for the key, click, chart-file, error, annotation and cursor events repeat those
 * signatures, attributes included, so forwarded arguments marshal the same way.
 * _IAdvGraphEvents_Event stays empty, _IAdvIntensityGraphEvents_Event lists fifteen add_/remove_
 * pairs, and the intensity graph's event provider unadvises its sinks from its finalizer.
 */
namespace AdvGraphLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The graph's dispatch-only event interface, as the wrapper's multicaster and the sink helper
    /// implement it. Stock events carry the standard negative ids, as on the intensity graph.
    /// </summary>
    [ComImport, TypeLibType((short) 0x1000), InterfaceType((short) 2), Guid("0002982C-CEB3-47CA-B9CD-DD249BEA4B5E")]
    public interface _IAdvGraphEvents
    {
        /// <summary>
        /// -607 is the OLE stock DISPID_MOUSEUP. The stdole OLE_XPOS_PIXELS and OLE_YPOS_PIXELS
        /// aliases mark x and y as 32-bit pixel coordinates. InternalCall means the method has no
        /// C# body; the runtime's COM interop supplies it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-607)]
        void MouseUp(short button, short shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        /// <summary>
        /// -606 is the stock DISPID_MOUSEMOVE, with the same button, shift and pixel arguments as
        /// MouseUp.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-606)]
        void MouseMove(short button, short shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        /// <summary>
        /// -605 is the stock DISPID_MOUSEDOWN, with the same arguments again.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-605)]
        void MouseDown(short button, short shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        /// <summary>
        /// -604 is the stock DISPID_KEYUP, which passes the key code and the shift state as shorts.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-604)]
        void KeyUp(short keyCode, short shift);
        /// <summary>
        /// -603 is the stock DISPID_KEYPRESS, which passes a single character code as a short
        /// rather than a char.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-603)]
        void KeyPress(short keyAscii);
        /// <summary>
        /// -602 is the stock DISPID_KEYDOWN, with the same arguments as KeyUp.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-602)]
        void KeyDown(short keyCode, short shift);
        /// <summary>
        /// -601 is the stock DISPID_DBLCLICK and -600, below, is DISPID_CLICK. Neither carries
        /// arguments.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-601)]
        void DblClick();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-600)]
        void Click();
        /// <summary>
        /// From here the ids are the control's own, numbered 1 to 16 in declaration order. Dispatch
        /// matches on these numbers, not on method names, so renaming a method keeps it wired but
        /// changing an id does not.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
        void ChartFileFinished(int result);
        /// <summary>
        /// The error number is a short, and the description arrives as a BSTR marshalled to string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
        void Error(short number, [MarshalAs(UnmanagedType.BStr)] string description);
        /// <summary>
        /// x and y are ref VARIANTs, so this signature does not fix their .NET type. A handler must
        /// check or cast them before using them as numbers. The trailing index is a short.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
        void AnnotationMouseMove(short button, short shift, [MarshalAs(UnmanagedType.Struct)] ref object x, [MarshalAs(UnmanagedType.Struct)] ref object y, short index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        void AnnotationMouseUp(short button, short shift, [MarshalAs(UnmanagedType.Struct)] ref object x, [MarshalAs(UnmanagedType.Struct)] ref object y, short index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
        void AnnotationMouseDown(short button, short shift, [MarshalAs(UnmanagedType.Struct)] ref object x, [MarshalAs(UnmanagedType.Struct)] ref object y, short index);
        /// <summary>
        /// Plot events put a short plotIndex and an int pointIndex after the coordinates. A point
        /// index can therefore exceed 32767, the largest short, while a plot index cannot.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
        void PlotMouseMove(short button, short shift, [MarshalAs(UnmanagedType.Struct)] ref object x, [MarshalAs(UnmanagedType.Struct)] ref object y, short plotIndex, int pointIndex);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(7)]
        void PlotMouseUp(short button, short shift, [MarshalAs(UnmanagedType.Struct)] ref object x, [MarshalAs(UnmanagedType.Struct)] ref object y, short plotIndex, int pointIndex);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(8)]
        void PlotMouseDown(short button, short shift, [MarshalAs(UnmanagedType.Struct)] ref object x, [MarshalAs(UnmanagedType.Struct)] ref object y, short plotIndex, int pointIndex);
        /// <summary>
        /// The cursor mouse events take the same arguments as the annotation mouse events, ending
        /// in a short index.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(9)]
        void CursorMouseMove(short button, short shift, [MarshalAs(UnmanagedType.Struct)] ref object x, [MarshalAs(UnmanagedType.Struct)] ref object y, short index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(10)]
        void CursorMouseUp(short button, short shift, [MarshalAs(UnmanagedType.Struct)] ref object x, [MarshalAs(UnmanagedType.Struct)] ref object y, short index);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(11)]
        void CursorMouseDown(short button, short shift, [MarshalAs(UnmanagedType.Struct)] ref object x, [MarshalAs(UnmanagedType.Struct)] ref object y, short index);
        /// <summary>
        /// The plot-area events take only button, shift and the two VARIANT coordinates, with no
        /// index.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(12)]
        void PlotAreaMouseMove(short button, short shift, [MarshalAs(UnmanagedType.Struct)] ref object x, [MarshalAs(UnmanagedType.Struct)] ref object y);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(13)]
        void PlotAreaMouseUp(short button, short shift, [MarshalAs(UnmanagedType.Struct)] ref object x, [MarshalAs(UnmanagedType.Struct)] ref object y);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(14)]
        void PlotAreaMouseDown(short button, short shift, [MarshalAs(UnmanagedType.Struct)] ref object x, [MarshalAs(UnmanagedType.Struct)] ref object y);
        /// <summary>
        /// Here index is an int, not a short as in the annotation mouse events, and there is no
        /// button or shift. A handler written for the mouse events does not fit this signature.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(15)]
        void AnnotationChange(int index, [MarshalAs(UnmanagedType.Struct)] ref object x, [MarshalAs(UnmanagedType.Struct)] ref object y);
        /// <summary>
        /// CursorChange has the same shape as AnnotationChange, including its int index.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(16)]
        void CursorChange(int index, [MarshalAs(UnmanagedType.Struct)] ref object x, [MarshalAs(UnmanagedType.Struct)] ref object y);
    }

    /// <summary>
    /// Each delegate must match its _IAdvGraphEvents method argument for argument, including
    /// MarshalAs on the VARIANT and BSTR parameters. ComVisible(false) keeps the delegates out of
    /// anything exported to COM.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IAdvGraphEvents_KeyUpEventHandler(short keyCode, short shift);

    /// <summary>
    /// keyAscii stays a short here, as in the interface method.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IAdvGraphEvents_KeyPressEventHandler(short keyAscii);

    [ComVisible(false)]
    public delegate void _IAdvGraphEvents_KeyDownEventHandler(short keyCode, short shift);

    /// <summary>
    /// This delegate and the Click delegate below take no arguments.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IAdvGraphEvents_DblClickEventHandler();

    [ComVisible(false)]
    public delegate void _IAdvGraphEvents_ClickEventHandler();

    /// <summary>
    /// The int result is passed through unchanged from ChartFileFinished.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IAdvGraphEvents_ChartFileFinishedEventHandler(int result);

    /// <summary>
    /// The description keeps its BSTR marshalling, so the delegate and the interface method agree.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IAdvGraphEvents_ErrorEventHandler(short number, [MarshalAs(UnmanagedType.BStr)] string description);

    /// <summary>
    /// x and y stay ref object, so a handler can replace the boxed values. This signature does not
    /// say whether the control reads them back.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IAdvGraphEvents_AnnotationMouseMoveEventHandler(short button, short shift, [MarshalAs(UnmanagedType.Struct)] ref object x, [MarshalAs(UnmanagedType.Struct)] ref object y, short index);

    [ComVisible(false)]
    public delegate void _IAdvGraphEvents_AnnotationMouseUpEventHandler(short button, short shift, [MarshalAs(UnmanagedType.Struct)] ref object x, [MarshalAs(UnmanagedType.Struct)] ref object y, short index);

    [ComVisible(false)]
    public delegate void _IAdvGraphEvents_AnnotationMouseDownEventHandler(short button, short shift, [MarshalAs(UnmanagedType.Struct)] ref object x, [MarshalAs(UnmanagedType.Struct)] ref object y, short index);

    /// <summary>
    /// The cursor mouse delegates mirror the annotation mouse delegates, with a short index.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IAdvGraphEvents_CursorMouseMoveEventHandler(short button, short shift, [MarshalAs(UnmanagedType.Struct)] ref object x, [MarshalAs(UnmanagedType.Struct)] ref object y, short index);

    [ComVisible(false)]
    public delegate void _IAdvGraphEvents_CursorMouseUpEventHandler(short button, short shift, [MarshalAs(UnmanagedType.Struct)] ref object x, [MarshalAs(UnmanagedType.Struct)] ref object y, short index);

    [ComVisible(false)]
    public delegate void _IAdvGraphEvents_CursorMouseDownEventHandler(short button, short shift, [MarshalAs(UnmanagedType.Struct)] ref object x, [MarshalAs(UnmanagedType.Struct)] ref object y, short index);

    /// <summary>
    /// This delegate takes an int index, matching AnnotationChange rather than the short index of
    /// the mouse delegates.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IAdvGraphEvents_AnnotationChangeEventHandler(int index, [MarshalAs(UnmanagedType.Struct)] ref object x, [MarshalAs(UnmanagedType.Struct)] ref object y);

    /// <summary>
    /// CursorChange's delegate uses the same int index and VARIANT pair as AnnotationChange's.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IAdvGraphEvents_CursorChangeEventHandler(int index, [MarshalAs(UnmanagedType.Struct)] ref object x, [MarshalAs(UnmanagedType.Struct)] ref object y);

    /// <summary>
    /// The graph's events as seen through the coclass. They reach .NET through the Ax wrapper's
    /// multicaster; this library has no event provider for them and no caller subscribes here, so
    /// the interface declares no member.
    /// </summary>
    [ComVisible(false)]
    public interface _IAdvGraphEvents_Event
    {
    }

    /// <summary>
    /// The intensity graph's events in the add_/remove_ form its event provider implements.
    /// </summary>
    [ComVisible(false)]
    public interface _IAdvIntensityGraphEvents_Event
    {
        /// <summary>
        /// Each pair takes a handler of the intensity graph's own delegate type. These are methods
        /// rather than declared events, so C# callers call add_MouseUp(h) directly instead of using
        /// +=.
        /// </summary>
        void add_MouseUp(_IAdvIntensityGraphEvents_MouseUpEventHandler h);
        void remove_MouseUp(_IAdvIntensityGraphEvents_MouseUpEventHandler h);
        void add_MouseMove(_IAdvIntensityGraphEvents_MouseMoveEventHandler h);
        void remove_MouseMove(_IAdvIntensityGraphEvents_MouseMoveEventHandler h);
        void add_MouseDown(_IAdvIntensityGraphEvents_MouseDownEventHandler h);
        void remove_MouseDown(_IAdvIntensityGraphEvents_MouseDownEventHandler h);
        /// <summary>
        /// The key pairs use the intensity graph's key delegates, not the _IAdvGraphEvents key
        /// delegates declared above.
        /// </summary>
        void add_KeyUp(_IAdvIntensityGraphEvents_KeyUpEventHandler h);
        void remove_KeyUp(_IAdvIntensityGraphEvents_KeyUpEventHandler h);
        void add_KeyPress(_IAdvIntensityGraphEvents_KeyPressEventHandler h);
        void remove_KeyPress(_IAdvIntensityGraphEvents_KeyPressEventHandler h);
        void add_KeyDown(_IAdvIntensityGraphEvents_KeyDownEventHandler h);
        void remove_KeyDown(_IAdvIntensityGraphEvents_KeyDownEventHandler h);
        void add_DblClick(_IAdvIntensityGraphEvents_DblClickEventHandler h);
        void remove_DblClick(_IAdvIntensityGraphEvents_DblClickEventHandler h);
        void add_Click(_IAdvIntensityGraphEvents_ClickEventHandler h);
        void remove_Click(_IAdvIntensityGraphEvents_ClickEventHandler h);
        /// <summary>
        /// The Error pair takes the intensity graph's error delegate type.
        /// </summary>
        void add_Error(_IAdvIntensityGraphEvents_ErrorEventHandler h);
        void remove_Error(_IAdvIntensityGraphEvents_ErrorEventHandler h);
        /// <summary>
        /// The Map pairs and the MapArea pairs below are separate subscriptions, so attaching to
        /// one does not deliver the other's notifications.
        /// </summary>
        void add_MapMouseMove(_IAdvIntensityGraphEvents_MapMouseMoveEventHandler h);
        void remove_MapMouseMove(_IAdvIntensityGraphEvents_MapMouseMoveEventHandler h);
        void add_MapMouseUp(_IAdvIntensityGraphEvents_MapMouseUpEventHandler h);
        void remove_MapMouseUp(_IAdvIntensityGraphEvents_MapMouseUpEventHandler h);
        void add_MapMouseDown(_IAdvIntensityGraphEvents_MapMouseDownEventHandler h);
        void remove_MapMouseDown(_IAdvIntensityGraphEvents_MapMouseDownEventHandler h);
        void add_MapAreaMouseMove(_IAdvIntensityGraphEvents_MapAreaMouseMoveEventHandler h);
        void remove_MapAreaMouseMove(_IAdvIntensityGraphEvents_MapAreaMouseMoveEventHandler h);
        void add_MapAreaMouseUp(_IAdvIntensityGraphEvents_MapAreaMouseUpEventHandler h);
        void remove_MapAreaMouseUp(_IAdvIntensityGraphEvents_MapAreaMouseUpEventHandler h);
        void add_MapAreaMouseDown(_IAdvIntensityGraphEvents_MapAreaMouseDownEventHandler h);
        /// <summary>
        /// Detaching needs the remove_ call for the same event; removing from a different pair
        /// leaves the handler attached.
        /// </summary>
        void remove_MapAreaMouseDown(_IAdvIntensityGraphEvents_MapAreaMouseDownEventHandler h);
    }

    internal sealed partial class _IAdvIntensityGraphEvents_EventProvider
    {
        /// <summary>
        /// The finalizer runs Cleanup on the runtime's finalizer thread, some unpredictable time
        /// after the provider becomes unreachable. Until then, sinks not otherwise removed stay
        /// advised.
        /// </summary>
        ~_IAdvIntensityGraphEvents_EventProvider()
        {
            // Cleanup is private, so code outside the provider class cannot call it.
            Cleanup();
        }

        /// <summary>
        /// Unadvises every sink still connected and lets the connection point go.
        /// </summary>
        private void Cleanup()
        {
            // Locking on the instance keeps other code that locks the same provider from running
            // between the null check and the reset.
            lock (this)
            {
                // A null connection point means it was never set or an earlier Cleanup cleared it,
                // which makes repeated calls return here.
                if (m_ConnectionPoint == null)
                {
                    return;
                }
                // m_aEventSinkHelpers must be non-null whenever the connection point is set,
                // because foreach over null throws NullReferenceException.
                foreach (_IAdvIntensityGraphEvents_SinkHelper helper in m_aEventSinkHelpers)
                {
                    // m_dwCookie is the token the connection point returned when this helper was
                    // advised, and Unadvise with it ends that connection. A throw here stops the
                    // loop with both fields still set.
                    m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                }
                // Nulling both fields makes the next Cleanup return at the null check and releases
                // the provider's hold on the connection point and helpers.
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }
}
