/*
 * Gives managed code a typed view of the IAdvLED COM interface. The interface is dual, so each
 * method can be reached through its vtable slot or through IDispatch by the DispId shown.
 * InternalCall with no body means the runtime forwards every call to the COM object, passing
 * strings as BSTRs and the bounds as VARIANTs.
 */
using System.Runtime.InteropServices;

namespace ADVEDITLib
{

    /// <summary>
    /// Interface IAdvLED
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.GuidAttribute("2405D897-69A7-4D0E-91FF-A7931EEDC3B7")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public partial interface IAdvLED
    {

        /// <summary>
        /// Both bounds are objects marshaled as VARIANTs, so a caller may pass any value type a
        /// VARIANT can hold, such as an int for one bound and a double for the other.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(20)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetMinMax([MarshalAs(UnmanagedType.Struct)] object min, [MarshalAs(UnmanagedType.Struct)] object max);

        [System.Runtime.InteropServices.DispIdAttribute(25)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ImportStyle([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szFilePath);

        [System.Runtime.InteropServices.DispIdAttribute(26)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ExportStyle([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szFilePath);

        /// <summary>
        /// Takes no arguments; a failing HRESULT from the native object surfaces in managed code as
        /// a COMException.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(27)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Redraw();

        /// <summary>
        /// DispId -552 is the standard DISPID_ABOUTBOX, which containers use to show the control's
        /// About entry.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-552)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AboutBox();
    }

}
