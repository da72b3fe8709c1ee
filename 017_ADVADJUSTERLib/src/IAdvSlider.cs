namespace ADVADJUSTERLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// COM interop view of the slider control. Member order must match the native vtable, so
    /// members must not be reordered.
    /// </summary>
    [Guid("74BED3EC-C812-41C5-B5F6-AE05B826D84E")]
    [ComConversionLoss]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface IAdvSlider
    {
        /// <summary>
        /// The caption uses dispatch id 0x12 here but 0x10 on the knob. Dispatch ids are per
        /// interface and are not shared.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(0x12)]
        void GetCaption([MarshalAs(UnmanagedType.Interface)] ref IAdvCaption pVal);
        /// <summary>
        /// The style file path is passed as a BSTR. Whether the file is created or read, and any
        /// failure, is up to the control.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(14)]
        void ExportStyle([MarshalAs(UnmanagedType.BStr)] string szFilePath);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(15)]
        void ImportStyle([MarshalAs(UnmanagedType.BStr)] string szFilePath);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(-550)]
        void ReDraw();
        [DispId(-552)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AboutBox();
    }
}
