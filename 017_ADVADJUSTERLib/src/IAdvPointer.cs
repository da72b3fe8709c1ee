/*
 * Declares the dual COM interface for one pointer: its name, colors, fill, style, control mode,
 * visibility, value, activity, hit testing, gradient and shape. IAdvPointers hands these out, by
 * index through Item or new through Add. Declaration order fixes the vtable slot order and must
 * match the type library. ComConversionLoss marks that not every COM type here maps to a full
 * managed type, as with the raw pointer in _TheObject.
 */
namespace ADVADJUSTERLib
{
    using System;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [DefaultMember("_Name")]
    [ComConversionLoss]
    [Guid("8D6BB5FC-4315-49CE-A88F-8982219D61A0")]
    [ComImport]
    public interface IAdvPointer
    {
        /// <summary>
        /// _Name is hidden from browsers (TypeLibFunc 0x40). Both it and Name carry BSTR strings,
        /// and Name uses the standard DISPID_NAME, -800.
        /// </summary>
        [DispId(0)]
        string _Name { [DispId(0), TypeLibFunc(0x40), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)] get; [TypeLibFunc(0x40), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(-800)]
        string Name { [DispId(-800), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-800)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// Color, FillColor, GraStartColor and GraEndColor are all OLE_COLOR values passed as uint
        /// with no conversion.
        /// </summary>
        [DispId(2)]
        [ComAliasName("stdole.OLE_COLOR")]
        uint Color { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)] [return: ComAliasName("stdole.OLE_COLOR")] get; [DispId(2)] [param: In, ComAliasName("stdole.OLE_COLOR")] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(3)]
        AdvPointerStyle Style { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)] get; [DispId(3)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [ComAliasName("stdole.OLE_COLOR")]
        [DispId(4)]
        uint FillColor { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(4)] [return: ComAliasName("stdole.OLE_COLOR")] get; [DispId(4)] [param: In, ComAliasName("stdole.OLE_COLOR")] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(5)]
        AdvPointerFillStyle FillStyle { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5)] get; [DispId(5)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(6)]
        AdvPointerControlMode ControlMode { [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In] set; }
        [DispId(7)]
        bool Visible { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(7)] get; [DispId(7)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Index is read-only and hidden; apart from _TheObject, it is the only member of this
        /// interface with no setter.
        /// </summary>
        [DispId(8)]
        int Index { [DispId(8), TypeLibFunc(0x40)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Value travels as a VARIANT, so the managed side sees it as object and must unbox
        /// whatever type comes back.
        /// </summary>
        [DispId(9)]
        object Value { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(9)] [return: MarshalAs(UnmanagedType.Struct)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(9)] [param: In, MarshalAs(UnmanagedType.Struct)] set; }
        [DispId(10)]
        bool Active { [DispId(10)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(10)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// HitTest is the only method on this interface; every other member is a property.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(11)]
        bool HitTest([In] int x, [In] int y);
        /// <summary>
        /// GradientFill is hidden like _Name and Index, but GraStartColor and GraEndColor beside it
        /// are not.
        /// </summary>
        [DispId(0x0c)]
        bool GradientFill { [TypeLibFunc(0x40), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x0c)] get; [DispId(0x0c), TypeLibFunc(0x40)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(13)]
        [ComAliasName("stdole.OLE_COLOR")]
        uint GraStartColor { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(13)] [return: ComAliasName("stdole.OLE_COLOR")] get; [DispId(13)] [param: In, ComAliasName("stdole.OLE_COLOR")] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(14)]
        [ComAliasName("stdole.OLE_COLOR")]
        uint GraEndColor { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(14)] [return: ComAliasName("stdole.OLE_COLOR")] get; [DispId(14)] [param: In, ComAliasName("stdole.OLE_COLOR")] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        /// <summary>
        /// _TheObject returns a raw IntPtr that the runtime neither wraps nor releases, so the
        /// caller gets an address, not a managed object.
        /// </summary>
        [DispId(15)]
        IntPtr _TheObject { [TypeLibFunc(0x40), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(15)] get; }
        /// <summary>
        /// Shape's type is AdvSliderPointerShape, while Style, FillStyle and Direction use the
        /// AdvPointer enums.
        /// </summary>
        [DispId(0x10)]
        AdvSliderPointerShape Shape { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x10)] get; [DispId(0x10)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
        [DispId(0x11)]
        AdvPointerDirection Direction { [DispId(0x11)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(0x11)] [param: In] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
    }
}
