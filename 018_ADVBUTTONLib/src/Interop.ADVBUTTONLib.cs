/*
 * Declares the COM contracts of an advanced button control for .NET callers. An IDispatch-only
 * event interface receives the control's value, position, keyboard, mouse and error notifications.
 * Each event has a delegate with the same parameters for handler code, and a dual interface loads
 * an image. Nothing here has a body: the runtime marshals every call by the declared GUIDs and
 * dispatch IDs, so these must match the control's type library.
 */
using System;
using System.Runtime.InteropServices;

namespace ADVBUTTONLib
{
    /// <summary>
    /// InterfaceType 2 is InterfaceIsIDispatch, so events arrive through IDispatch::Invoke and are
    /// routed by DispId rather than by member order; TypeLibType 0x1000 marks the interface
    /// dispatchable.
    /// </summary>
    [Guid("48d64fda-0d0e-4f68-bd4c-31f3c935c582")]
    [InterfaceType(2)]
    [TypeLibType(0x1000)]
    [ComImport]
    public interface _IAdvButtonEvents
    {
        /// <summary>
        /// PreserveSig keeps each signature exactly as declared, with no HRESULT rewriting, so sink
        /// methods simply return void.
        /// </summary>
        [PreserveSig]
        [DispId(1)]
        void ValueChanged(bool Value);
        [PreserveSig]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(2)]
        void ObjectPositionChange([MarshalAs(UnmanagedType.BStr)] string bstrName, double fLeft, double fTop, double fRight, double fBottom);
        /// <summary>
        /// DispIds -600 through -607 are the standard OLE stock event IDs for click, double-click,
        /// key and mouse events, so containers recognise them without custom IDs.
        /// </summary>
        [PreserveSig]
        [DispId(-600)]
        void Click();
        [PreserveSig]
        [DispId(-601)]
        void DblClick();
        [PreserveSig]
        [DispId(-602)]
        void KeyDown(short KeyCode, short Shift);
        [PreserveSig]
        [DispId(-603)]
        void KeyPress(short KeyAscii);
        [PreserveSig]
        [DispId(-604)]
        void KeyUp(short KeyCode, short Shift);
        /// <summary>
        /// The stdole aliases on x and y mark them as pixel coordinates.
        /// </summary>
        [PreserveSig]
        [DispId(-605)]
        void MouseDown(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        [PreserveSig]
        [DispId(-606)]
        void MouseMove(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        [PreserveSig]
        [DispId(-607)]
        void MouseUp(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        [PreserveSig]
        [DispId(3)]
        void Error(short errorCode, [MarshalAs(UnmanagedType.BStr)] string errorMessage);
    }
    /// <summary>
    /// ComVisible(false) keeps these delegates out of COM; each one mirrors the parameters of one
    /// event method above.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IAdvButtonEvents_ValueChangedEventHandler(bool Value);
    [ComVisible(false)]
    public delegate void _IAdvButtonEvents_ObjectPositionChangeEventHandler([MarshalAs(UnmanagedType.BStr)] string bstrName, double fLeft, double fTop, double fRight, double fBottom);
    [ComVisible(false)]
    public delegate void _IAdvButtonEvents_ErrorEventHandler(short errorCode, [MarshalAs(UnmanagedType.BStr)] string errorMessage);
    [ComVisible(false)]
    public delegate void _IAdvButtonEvents_ClickEventHandler();
    [ComVisible(false)]
    public delegate void _IAdvButtonEvents_DblClickEventHandler();
    [ComVisible(false)]
    public delegate void _IAdvButtonEvents_KeyDownEventHandler(short KeyCode, short Shift);
    [ComVisible(false)]
    public delegate void _IAdvButtonEvents_KeyPressEventHandler(short KeyAscii);
    [ComVisible(false)]
    public delegate void _IAdvButtonEvents_KeyUpEventHandler(short KeyCode, short Shift);
    [ComVisible(false)]
    public delegate void _IAdvButtonEvents_MouseDownEventHandler(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
    [ComVisible(false)]
    public delegate void _IAdvButtonEvents_MouseMoveEventHandler(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
    [ComVisible(false)]
    public delegate void _IAdvButtonEvents_MouseUpEventHandler(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
    /// <summary>
    /// TypeLibType 0x1040 combines the dispatchable and dual flags, so LoadFile is reachable both
    /// through the vtable and through IDispatch.
    /// </summary>
    [Guid("fc0e37af-24a9-40d5-9a8c-368b4740dc99")]
    [TypeLibType(0x1040)]
    [ComImport]
    public interface IAdvImage
    {
        /// <summary>
        /// The MarshalAs attribute passes the string to the control as a COM BSTR.
        /// </summary>
        [DispId(21)]
        void LoadFile([MarshalAs(UnmanagedType.BStr)] string bstrUrl);
    }
}
