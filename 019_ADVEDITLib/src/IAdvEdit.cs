/*
 * Declares the .NET view of two COM controls, an LED display and a numeric edit, so managed code
 * can create them, set their properties and attach handlers to their events. Each coclass
 * interface, AdvLED and AdvNumEdit, carries ComImport, a Guid and a CoClass attribute, so `new` on
 * it builds AdvLEDClass or AdvNumEditClass. Each one also joins the control's property interface
 * with its add_/remove_ event interface. The property interfaces tag every member with a DispId,
 * and the classes repeat the same IDs on extern members whose bodies the runtime supplies. The
 * numeric edit's event provider releases its connections in a finalizer-driven Cleanup that locks
 * the provider, unadvises each sink cookie and then nulls its fields.
 */
namespace ADVEDITLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Threading;

    /// <summary>
    /// The LED's properties, which AxAdvLED forwards. Colours are OLE colours; the values, limits
    /// and steps are VARIANTs.
    /// </summary>
    public partial interface IAdvLED
    {
        /// <summary>
        /// Each DispId is the dispatch ID that late-bound callers and containers use to reach the
        /// member. AdvLEDClass repeats every number on its matching member, so a change on one side
        /// has to be made on the other as well.
        /// </summary>
        [DispId(1)] bool ShowButton { get; set; }
        /// <summary>
        /// Enum-typed properties cross to COM as their underlying integer values; the control
        /// receives the number, not the enum name.
        /// </summary>
        [DispId(2)] AdvButtonPosition ButtonPosition { get; set; }
        [DispId(3)] AdvButtonStyle ButtonStyle { get; set; }
        [DispId(4)] AdvFrameStyle CtrlBorderStyle { get; set; }
        [DispId(5)] AdvDispBorderStyle DispBorderStyle { get; set; }
        /// <summary>
        /// These colour properties are uint rather than System.Drawing.Color, so a caller holding a
        /// Color converts it first, for example with (uint)ColorTranslator.ToOle(color).
        /// </summary>
        [DispId(6)] uint ButtonColor { get; set; }
        [DispId(8)] uint CtrlBackColor { get; set; }
        [DispId(9)] uint LEDForeColor { get; set; }
        [DispId(10)] uint LEDBackColor { get; set; }
        /// <summary>
        /// IncStep and AccelIncStep are typed object, so any value the interop layer can wrap in a
        /// VARIANT is accepted here; whether the control accepts that value is decided on the COM
        /// side.
        /// </summary>
        [DispId(11)] object IncStep { get; set; }
        [DispId(12)] object AccelIncStep { get; set; }
        /// <summary>
        /// Unlike the two steps, AccelIncDelay is a fixed int, so it marshals as a 32-bit integer
        /// with no VARIANT wrapping.
        /// </summary>
        [DispId(13)] int AccelIncDelay { get; set; }
        /// <summary>
        /// Value, Minimum and Maximum are all object. A caller can pass an int, a double or a
        /// decimal, but reading a value back yields whatever VARIANT type the control returns,
        /// boxed, so a direct unboxing cast such as (int) fails when the box holds a double;
        /// converting avoids this.
        /// </summary>
        [DispId(14)] object Value { get; set; }
        [DispId(15)] object Minimum { get; set; }
        [DispId(16)] object Maximum { get; set; }
        [DispId(17)] bool RangeChecking { get; set; }
        /// <summary>
        /// -514 is the standard stock dispatch ID for Enabled, which is why it breaks the otherwise
        /// positive numbering; containers reach the property by that well-known ID.
        /// </summary>
        [DispId(-514)] bool Enabled { get; set; }
        /// <summary>
        /// DiscreteBase and DiscreteInterval are VARIANTs like the limits above, while Discrete
        /// next to them is a plain bool marshalled as VARIANT_BOOL.
        /// </summary>
        [DispId(29)] object DiscreteBase { get; set; }
        [DispId(30)] object DiscreteInterval { get; set; }
        [DispId(31)] bool Discrete { get; set; }
        [DispId(32)] bool Frame3D { get; set; }
        [DispId(33)] AdvDispAppearance DispAppearance { get; set; }
        /// <summary>
        /// FormatString marshals as a BSTR by default in a COM interface; assigning null sends a
        /// null BSTR.
        /// </summary>
        [DispId(34)] string FormatString { get; set; }
        /// <summary>
        /// Dispatch calls find a member by its DispId, not by where it appears, so LEDShadowColor
        /// works at 35 even though it comes after FormatString rather than beside the other
        /// colours.
        /// </summary>
        [DispId(35)] uint LEDShadowColor { get; set; }
    }

    /// <summary>
    /// The numeric edit's value, which AxAdvNumEdit forwards.
    /// </summary>
    public partial interface IAdvNumEdit
    {
        /// <summary>
        /// The numeric edit's Value uses DispId 14, the same as the LED's Value; dispatch IDs are
        /// scoped to one interface, so the two do not clash.
        /// </summary>
        [DispId(14)] object Value { get; set; }
    }

    /// <summary>
    /// The coclass interfaces: each control's default interface and its events, as the class
    /// exposes them.
    /// </summary>
    [Guid("2405D897-69A7-4D0E-91FF-A7931EEDC3B7")]
    [CoClass(typeof(AdvLEDClass))]
    [ComImport()]
    public interface AdvLED : IAdvLED, _IAdvLEDEvents_Event
    {
    }

    /// <summary>
    /// This follows the same pattern as AdvLED: the Guid names the interface to QueryInterface, and
    /// CoClass makes `new AdvNumEdit()` create an AdvNumEditClass.
    /// </summary>
    [Guid("4A6B50C5-BD7B-4A9B-A780-880504B79900")]
    [CoClass(typeof(AdvNumEditClass))]
    [ComImport()]
    public interface AdvNumEdit : IAdvNumEdit, _IAdvNumEditEvents_Event
    {
    }

    /// <summary>
    /// The LED's events as .NET events, in the add_/remove_ form the event provider implements.
    /// </summary>
    [ComVisible(false)]
    public interface _IAdvLEDEvents_Event
    {
        /// <summary>
        /// The LED has nine events, each with an add_ and a remove_ method typed to its own
        /// delegate; this interface has no key events, unlike the numeric edit's.
        /// </summary>
        void add_ValueChanged(_IAdvLEDEvents_ValueChangedEventHandler handler);
        void remove_ValueChanged(_IAdvLEDEvents_ValueChangedEventHandler handler);
        void add_ValueChanging(_IAdvLEDEvents_ValueChangingEventHandler handler);
        void remove_ValueChanging(_IAdvLEDEvents_ValueChangingEventHandler handler);
        void add_Error(_IAdvLEDEvents_ErrorEventHandler handler);
        void remove_Error(_IAdvLEDEvents_ErrorEventHandler handler);
        void add_IncDecButtonClicked(_IAdvLEDEvents_IncDecButtonClickedEventHandler handler);
        void remove_IncDecButtonClicked(_IAdvLEDEvents_IncDecButtonClickedEventHandler handler);
        void add_MouseDown(_IAdvLEDEvents_MouseDownEventHandler handler);
        void remove_MouseDown(_IAdvLEDEvents_MouseDownEventHandler handler);
        void add_MouseUp(_IAdvLEDEvents_MouseUpEventHandler handler);
        void remove_MouseUp(_IAdvLEDEvents_MouseUpEventHandler handler);
        void add_Click(_IAdvLEDEvents_ClickEventHandler handler);
        void remove_Click(_IAdvLEDEvents_ClickEventHandler handler);
        void add_DblClick(_IAdvLEDEvents_DblClickEventHandler handler);
        void remove_DblClick(_IAdvLEDEvents_DblClickEventHandler handler);
        void add_MouseMove(_IAdvLEDEvents_MouseMoveEventHandler handler);
        void remove_MouseMove(_IAdvLEDEvents_MouseMoveEventHandler handler);
    }

    /// <summary>
    /// The numeric edit's events, in the same form.
    /// </summary>
    [ComVisible(false)]
    public interface _IAdvNumEditEvents_Event
    {
        /// <summary>
        /// The numeric edit has twelve events: the nine the LED has, plus KeyPress, KeyDown and
        /// KeyUp. The delegate types are distinct for each control, so an LED handler cannot be
        /// attached to a numeric edit event of the same name, because C# does not convert between
        /// different delegate types.
        /// </summary>
        void add_ValueChanged(_IAdvNumEditEvents_ValueChangedEventHandler handler);
        void remove_ValueChanged(_IAdvNumEditEvents_ValueChangedEventHandler handler);
        void add_ValueChanging(_IAdvNumEditEvents_ValueChangingEventHandler handler);
        void remove_ValueChanging(_IAdvNumEditEvents_ValueChangingEventHandler handler);
        void add_Error(_IAdvNumEditEvents_ErrorEventHandler handler);
        void remove_Error(_IAdvNumEditEvents_ErrorEventHandler handler);
        void add_IncDecButtonClicked(_IAdvNumEditEvents_IncDecButtonClickedEventHandler handler);
        void remove_IncDecButtonClicked(_IAdvNumEditEvents_IncDecButtonClickedEventHandler handler);
        void add_KeyPress(_IAdvNumEditEvents_KeyPressEventHandler handler);
        void remove_KeyPress(_IAdvNumEditEvents_KeyPressEventHandler handler);
        void add_KeyDown(_IAdvNumEditEvents_KeyDownEventHandler handler);
        void remove_KeyDown(_IAdvNumEditEvents_KeyDownEventHandler handler);
        void add_KeyUp(_IAdvNumEditEvents_KeyUpEventHandler handler);
        void remove_KeyUp(_IAdvNumEditEvents_KeyUpEventHandler handler);
        void add_MouseDown(_IAdvNumEditEvents_MouseDownEventHandler handler);
        void remove_MouseDown(_IAdvNumEditEvents_MouseDownEventHandler handler);
        void add_MouseUp(_IAdvNumEditEvents_MouseUpEventHandler handler);
        void remove_MouseUp(_IAdvNumEditEvents_MouseUpEventHandler handler);
        void add_Click(_IAdvNumEditEvents_ClickEventHandler handler);
        void remove_Click(_IAdvNumEditEvents_ClickEventHandler handler);
        void add_DblClick(_IAdvNumEditEvents_DblClickEventHandler handler);
        void remove_DblClick(_IAdvNumEditEvents_DblClickEventHandler handler);
        void add_MouseMove(_IAdvNumEditEvents_MouseMoveEventHandler handler);
        void remove_MouseMove(_IAdvNumEditEvents_MouseMoveEventHandler handler);
    }

    /// <summary>
    /// The coclasses' share of the members above, forwarded to the COM object like the others.
    /// </summary>
    public partial class AdvLEDClass
    {
        /// <summary>
        /// Every member of this class is extern with MethodCodeType.Runtime, so the runtime, not
        /// managed code, supplies the body and routes the call to the COM object; a failing HRESULT
        /// comes back as an exception. The DispId on each member repeats the one on the same
        /// property of IAdvLED.
        /// </summary>
        [DispId(1)] public virtual extern bool ShowButton { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
        [DispId(2)] public virtual extern AdvButtonPosition ButtonPosition { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
        [DispId(3)] public virtual extern AdvButtonStyle ButtonStyle { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
        [DispId(4)] public virtual extern AdvFrameStyle CtrlBorderStyle { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
        [DispId(5)] public virtual extern AdvDispBorderStyle DispBorderStyle { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
        [DispId(6)] public virtual extern uint ButtonColor { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
        [DispId(8)] public virtual extern uint CtrlBackColor { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
        [DispId(9)] public virtual extern uint LEDForeColor { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
        [DispId(10)] public virtual extern uint LEDBackColor { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
        /// <summary>
        /// The step properties take object here as in the interface, so what the caller assigns is
        /// boxed and wrapped in a VARIANT on the way in.
        /// </summary>
        [DispId(11)] public virtual extern object IncStep { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
        [DispId(12)] public virtual extern object AccelIncStep { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
        [DispId(13)] public virtual extern int AccelIncDelay { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Value is boxed on the way in and unboxed by the caller on the way out; assigning null
        /// sends an empty VARIANT rather than a number.
        /// </summary>
        [DispId(14)] public virtual extern object Value { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
        [DispId(15)] public virtual extern object Minimum { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
        [DispId(16)] public virtual extern object Maximum { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
        [DispId(17)] public virtual extern bool RangeChecking { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
        /// <summary>
        /// Enabled keeps the stock ID -514 here as well, matching IAdvLED, so callers reach the
        /// same property through either the class or the interface.
        /// </summary>
        [DispId(-514)] public virtual extern bool Enabled { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
        [DispId(29)] public virtual extern object DiscreteBase { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
        [DispId(30)] public virtual extern object DiscreteInterval { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
        [DispId(31)] public virtual extern bool Discrete { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
        [DispId(32)] public virtual extern bool Frame3D { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
        [DispId(33)] public virtual extern AdvDispAppearance DispAppearance { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
        /// <summary>
        /// FormatString crosses as a BSTR in both directions, matching its declaration in IAdvLED.
        /// </summary>
        [DispId(34)] public virtual extern string FormatString { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
        [DispId(35)] public virtual extern uint LEDShadowColor { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
        /// <summary>
        /// The event methods follow the properties, one extern add_/remove_ pair per event, and
        /// keep the names and delegate types of _IAdvLEDEvents_Event.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void add_ValueChanged(_IAdvLEDEvents_ValueChangedEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void remove_ValueChanged(_IAdvLEDEvents_ValueChangedEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void add_ValueChanging(_IAdvLEDEvents_ValueChangingEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void remove_ValueChanging(_IAdvLEDEvents_ValueChangingEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void add_Error(_IAdvLEDEvents_ErrorEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void remove_Error(_IAdvLEDEvents_ErrorEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void add_IncDecButtonClicked(_IAdvLEDEvents_IncDecButtonClickedEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void remove_IncDecButtonClicked(_IAdvLEDEvents_IncDecButtonClickedEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void add_MouseDown(_IAdvLEDEvents_MouseDownEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void remove_MouseDown(_IAdvLEDEvents_MouseDownEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void add_MouseUp(_IAdvLEDEvents_MouseUpEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void remove_MouseUp(_IAdvLEDEvents_MouseUpEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void add_Click(_IAdvLEDEvents_ClickEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void remove_Click(_IAdvLEDEvents_ClickEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void add_DblClick(_IAdvLEDEvents_DblClickEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void remove_DblClick(_IAdvLEDEvents_DblClickEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void add_MouseMove(_IAdvLEDEvents_MouseMoveEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void remove_MouseMove(_IAdvLEDEvents_MouseMoveEventHandler handler);
    }

    public partial class AdvNumEditClass
    {
        /// <summary>
        /// Value keeps DispId 14, matching IAdvNumEdit; because it is typed object, a result read
        /// back needs converting to the numeric type the caller wants.
        /// </summary>
        [DispId(14)] public virtual extern object Value { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
        /// <summary>
        /// The twelve event pairs mirror _IAdvNumEditEvents_Event in name and delegate type, and
        /// are extern just like the property.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void add_ValueChanged(_IAdvNumEditEvents_ValueChangedEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void remove_ValueChanged(_IAdvNumEditEvents_ValueChangedEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void add_ValueChanging(_IAdvNumEditEvents_ValueChangingEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void remove_ValueChanging(_IAdvNumEditEvents_ValueChangingEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void add_Error(_IAdvNumEditEvents_ErrorEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void remove_Error(_IAdvNumEditEvents_ErrorEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void add_IncDecButtonClicked(_IAdvNumEditEvents_IncDecButtonClickedEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void remove_IncDecButtonClicked(_IAdvNumEditEvents_IncDecButtonClickedEventHandler handler);
        /// <summary>
        /// The key events appear on this class but not on AdvLEDClass, because only the numeric
        /// edit's event interface declares them.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void add_KeyPress(_IAdvNumEditEvents_KeyPressEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void remove_KeyPress(_IAdvNumEditEvents_KeyPressEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void add_KeyDown(_IAdvNumEditEvents_KeyDownEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void remove_KeyDown(_IAdvNumEditEvents_KeyDownEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void add_KeyUp(_IAdvNumEditEvents_KeyUpEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void remove_KeyUp(_IAdvNumEditEvents_KeyUpEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void add_MouseDown(_IAdvNumEditEvents_MouseDownEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void remove_MouseDown(_IAdvNumEditEvents_MouseDownEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void add_MouseUp(_IAdvNumEditEvents_MouseUpEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void remove_MouseUp(_IAdvNumEditEvents_MouseUpEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void add_Click(_IAdvNumEditEvents_ClickEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void remove_Click(_IAdvNumEditEvents_ClickEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void add_DblClick(_IAdvNumEditEvents_DblClickEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void remove_DblClick(_IAdvNumEditEvents_DblClickEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void add_MouseMove(_IAdvNumEditEvents_MouseMoveEventHandler handler);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] public virtual extern void remove_MouseMove(_IAdvNumEditEvents_MouseMoveEventHandler handler);
    }

    internal sealed partial class _IAdvNumEditEvents_EventProvider
    {
        /// <summary>
        /// Runs on the finalizer thread when the provider is collected. Because it delegates to
        /// Cleanup, an earlier Cleanup that already nulled the fields leaves nothing for it to do.
        /// </summary>
        ~_IAdvNumEditEvents_EventProvider()
        {
            Cleanup();
        }

        /// <summary>
        /// Unadvises every sink still connected and lets the connection point go.
        /// </summary>
        private void Cleanup()
        {
            // The lock is taken on the provider instance, which serialises this method with any
            // other code that locks the same object; Enter comes before the try, so Exit only runs
            // once the lock is held.
            Monitor.Enter(this);
            try
            {
                // The end of this method sets the connection point to null, so a repeated Cleanup
                // returns here; the return still passes through finally and releases the lock.
                if (m_ConnectionPoint == null)
                {
                    return;
                }
                // Each stored sink helper holds the cookie for one connection, and the loop
                // disconnects them in the list's order.
                foreach (_IAdvNumEditEvents_SinkHelper sinkHelper in m_aEventSinkHelpers)
                {
                    // Unadvise receives the helper's m_dwCookie; if it throws, the remaining sinks
                    // stay advised and the fields below are not cleared.
                    m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                }
                // The fields are nulled only after the loop finishes, so any later call stops at
                // the null check instead of unadvising the same cookies twice.
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
            finally
            {
                // This runs on the early return, on normal completion and on an exception, so the
                // lock on the provider is always released.
                Monitor.Exit(this);
            }
        }
    }
}
