/*
 * Declares the dual COM interface through which managed code drives a knob control. The runtime
 * forwards each InternalCall member to the COM object, either through its vtable or through
 * IDispatch by the given DispId. Declaration order fixes the vtable slots, so members must stay in
 * step with the type library.
 */
namespace ADVADJUSTERLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("B54EC3CD-4F1E-4727-86B3-0068C8A2A4E7")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface IAdvKnob
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(14)]
        void ExportStyle([MarshalAs(UnmanagedType.BStr)] string szFilePath);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(15)]
        void ImportStyle([MarshalAs(UnmanagedType.BStr)] string szFilePath);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x10)]
        void GetCaption([MarshalAs(UnmanagedType.Interface)] ref IAdvCaption pVal);
        /// <summary>
        /// MeterStyle is hidden (TypeLibFunc 0x40) and split into two DispId 0x11 methods because
        /// its getter returns a VARIANT while its setter takes an int, which one C# property cannot
        /// express.
        /// </summary>
        [TypeLibFunc(0x40)]
        [DispId(0x11)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName]
        object get_MeterStyle();
        [TypeLibFunc(0x40)]
        [DispId(0x11)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [SpecialName]
        void set_MeterStyle([In] int pVal);
        /// <summary>
        /// DispIds -550 and -552 are the standard OLE dispatch IDs for refresh and about box.
        /// </summary>
        [DispId(-550)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ReDraw();
        [DispId(-552)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AboutBox();
        /// <summary>
        /// The value of the knob's first pointer.
        /// </summary>
        [DispId(1)]
        object Value { [DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Struct)] get; [DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, MarshalAs(UnmanagedType.Struct)] set; }
    }
}
