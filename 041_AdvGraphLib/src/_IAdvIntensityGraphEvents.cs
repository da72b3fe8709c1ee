/*
 * Declares the event interface through which the intensity graph reports input and errors to a
 * .NET sink. Map and map-area events carry their coordinates as by-reference VARIANTs, and the map
 * events add a z value. The stock click, key and mouse events use standard negative dispatch IDs
 * and plain pixel or key values. Each method is bound by its DispId, not by its name or its
 * position, so every ID must stay matched to the source's type library or the event will not reach
 * its handler.
 */
namespace AdvGraphLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport together with the Guid binds this interface to an existing COM interface.
    /// InterfaceType 2 (InterfaceIsIDispatch) makes it dispatch-only, so events are invoked through
    /// IDispatch by ID.
    /// </summary>
    [ComImport, TypeLibType((short) 0x1000), InterfaceType((short) 2), Guid("9C5F342A-0480-4AC5-9204-D8F2BE8D5250")]
    public interface _IAdvIntensityGraphEvents
    {
        /// <summary>
        /// DispIds 1 to 6 are the graph's own map events. Because the positions are ref parameters,
        /// a handler's assignment to them is written back to the caller's VARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(1)]
        void MapAreaMouseDown(short button, short shift, [MarshalAs(UnmanagedType.Struct)] ref object xPos, [MarshalAs(UnmanagedType.Struct)] ref object yPos);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
        void MapAreaMouseUp(short button, short shift, [MarshalAs(UnmanagedType.Struct)] ref object xPos, [MarshalAs(UnmanagedType.Struct)] ref object yPos);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
        void MapAreaMouseMove(short button, short shift, [MarshalAs(UnmanagedType.Struct)] ref object xPos, [MarshalAs(UnmanagedType.Struct)] ref object yPos);
        /// <summary>
        /// Map events add a third by-reference VARIANT, zPos, to the x and y positions that the
        /// map-area events carry.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        void MapMouseDown(short button, short shift, [MarshalAs(UnmanagedType.Struct)] ref object xPos, [MarshalAs(UnmanagedType.Struct)] ref object yPos, [MarshalAs(UnmanagedType.Struct)] ref object zPos);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(5)]
        void MapMouseUp(short button, short shift, [MarshalAs(UnmanagedType.Struct)] ref object xPos, [MarshalAs(UnmanagedType.Struct)] ref object yPos, [MarshalAs(UnmanagedType.Struct)] ref object zPos);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(6)]
        void MapMouseMove(short button, short shift, [MarshalAs(UnmanagedType.Struct)] ref object xPos, [MarshalAs(UnmanagedType.Struct)] ref object yPos, [MarshalAs(UnmanagedType.Struct)] ref object zPos);
        /// <summary>
        /// Error passes a numeric code and a message that is marshaled from a BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(7)]
        void Error(short errorCode, [MarshalAs(UnmanagedType.BStr)] string errorMessage);
        /// <summary>
        /// IDs -600 through -607 are the standard OLE stock event IDs for click, double-click,
        /// key-down, key-press, key-up and the three mouse events, so a host routes them the same
        /// way as any control's stock events.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-600)]
        void Click();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-601)]
        void DblClick();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-602)]
        void KeyDown(short keyCode, short shift);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-603)]
        void KeyPress(short keyAscii);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-604)]
        void KeyUp(short keyCode, short shift);
        /// <summary>
        /// The stock mouse events give pixel coordinates as ints tagged OLE_XPOS_PIXELS and
        /// OLE_YPOS_PIXELS, unlike the VARIANT positions of the map events.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-605)]
        void MouseDown(short button, short shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-606)]
        void MouseMove(short button, short shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-607)]
        void MouseUp(short button, short shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
    }
}
