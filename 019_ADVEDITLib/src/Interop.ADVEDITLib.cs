/*
 * Declares creatable managed wrappers for two COM classes, AdvLEDClass and AdvNumEditClass. Each
 * ComImport Guid is the class identifier, and TypeLibTypeFlags.FCanCreate lets `new` create the
 * native object through COM, while ClassInterfaceType.None stops the runtime from generating an
 * extra class interface. Each method repeats the DispId used by the interface it implements, and
 * as an InternalCall extern it has no managed body, so the runtime forwards every call to the COM
 * object. Events reach managed handlers through the source interfaces listed in
 * ComSourceInterfaces, a null-separated list ended by a double null.
 */
using System.Runtime.InteropServices;

namespace ADVEDITLib
{


    /// <summary>
    /// Class AdvLEDClass
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.GuidAttribute("C4EE776F-83F8-4BEA-89DC-42FEBBDC41E4")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("ADVEDITLib._IAdvLEDEvents\0\0")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public partial class AdvLEDClass : ADVEDITLib.IAdvLED, ADVEDITLib.AdvLED, ADVEDITLib._IAdvLEDEvents_Event
    {
        /// <summary>
        /// Declared virtual extern so the call runs the COM object's implementation; DispId 20 must
        /// stay equal to the interface's value, or late-bound callers would reach a different
        /// member.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(20)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetMinMax([MarshalAs(UnmanagedType.Struct)] object min, [MarshalAs(UnmanagedType.Struct)] object max);

        /// <summary>
        /// The path is passed as a BSTR; a failing HRESULT is raised to the caller as a
        /// COMException.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(25)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ImportStyle([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szFilePath);

        /// <summary>
        /// DispId 26 pairs with 25 for ImportStyle; both numbers must keep matching the interface
        /// declarations.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(26)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ExportStyle([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szFilePath);

        [System.Runtime.InteropServices.DispIdAttribute(27)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Redraw();

        [System.Runtime.InteropServices.DispIdAttribute(-552)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void AboutBox();
    }

    /// <summary>
    /// Class AdvNumEditClass
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("ADVEDITLib._IAdvNumEditEvents\0\0")]
    [System.Runtime.InteropServices.GuidAttribute("2DB6A1F7-80C9-4858-B49D-40D1B8CD7732")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public partial class AdvNumEditClass : ADVEDITLib.IAdvNumEdit, ADVEDITLib.AdvNumEdit, ADVEDITLib._IAdvNumEditEvents_Event
    {
        /// <summary>
        /// SpecialName together with the let_ prefix marks a by-value property put for DispId 7.
        /// The font crosses as an IFontDisp interface pointer, and [In] means nothing is marshaled
        /// back to the caller.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void let_TextFont([In]
        [MarshalAs(UnmanagedType.Interface)]
        [ComAliasName("stdole.IFontDisp")] stdole.IFontDisp pVal);

        /// <summary>
        /// Uses the same DispId 20 and VARIANT marshaling for min and max as the LED class.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(20)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetMinMax([MarshalAs(UnmanagedType.Struct)] object min, [MarshalAs(UnmanagedType.Struct)] object max);

        [System.Runtime.InteropServices.DispIdAttribute(25)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ImportStyle([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szFilePath);

        [System.Runtime.InteropServices.DispIdAttribute(26)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ExportStyle([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szFilePath);

        [System.Runtime.InteropServices.DispIdAttribute(27)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Redraw();

        /// <summary>
        /// DispId -552 is the standard DISPID_ABOUTBOX used by control containers.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-552)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void AboutBox();
    }
}
