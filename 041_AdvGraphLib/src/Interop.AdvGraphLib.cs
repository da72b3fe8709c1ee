/*
 * Declares managed views of COM dual interfaces for an axis collection, an annotation and an
 * annotation collection, so .NET code can drive the native library through the runtime's COM
 * interop. Every method is InternalCall, so the runtime forwards each call to the COM object
 * instead of running managed code. The two collections share one shape (Item, Count, Add, Remove,
 * RemoveAll and a hidden IndexFromName), and their Item and Add calls hand back the element
 * interfaces. An annotation ties itself to a plot through its Plot reference and stores its X and
 * Y positions as VARIANTs.
 */
namespace AdvGraphLib
{
    using System;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// As a ComImport dual interface, the declaration order of its members fixes the vtable slots,
    /// so reordering, inserting or removing members would bind calls to the wrong native methods.
    /// DefaultMember makes Item the target of late-bound default access.
    /// </summary>
    [ComImport, Guid("D590972F-9B7D-47B0-863A-905E64682A43"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FOleAutomation), DefaultMember("Item")]
    public interface IAdvAxes
    {
        /// <summary>
        /// The index is marshaled as a VARIANT, so this declaration fixes no index type and
        /// whatever the COM side accepts may be passed; the element comes back as an interface
        /// pointer.
        /// </summary>
        [DispId(0), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IAdvAxis Item([In, MarshalAs(UnmanagedType.Struct)] object index);
        [DispId(1)]
        int Count { [DispId(1), MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Asks the native collection to create an element and returns that new element's
        /// interface.
        /// </summary>
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IAdvAxis Add();
        /// <summary>
        /// Takes the same VARIANT index form as Item.
        /// </summary>
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall)]
        void Remove([In, MarshalAs(UnmanagedType.Struct)] object index);
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall)]
        void RemoveAll();
        /// <summary>
        /// Flag 0x40 is FHidden, which hides this method from type-library browsers but leaves it
        /// callable; the name crosses as a BSTR.
        /// </summary>
        [DispId(5), TypeLibFunc((short) 0x40), MethodImpl(MethodImplOptions.InternalCall)]
        int IndexFromName([In, MarshalAs(UnmanagedType.BStr)] string Name);
    }

    /// <summary>
    /// The default member is the hidden _Name at DispId 0, so late-bound use of the object's value
    /// reaches that property.
    /// </summary>
    [ComImport, DefaultMember("_Name"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FOleAutomation), Guid("37A1861B-E611-40D4-BE44-96DF19104D0D")]
    public interface IAdvAnnotation
    {
        [DispId(0)]
        string _Name { [DispId(0), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x40)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(0), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x40)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// DispId -800 is the standard DISPID_NAME, a separate dispatch entry from _Name even
        /// though both are BSTR strings.
        /// </summary>
        [DispId(-800)]
        string Name { [DispId(-800), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(-800), MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// Colors cross as OLE_COLOR, held in a 32-bit unsigned integer.
        /// </summary>
        [DispId(2), ComAliasName("stdole.OLE_COLOR")]
        uint Color { [DispId(2), MethodImpl(MethodImplOptions.InternalCall)] [return: ComAliasName("stdole.OLE_COLOR")] get; [DispId(2), MethodImpl(MethodImplOptions.InternalCall)] [param: In, ComAliasName("stdole.OLE_COLOR")] set; }
        [DispId(3)]
        AdvLineStyle LineStyle { [DispId(3), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(3), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        [DispId(4)]
        int LineWidth { [DispId(4), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(4), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        /// <summary>
        /// Plot has get and set accessors on DispId 5, and let_Plot below is a second entry on the
        /// same DispId, giving callers the by-value property-put form alongside the setter.
        /// </summary>
        IAdvPlot Plot { [DispId(5), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; [DispId(5), MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.Interface)] set; }
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(5)]
        void let_Plot([In, MarshalAs(UnmanagedType.Interface)] IAdvPlot pVal);
        [DispId(6)]
        AdvCursorSnapMode SnapMode { [DispId(6), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(6), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        [DispId(7)]
        bool Visible { [DispId(7), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(7), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        [DispId(8)]
        AdvPointStyle EndPointStyle { [DispId(8), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(8), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        /// <summary>
        /// Unlike plotIndex and index further down, this index is writable.
        /// </summary>
        [DispId(9)]
        int pointIndex { [DispId(9), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(9), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        /// <summary>
        /// Positions are VARIANTs, so no particular numeric type is fixed by this declaration.
        /// </summary>
        [DispId(10)]
        object XPosition { [DispId(10), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Struct)] get; [DispId(10), MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.Struct)] set; }
        [DispId(11)]
        object YPosition { [DispId(11), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Struct)] get; [DispId(11), MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.Struct)] set; }
        /// <summary>
        /// Both arguments are passed by reference as VARIANTs and set X and Y in one call instead
        /// of two property writes, so callers must pass assignable variables.
        /// </summary>
        [DispId(12), MethodImpl(MethodImplOptions.InternalCall)]
        void SetPosition([In, MarshalAs(UnmanagedType.Struct)] ref object XPosition, [In, MarshalAs(UnmanagedType.Struct)] ref object YPosition);
        /// <summary>
        /// Hidden and read-only, so only the COM side sets this value.
        /// </summary>
        [DispId(13)]
        int plotIndex { [DispId(13), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x40)] get; }
        stdole.IFontDisp Font { [DispId(14), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IFontDisp")] get; [DispId(14), MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IFontDisp")] set; }
        /// <summary>
        /// Same pattern as let_Plot: a by-value put on DispId 14, alongside the Font setter.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(14)]
        void let_Font([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IFontDisp")] stdole.IFontDisp pVal);
        [DispId(15)]
        int index { [DispId(15), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x40)] get; }
        /// <summary>
        /// The attribute writes 0x10 and the accessors write 16, which is the same DispId in two
        /// notations.
        /// </summary>
        [DispId(0x10)]
        string Caption { [DispId(16), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(16), MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(0x11)]
        bool ShowFrame { [DispId(0x11), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x11), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        [DispId(0x12), ComAliasName("stdole.OLE_COLOR")]
        uint CaptionFrameColor { [DispId(0x12), MethodImpl(MethodImplOptions.InternalCall)] [return: ComAliasName("stdole.OLE_COLOR")] get; [DispId(0x12), MethodImpl(MethodImplOptions.InternalCall)] [param: In, ComAliasName("stdole.OLE_COLOR")] set; }
        [DispId(0x13), ComAliasName("stdole.OLE_COLOR")]
        uint CaptionTextColor { [DispId(0x13), MethodImpl(MethodImplOptions.InternalCall)] [return: ComAliasName("stdole.OLE_COLOR")] get; [DispId(0x13), MethodImpl(MethodImplOptions.InternalCall)] [param: In, ComAliasName("stdole.OLE_COLOR")] set; }
        /// <summary>
        /// The caption offsets are plain ints, unlike the VARIANT positions above.
        /// </summary>
        [DispId(20)]
        int CaptionRelativeX { [DispId(20), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(20), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        [DispId(0x15)]
        int CaptionRelativeY { [DispId(0x15), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(0x15), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
    }

    /// <summary>
    /// Mirrors IAdvAxes member for member, with DispIds 0 to 5 and the same vtable-order rule, but
    /// returns IAdvAnnotation elements.
    /// </summary>
    [ComImport, Guid("D9EA811D-2807-4C0B-A693-6987997D5660"), DefaultMember("Item"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FOleAutomation)]
    public interface IAdvAnnotations
    {
        [DispId(0), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IAdvAnnotation Item([In, MarshalAs(UnmanagedType.Struct)] object index);
        [DispId(1)]
        int Count { [DispId(1), MethodImpl(MethodImplOptions.InternalCall)] get; }
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IAdvAnnotation Add();
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall)]
        void Remove([In, MarshalAs(UnmanagedType.Struct)] object index);
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall)]
        void RemoveAll();
        /// <summary>
        /// As in IAdvAxes, this is hidden by flag 0x40 and takes the name as a BSTR.
        /// </summary>
        [TypeLibFunc((short) 0x40), DispId(5), MethodImpl(MethodImplOptions.InternalCall)]
        int IndexFromName([In, MarshalAs(UnmanagedType.BStr)] string Name);
    }
}
