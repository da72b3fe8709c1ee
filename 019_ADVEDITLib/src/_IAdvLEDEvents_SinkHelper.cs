/*
 * Passes each call made through the _IAdvLEDEvents interface on to the matching public delegate
 * field. The class has no logic of its own: each method reads its one field and, when the field is
 * non-null, calls it with the same arguments. A null field makes the call do nothing. The fields
 * and m_dwCookie are public, so the code that creates the helper assigns the handlers and keeps
 * the cookie.
 */
using System.Runtime.InteropServices;
namespace ADVEDITLib{
	using System.Runtime.InteropServices;


    /// <summary>
    /// With ClassInterfaceType.None no class interface is generated, so COM clients see this type
    /// only through _IAdvLEDEvents.
    /// </summary>
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    public sealed class _IAdvLEDEvents_SinkHelper : _IAdvLEDEvents
    {
        public _IAdvLEDEvents_MouseMoveEventHandler m_MouseMoveDelegate;
        public _IAdvLEDEvents_DblClickEventHandler m_DblClickDelegate;
        public _IAdvLEDEvents_ClickEventHandler m_ClickDelegate;
        public _IAdvLEDEvents_MouseUpEventHandler m_MouseUpDelegate;
        public _IAdvLEDEvents_MouseDownEventHandler m_MouseDownDelegate;
        public _IAdvLEDEvents_IncDecButtonClickedEventHandler m_IncDecButtonClickedDelegate;
        public _IAdvLEDEvents_ErrorEventHandler m_ErrorDelegate;
        public _IAdvLEDEvents_ValueChangingEventHandler m_ValueChangingDelegate;
        public _IAdvLEDEvents_ValueChangedEventHandler m_ValueChangedDelegate;

        /// <summary>
        /// It starts at 0, and no member of this class reads it.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// The constructor is internal, so only code in this assembly can create the helper. Every
        /// delegate starts null, so no interface call does anything until a handler is assigned.
        /// </summary>
        internal _IAdvLEDEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_MouseMoveDelegate = null;
            m_DblClickDelegate = null;
            m_ClickDelegate = null;
            m_MouseUpDelegate = null;
            m_MouseDownDelegate = null;
            m_IncDecButtonClickedDelegate = null;
            m_ErrorDelegate = null;
            m_ValueChangingDelegate = null;
            m_ValueChangedDelegate = null;
        }

        public void MouseMove(short a, short b, int c, int d)
        {
            if (m_MouseMoveDelegate != null)
                m_MouseMoveDelegate( a, b, c, d);
        }
        public void DblClick()
        {
            if (m_DblClickDelegate != null)
                m_DblClickDelegate();
        }
        public void Click()
        {
            if (m_ClickDelegate != null)
                m_ClickDelegate();
        }
        public void MouseUp(short a, short b, int c, int d)
        {
            if (m_MouseUpDelegate != null)
                m_MouseUpDelegate( a, b, c, d);
        }
        public void MouseDown(short a, short b, int c, int d)
        {
            if (m_MouseDownDelegate != null)
                m_MouseDownDelegate( a, b, c, d);
        }
        public void IncDecButtonClicked(bool a)
        {
            if (m_IncDecButtonClickedDelegate != null)
                m_IncDecButtonClickedDelegate( a);
        }
        public void Error(short a, string b)
        {
            if (m_ErrorDelegate != null)
                m_ErrorDelegate( a, b);
        }
        /// <summary>
        /// The arguments are passed on by ref, so any value a handler assigns to a, b or c is
        /// written back to the caller of ValueChanging.
        /// </summary>
        public void ValueChanging(ref object a, ref object b, ref object c, bool d)
        {
            if (m_ValueChangingDelegate != null)
                m_ValueChangingDelegate(ref  a, ref  b, ref  c, d);
        }
        public void ValueChanged(ref object a, ref object b, bool c)
        {
            if (m_ValueChangedDelegate != null)
                m_ValueChangedDelegate(ref  a, ref  b, c);
        }
    }
}
