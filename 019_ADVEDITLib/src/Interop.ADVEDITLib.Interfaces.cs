/*
 * Declares managed views of a COM numeric-edit control interface and of two event interfaces, for
 * an LED control and the numeric-edit control, so .NET code can call the control and receive its
 * events through runtime COM interop. No member has a managed body: InternalCall with the Runtime
 * code type tells the CLR to forward each call to the underlying COM object. The event interfaces
 * are dispatch-only, so calls arrive through IDispatch by the DispIds listed. Each event method
 * has a delegate type with the same parameters and marshaling, which gives .NET handlers a type to
 * match.
 */
namespace ADVEDITLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using stdole;
    
    
    [Guid("4A6B50C5-BD7B-4A9B-A780-880504B79900")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport()]
    public partial interface IAdvNumEdit
    {
        
        /// <summary>
        /// SpecialName and the let_ prefix mark this as a by-value property put for the text font
        /// rather than an ordinary method. The font travels as an IFontDisp interface pointer, so
        /// the caller passes a COM font object, not a managed Font. Because the interface is dual,
        /// members are reached by vtable slot in declaration order as well as by DispId, so
        /// reordering them breaks early-bound calls.
        /// </summary>
        [DispId(7)]
        [SpecialName()]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void let_TextFont([In] [MarshalAs(UnmanagedType.Interface)] [ComAliasName("stdole.IFontDisp")] stdole.IFontDisp pVal);
        
        /// <summary>
        /// Both bounds are marshaled as VARIANTs (UnmanagedType.Struct on object), so any boxed
        /// value that COM can hold as a VARIANT is accepted here, such as int, double or decimal.
        /// How the control converts or compares them is decided on the COM side.
        /// </summary>
        [DispId(20)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetMinMax([MarshalAs(UnmanagedType.Struct)] object min, [MarshalAs(UnmanagedType.Struct)] object max);
        
        /// <summary>
        /// The path crosses as a BSTR, and reading the file is done by the control. A failing COM
        /// call surfaces as a COMException, since this interface does not use PreserveSig.
        /// </summary>
        [DispId(25)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ImportStyle([MarshalAs(UnmanagedType.BStr)] string szFilePath);
        
        /// <summary>
        /// Mirrors ImportStyle: the path is handed to the control as a BSTR for it to write to.
        /// </summary>
        [DispId(26)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ExportStyle([MarshalAs(UnmanagedType.BStr)] string szFilePath);
        
        [DispId(27)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Redraw();
        
        /// <summary>
        /// DispId -552 is the standard OLE dispatch ID for a control's About box, so containers
        /// that look for that ID can find this method.
        /// </summary>
        [DispId(-552)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AboutBox();
    }

    /// <summary>
    /// FDispatchable with InterfaceIsIDispatch makes this a pure dispinterface. The COM source
    /// calls its methods through IDispatch::Invoke by DispId, so the DispIds must match the
    /// control's type library, while the declaration order does not matter.
    /// </summary>
    [Guid("8DACA956-B910-436C-A21D-12F50D7FC9CF")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _IAdvLEDEvents
    {
        
        /// <summary>
        /// Value and PreviousValue are passed as VARIANT pointers (ref object), so an assignment a
        /// handler makes is written back to the caller's VARIANT. OutOfRange uses the default COM
        /// marshaling for bool, which is VARIANT_BOOL.
        /// </summary>
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [PreserveSig()]
        void ValueChanged([MarshalAs(UnmanagedType.Struct)] ref object Value, [MarshalAs(UnmanagedType.Struct)] ref object PreviousValue, bool OutOfRange);
        
        /// <summary>
        /// Three VARIANTs are passed by reference: the value to use, the value that was attempted,
        /// and the previous value. A handler can overwrite NewValue through the ref. PreserveSig
        /// keeps the signature as declared instead of rewriting it around an HRESULT.
        /// </summary>
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [PreserveSig()]
        void ValueChanging([MarshalAs(UnmanagedType.Struct)] ref object NewValue, [MarshalAs(UnmanagedType.Struct)] ref object AttemptedValue, [MarshalAs(UnmanagedType.Struct)] ref object PreviousValue, bool OutOfRange);
        
        /// <summary>
        /// ErrorCode is a 16-bit value and ErrorMessage arrives as a BSTR that interop converts to
        /// a managed string.
        /// </summary>
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [PreserveSig()]
        void Error(short ErrorCode, [MarshalAs(UnmanagedType.BStr)] string ErrorMessage);
        
        /// <summary>
        /// IncButton tells the handler which of the two step buttons was clicked, as the parameter
        /// name indicates.
        /// </summary>
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [PreserveSig()]
        void IncDecButtonClicked(bool IncButton);
        
        /// <summary>
        /// Negative DispIds from -600 to -607 are the standard OLE stock-event IDs for Click,
        /// DblClick, KeyDown, KeyPress, KeyUp, MouseDown, MouseMove and MouseUp. x and y are typed
        /// through the OLE_XPOS_PIXELS and OLE_YPOS_PIXELS aliases, so they are pixel coordinates
        /// carried as 32-bit ints.
        /// </summary>
        [DispId(-605)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [PreserveSig()]
        void MouseDown(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        
        [DispId(-607)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [PreserveSig()]
        void MouseUp(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        
        [DispId(-600)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [PreserveSig()]
        void Click();
        
        [DispId(-601)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [PreserveSig()]
        void DblClick();
        
        [DispId(-606)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [PreserveSig()]
        void MouseMove(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
    }
    
    /// <summary>
    /// ComVisible(false) keeps these delegate types out of COM type exports. They exist only so
    /// managed handlers can be typed to match the event methods above.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IAdvLEDEvents_ClickEventHandler();
    
    [ComVisible(false)]
    public delegate void _IAdvLEDEvents_DblClickEventHandler();
    
    [ComVisible(false)]
    public delegate void _IAdvLEDEvents_ErrorEventHandler(short ErrorCode, [MarshalAs(UnmanagedType.BStr)] string ErrorMessage);
    
    [ComVisible(false)]
    public delegate void _IAdvLEDEvents_IncDecButtonClickedEventHandler(bool IncButton);
    
    [ComVisible(false)]
    public delegate void _IAdvLEDEvents_MouseDownEventHandler(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
    
    [ComVisible(false)]
    public delegate void _IAdvLEDEvents_MouseMoveEventHandler(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
    
    [ComVisible(false)]
    public delegate void _IAdvLEDEvents_MouseUpEventHandler(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
    
    /// <summary>
    /// The delegate keeps ref on both VARIANT parameters, matching the interface method, so a
    /// handler bound through it can also write values back.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IAdvLEDEvents_ValueChangedEventHandler([MarshalAs(UnmanagedType.Struct)] ref object Value, [MarshalAs(UnmanagedType.Struct)] ref object PreviousValue, bool OutOfRange);
    
    /// <summary>
    /// Parameter order and ref modifiers must stay identical to _IAdvLEDEvents.ValueChanging, or a
    /// handler of this type would no longer match that event's signature.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IAdvLEDEvents_ValueChangingEventHandler([MarshalAs(UnmanagedType.Struct)] ref object NewValue, [MarshalAs(UnmanagedType.Struct)] ref object AttemptedValue, [MarshalAs(UnmanagedType.Struct)] ref object PreviousValue, bool OutOfRange);

    /// <summary>
    /// Repeats the LED event set with the same DispIds for the shared events. It adds keyboard
    /// events, which makes it a distinct dispinterface with its own GUID.
    /// </summary>
    [Guid("500109AE-39B0-4D6E-975D-9BE4149A8F1E")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _IAdvNumEditEvents
    {
        
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [PreserveSig()]
        void ValueChanged([MarshalAs(UnmanagedType.Struct)] ref object Value, [MarshalAs(UnmanagedType.Struct)] ref object PreviousValue, bool OutOfRange);
        
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [PreserveSig()]
        void ValueChanging([MarshalAs(UnmanagedType.Struct)] ref object NewValue, [MarshalAs(UnmanagedType.Struct)] ref object AttemptedValue, [MarshalAs(UnmanagedType.Struct)] ref object PreviousValue, bool OutOfRange);
        
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [PreserveSig()]
        void Error(short ErrorCode, [MarshalAs(UnmanagedType.BStr)] string ErrorMessage);
        
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [PreserveSig()]
        void IncDecButtonClicked(bool IncButton);
        
        /// <summary>
        /// KeyAscii is the character code as a 16-bit value. It is passed by value, so a handler
        /// cannot change the key through this signature.
        /// </summary>
        [DispId(-603)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [PreserveSig()]
        void KeyPress(short KeyAscii);
        
        /// <summary>
        /// KeyCode identifies the key and Shift carries the modifier state, both as 16-bit values.
        /// KeyUp below uses the same pair.
        /// </summary>
        [DispId(-602)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [PreserveSig()]
        void KeyDown(short KeyCode, short Shift);
        
        [DispId(-604)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [PreserveSig()]
        void KeyUp(short KeyCode, short Shift);
        
        [DispId(-605)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [PreserveSig()]
        void MouseDown(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        
        [DispId(-607)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [PreserveSig()]
        void MouseUp(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        
        [DispId(-600)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [PreserveSig()]
        void Click();
        
        [DispId(-601)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [PreserveSig()]
        void DblClick();
        
        [DispId(-606)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [PreserveSig()]
        void MouseMove(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
    }
    
    /// <summary>
    /// These delegates mirror _IAdvNumEditEvents one to one, including the keyboard events that the
    /// LED set lacks.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IAdvNumEditEvents_ClickEventHandler();
    
    [ComVisible(false)]
    public delegate void _IAdvNumEditEvents_DblClickEventHandler();
    
    [ComVisible(false)]
    public delegate void _IAdvNumEditEvents_ErrorEventHandler(short ErrorCode, [MarshalAs(UnmanagedType.BStr)] string ErrorMessage);
    
    [ComVisible(false)]
    public delegate void _IAdvNumEditEvents_IncDecButtonClickedEventHandler(bool IncButton);
    
    [ComVisible(false)]
    public delegate void _IAdvNumEditEvents_KeyDownEventHandler(short KeyCode, short Shift);
    
    /// <summary>
    /// Matches KeyPress: a single by-value short, so nothing flows back to the control.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IAdvNumEditEvents_KeyPressEventHandler(short KeyAscii);
    
    [ComVisible(false)]
    public delegate void _IAdvNumEditEvents_KeyUpEventHandler(short KeyCode, short Shift);
    
    [ComVisible(false)]
    public delegate void _IAdvNumEditEvents_MouseDownEventHandler(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
    
    [ComVisible(false)]
    public delegate void _IAdvNumEditEvents_MouseMoveEventHandler(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
    
    [ComVisible(false)]
    public delegate void _IAdvNumEditEvents_MouseUpEventHandler(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
    
    [ComVisible(false)]
    public delegate void _IAdvNumEditEvents_ValueChangedEventHandler([MarshalAs(UnmanagedType.Struct)] ref object Value, [MarshalAs(UnmanagedType.Struct)] ref object PreviousValue, bool OutOfRange);
    
    /// <summary>
    /// Keeps the three by-reference VARIANTs and the VARIANT_BOOL flag of
    /// _IAdvNumEditEvents.ValueChanging, so a handler's assignment to NewValue can reach the
    /// caller.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IAdvNumEditEvents_ValueChangingEventHandler([MarshalAs(UnmanagedType.Struct)] ref object NewValue, [MarshalAs(UnmanagedType.Struct)] ref object AttemptedValue, [MarshalAs(UnmanagedType.Struct)] ref object PreviousValue, bool OutOfRange);
}
