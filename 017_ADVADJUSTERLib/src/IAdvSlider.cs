/*
 * Declares the dual COM interface of a slider control: value, range and caption properties,
 * read-only access to its axis and pointer collection, style import and export, redraw and about
 * box. Declaration order sets the vtable layout and must match the type library.
 */
namespace ADVADJUSTERLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("74BED3EC-C812-41C5-B5F6-AE05B826D84E")]
    [ComConversionLoss]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface IAdvSlider
    {
        /// <summary>
        /// GetCaption uses DispId 0x12 here where IAdvKnob uses 0x10, so late-bound callers cannot
        /// reuse one ID across both controls. The caption interface passes through a ref parameter,
        /// in and out.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x12)]
        void GetCaption([MarshalAs(UnmanagedType.Interface)] ref IAdvCaption pVal);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(14)]
        void ExportStyle([MarshalAs(UnmanagedType.BStr)] string szFilePath);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(15)]
        void ImportStyle([MarshalAs(UnmanagedType.BStr)] string szFilePath);
        /// <summary>
        /// ReDraw and AboutBox use the standard OLE dispatch IDs for refresh (-550) and about box
        /// (-552).
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(-550)]
        void ReDraw();
        [DispId(-552)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AboutBox();
        /// <summary>
        /// The value of the first pointer, and the range of the scale; the pointers and the scale
        /// (axis) themselves are reached through Pointers and Axis.
        /// </summary>
        [DispId(1)]
        object Value { [DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Struct)] get; [DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, MarshalAs(UnmanagedType.Struct)] set; }
        /// <summary>
        /// Minimum and Maximum are VARIANTs like Value, so the range bounds arrive as boxed objects
        /// of whatever type the COM object returns.
        /// </summary>
        [DispId(2)]
        object Minimum { [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Struct)] get; [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, MarshalAs(UnmanagedType.Struct)] set; }
        [DispId(3)]
        object Maximum { [DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Struct)] get; [DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, MarshalAs(UnmanagedType.Struct)] set; }
        [DispId(4)]
        string Caption { [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// Axis and Pointers have only getters, so changes go through the returned interfaces, not
        /// by assigning new ones.
        /// </summary>
        [DispId(5)]
        IAdvAxis Axis { [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(6)]
        IAdvPointers Pointers { [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] get; }
    }
}
