/*
 * Declares managed bindings for a COM button control. AdvButtonClass is an imported coclass whose
 * extern methods the runtime forwards to the native object through the dual IAdvButton interface,
 * and AdvButtonStyles lists the control's numbered visual styles. Events flow the other way: the
 * native object calls the methods of _IAdvButtonEvents_SinkHelper, and each method passes its
 * arguments unchanged to the delegate in the matching field, or drops the event when that field is
 * null. The sink's delegate fields and cookie are public, so whatever code attaches the sink sets
 * them directly.
 */
#pragma warning disable 1591

namespace ADVBUTTONLib
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using System;
    using stdole;
    
    
    [TypeLibType(((short)(2)))]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("CDFD77E7-8A7C-4B3F-9572-FF48A12A53D6")]
    [ComSourceInterfaces("ADVBUTTONLib._IAdvButtonEvents\0\0")]
    [ComImport()]
    public partial class AdvButtonClass : IAdvButton, AdvButton, _IAdvButtonEvents_Event
    {
        /// <summary>
        /// SpecialName marks this as a by-value property setter under DispId 51, so the font is
        /// assigned by calling this method rather than through a C# property. The IFontDisp
        /// reference is marshaled as a COM interface pointer.
        /// </summary>
        [DispId(51)]
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern  void let_Font([In, MarshalAs(UnmanagedType.Interface)] [ComAliasName("stdole.IFontDisp")] IFontDisp ppFont);
        
        /// <summary>
        /// Both style methods pass the file name as a BSTR. What is read from or written to that
        /// file is decided by the native control.
        /// </summary>
        [DispId(20)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern  void ImportStyle([MarshalAs(UnmanagedType.BStr)] string bstrFileName);
        
        [DispId(21)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern  void ExportStyle([MarshalAs(UnmanagedType.BStr)] string bstrFileName);
        
        /// <summary>
        /// -552 is the standard OLE dispatch ID for an About box, so containers that look up that
        /// ID reach this method.
        /// </summary>
        [DispId(-552)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern  void AboutBox();
        
        /// <summary>
        /// TypeLibFunc 64 is the FHidden flag. This method and ChangeObjectPosition are hidden from
        /// type-library browsers but remain callable.
        /// </summary>
        [TypeLibFunc(((short)(64)))]
        [DispId(23)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern  void AdjustObjectPosition([MarshalAs(UnmanagedType.BStr)] string bstrName);
        
        /// <summary>
        /// The runtime passes arguments by position, so the order left, top, right, bottom and then
        /// bMove must match the native signature.
        /// </summary>
        [TypeLibFunc(((short)(64)))]
        [DispId(24)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern  void ChangeObjectPosition(int nLeft, int nTop, int nRight, int nBottom, 
                bool bMove);
    }
    
    [TypeLibType(((short)(4160)))]
    [Guid("91430C1A-8DCF-4CA2-B00E-55189453C31B")]
    [ComImport()]
    public partial interface IAdvButton
    {
        /// <summary>
        /// The interface repeats the class's members with the same dispatch IDs. Its TypeLibType of
        /// 4160 combines FDual and FDispatchable, so calls may go through either the vtable or
        /// IDispatch.
        /// </summary>
        [DispId(51)]
        [SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void let_Font([In, MarshalAs(UnmanagedType.Interface)] [ComAliasName("stdole.IFontDisp")] IFontDisp ppFont);
        
        [DispId(20)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ImportStyle([MarshalAs(UnmanagedType.BStr)] string bstrFileName);
        
        [DispId(21)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ExportStyle([MarshalAs(UnmanagedType.BStr)] string bstrFileName);
        
        [DispId(-552)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AboutBox();
        
        [TypeLibFunc(((short)(64)))]
        [DispId(23)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AdjustObjectPosition([MarshalAs(UnmanagedType.BStr)] string bstrName);
        
        [TypeLibFunc(((short)(64)))]
        [DispId(24)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ChangeObjectPosition(int nLeft, int nTop, int nRight, int nBottom, bool bMove);
    }
    
    /// <summary>Перечисление AdvButtonStyles</summary>
    public enum AdvButtonStyles
    {
        /// <summary>
        /// The values run without gaps from 0 to 22 and are the numbers exchanged with the control.
        /// Casting an int outside that range gives an unnamed value rather than an error.
        /// </summary>
        advButtonStyleVToggle = 0,
        advButtonStyleHToggle = 1,
        advButtonStyleSquareStarLED = 2,
        advButtonStyleRoundStarLED = 3,
        advButtonStyleRoundPushButton = 4,
        advButtonStyleSquarePushButton = 5,
        advButtonStyleV3dSlide = 6,
        advButtonStyleH3dSlide = 7,
        advButtonStyleToggleOnOff = 8,
        advButtonStyleCommandOk = 9,
        advButtonStyleBitmap = 10,
        AdvButtonStyle3DOctagonPushButton = 11,
        advButtonStyle3DRoundLampPushButton = 12,
        advButtonStyle3DRoundPushButton = 13,
        advButtonStyle3DBigToggle = 14,
        advButtonStyle3DHandleToggle = 15,
        advButtonStyle3DRoundHandleToggle = 16,
        advButtonStyle3DRoundLampToggle = 17,
        advButtonStyle3DLampRocker = 18,
        advButtonStyle3DPushRocker = 19,
        advButtonStyle3DRoundRocker = 20,
        advButtonStyle3DSquareRocker = 21,
        advButtonStyle3DBitmap = 22,
    }

    /// <summary>
    /// ClassInterfaceType.None means COM sees only _IAdvButtonEvents on this object, not a
    /// generated class interface.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _IAdvButtonEvents_SinkHelper : _IAdvButtonEvents
    {
        /// <summary>
        /// Each delegate field stays null until assigned. While a field is null, the matching event
        /// method does nothing.
        /// </summary>
        public _IAdvButtonEvents_MouseDownEventHandler m_MouseDownDelegate;
        
        public _IAdvButtonEvents_MouseUpEventHandler m_MouseUpDelegate;
        
        public _IAdvButtonEvents_MouseMoveEventHandler m_MouseMoveDelegate;
        
        public _IAdvButtonEvents_KeyPressEventHandler m_KeyPressDelegate;
        
        public _IAdvButtonEvents_KeyUpEventHandler m_KeyUpDelegate;
        
        public _IAdvButtonEvents_KeyDownEventHandler m_KeyDownDelegate;
        
        public _IAdvButtonEvents_DblClickEventHandler m_DblClickDelegate;
        
        public _IAdvButtonEvents_ClickEventHandler m_ClickDelegate;
        
        public _IAdvButtonEvents_ErrorEventHandler m_ErrorDelegate;
        
        public _IAdvButtonEvents_ObjectPositionChangeEventHandler m_ObjectPositionChangeDelegate;
        
        public _IAdvButtonEvents_ValueChangedEventHandler m_ValueChangedDelegate;
        
        /// <summary>
        /// Set to 0 by the constructor and not read or written anywhere else in this class.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// The mouse events pass two shorts and two ints straight through; the sink neither checks
        /// nor converts them.
        /// </summary>
        public void MouseDown(short a, short b, int c, int d)
        {
            if ((this.m_MouseDownDelegate != null))
            {
                this.m_MouseDownDelegate(a, b, c, d);
                return;
            }
        }
        
        public void MouseUp(short a, short b, int c, int d)
        {
            if ((this.m_MouseUpDelegate != null))
            {
                this.m_MouseUpDelegate(a, b, c, d);
                return;
            }
        }
        
        public void MouseMove(short a, short b, int c, int d)
        {
            if ((this.m_MouseMoveDelegate != null))
            {
                this.m_MouseMoveDelegate(a, b, c, d);
                return;
            }
        }
        
        /// <summary>
        /// The key events forward their short arguments unchanged in the order received.
        /// </summary>
        public void KeyPress(short a)
        {
            if ((this.m_KeyPressDelegate != null))
            {
                this.m_KeyPressDelegate(a);
                return;
            }
        }
        
        public void KeyUp(short a, short b)
        {
            if ((this.m_KeyUpDelegate != null))
            {
                this.m_KeyUpDelegate(a, b);
                return;
            }
        }
        
        public void KeyDown(short a, short b)
        {
            if ((this.m_KeyDownDelegate != null))
            {
                this.m_KeyDownDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// DblClick and Click carry no arguments, so the sink only decides whether a delegate is
        /// present.
        /// </summary>
        public void DblClick()
        {
            if ((this.m_DblClickDelegate != null))
            {
                this.m_DblClickDelegate();
                return;
            }
        }
        
        public void Click()
        {
            if ((this.m_ClickDelegate != null))
            {
                this.m_ClickDelegate();
                return;
            }
        }
        
        /// <summary>
        /// Forwards the short code and the string unchanged, including a null string.
        /// </summary>
        public void Error(short a, string b)
        {
            if ((this.m_ErrorDelegate != null))
            {
                this.m_ErrorDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Forwards the name and the four double values in the order received.
        /// </summary>
        public void ObjectPositionChange(string a, double b, double c, double d, double e)
        {
            if ((this.m_ObjectPositionChangeDelegate != null))
            {
                this.m_ObjectPositionChangeDelegate(a, b, c, d, e);
                return;
            }
        }
        
        /// <summary>
        /// ValueChanged passes a single bool through to its delegate.
        /// </summary>
        public void ValueChanged(bool a)
        {
            if ((this.m_ValueChangedDelegate != null))
            {
                this.m_ValueChangedDelegate(a);
                return;
            }
        }
        
        /// <summary>
        /// Because the constructor is internal, only code in this assembly can create a sink. The
        /// explicit assignments set the same values the fields would get by default.
        /// </summary>
        internal _IAdvButtonEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_MouseDownDelegate = null;
            this.m_MouseUpDelegate = null;
            this.m_MouseMoveDelegate = null;
            this.m_KeyPressDelegate = null;
            this.m_KeyUpDelegate = null;
            this.m_KeyDownDelegate = null;
            this.m_DblClickDelegate = null;
            this.m_ClickDelegate = null;
            this.m_ErrorDelegate = null;
            this.m_ObjectPositionChangeDelegate = null;
            this.m_ValueChangedDelegate = null;
        }
    }
}

#pragma warning restore 1591
