/*
 * Declares managed wrappers for a COM type library of adjuster controls: the knob and slider
 * classes, the option enums their properties take, and the axis and caption interfaces. Each
 * method and accessor is extern with InternalCall, so the runtime forwards every call to the
 * native object and matches it by the DispId on the member. Strings are marshaled as BSTR and
 * object-typed values as VARIANT. Objects link to each other only through interface pointers: a
 * knob or slider hands out an IAdvCaption through GetCaption, and an axis returns IAdvTicks and
 * IAdvLabels. Enum numbers and DispIds must match the native type library exactly, or calls reach
 * the wrong member or carry the wrong option.
 */
namespace ADVADJUSTERLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Reflection;

    /// <summary>
    /// Text alignment option, used by IAdvAxis.CaptionAlignment; the numbers cross the COM boundary
    /// as plain integers, so each one must equal the type library's value.
    /// </summary>
    [Guid("89C0D13F-238E-4DF8-BB71-D0FBAB99EF88")]
    public enum AdvAlignment
    {
        advAlignmentLeft = 0,
        advAlignmentCenter = 1,
        advAlignmentRight = 2
    }

    /// <summary>
    /// Border shape options; advNoBorder is 3, after the three drawn shapes, so inserting a member
    /// before it would shift the integer the native side receives.
    /// </summary>
    [Guid("92F61EE4-0F90-43A3-B254-0763EB97FB1C")]
    public enum AdvBorderStyle
    {
        advRect = 0,
        advRoundRect = 1,
        advEllipse = 2,
        advNoBorder = 3
    }

    /// <summary>
    /// Division modes passed to the native control as integers 0 to 2.
    /// </summary>
    [Guid("ED2EF81D-5692-4849-B386-1CE099CA6D19")]
    public enum AdvDivisionType
    {
        advAutomatic = 0,
        advByUnit = 1,
        advNumeric = 2
    }

    [ComImport, ComSourceInterfaces("ADVADJUSTERLib._IAdvKnobEvents\0\0"), ClassInterface(ClassInterfaceType.None), Guid("B60329AF-8260-4180-862D-8DFFE254BC30"), TypeLibType((short) 2)]
    public partial class AdvKnobClass : IAdvKnob, AdvKnob, _IAdvKnobEvents_Event
    {
        // Methods
        [MethodImpl(MethodImplOptions.InternalCall), DispId(14)]
        public virtual extern void ExportStyle([MarshalAs(UnmanagedType.BStr)] string szFilePath);
        /// <summary>
        /// Shares DispId 15 with ExportStyle's neighbour on the slider, so both controls expose the
        /// same style import and export slots; the path goes across as a BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(15)]
        public virtual extern void ImportStyle([MarshalAs(UnmanagedType.BStr)] string szFilePath);
        /// <summary>
        /// The caller passes an IAdvCaption by reference and the native method writes the caption
        /// object into it. On the knob this is DispId 0x10, while the slider uses 0x12.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10)]
        public virtual extern void GetCaption([MarshalAs(UnmanagedType.Interface)] ref IAdvCaption pVal);
        /// <summary>
        /// Writes MeterStyle through an explicit setter; TypeLibFunc 0x40 is the hidden flag, so
        /// tools that read the type library do not list it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(0x11), TypeLibFunc((short) 0x40)]
        public virtual extern void set_MeterStyle([In] int pVal);
        /// <summary>
        /// The getter returns a VARIANT boxed as object even though the setter takes an int, so
        /// callers must unbox or convert the result themselves.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, TypeLibFunc((short) 0x40), DispId(0x11)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object get_MeterStyle();
        /// <summary>
        /// DispId -550 is the standard OLE refresh dispatch id, which hosts use to ask the control
        /// to repaint.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-550)]
        public virtual extern void ReDraw();
        /// <summary>
        /// DispId -552 is the standard OLE about-box dispatch id.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-552)]
        public virtual extern void AboutBox();
    }

    [Guid("0C1CEC26-4BEB-4D23-90A3-95B6FAF4EA37")]
    public enum AdvKnobStyle
    {
        /// <summary>
        /// This member keeps the name AdvKnob, the same as the knob interface, and is selected by
        /// the value 0.
        /// </summary>
        AdvKnob = 0,
        advGauge = 1,
        advMeter = 2
    }

    [Guid("0F99B7BB-87CC-4FAC-86D4-2F4DC4F4EAC0")]
    public enum AdvLineStyle
    {
        advSolid = 0,
        advDash = 1,
        advDot = 2,
        advDashDot = 3,
        advDashDotDot = 4
    }

    [Guid("C64E66E1-9877-4466-961F-69C86B8CFF40")]
    public enum AdvPointerControlMode
    {
        /// <summary>
        /// Pointer control modes, passed as integers 0 to 3.
        /// </summary>
        advControl = 0,
        advSmooth = 1,
        advExact = 2,
        advIndicator = 3
    }

    [Guid("D49F7720-0179-4C8F-BAB4-C22D1F73F3A2")]
    public enum AdvPointerDirection
    {
        advNoPointer = 0,
        advLeftArrow = 1,
        advRightArrow = 2,
        advUpArrow = 3,
        advDownArrow = 4
    }

    [Guid("805A84E4-20A5-40D0-B2D9-03276E8D19FD")]
    public enum AdvPointerFillStyle
    {
        /// <summary>
        /// Fill modes for the pointer area, from 0 to 3; advDoNotFill is last at 3.
        /// </summary>
        advFillToMax = 0,
        advFillToMin = 1,
        advFillToBase = 2,
        advDoNotFill = 3
    }

    [Guid("5ED1814E-2C67-4E1A-9B1C-D1EC68529605")]
    public enum AdvPointerStyle
    {
        advSolidPointer = 0,
        advFlatPointer = 1
    }

    [ComImport, Guid("576492FC-EB92-4311-A0B4-0A47317F642C"), ClassInterface(ClassInterfaceType.None), ComSourceInterfaces("ADVADJUSTERLib._IAdvSliderEvents\0\0"), TypeLibType((short) 2)]
    public partial class AdvSliderClass : IAdvSlider, AdvSlider, _IAdvSliderEvents_Event
    {
        // Methods
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x12)]
        public virtual extern void GetCaption([MarshalAs(UnmanagedType.Interface)] ref IAdvCaption pVal);
        /// <summary>
        /// DispIds 14 and 15 here repeat those on AdvKnobClass; only GetCaption's DispId differs
        /// between the two classes.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(14)]
        public virtual extern void ExportStyle([MarshalAs(UnmanagedType.BStr)] string szFilePath);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(15)]
        public virtual extern void ImportStyle([MarshalAs(UnmanagedType.BStr)] string szFilePath);
        /// <summary>
        /// Uses the same standard refresh (-550) and about-box (-552) dispatch ids as the knob.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-550)]
        public virtual extern void ReDraw();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-552)]
        public virtual extern void AboutBox();
    }

    [Guid("11E1D0DE-8853-4398-B7A9-4B355298F4B4")]
    public enum AdvSliderPointerShape
    {
        /// <summary>
        /// Slider pointer shapes, from 0 (advNoShape) to 4; member names stand as declared because
        /// only the integer crosses to COM.
        /// </summary>
        advNoShape = 0,
        advTriangle = 1,
        advSpindle = 2,
        advOrignal = 3,
        advBlock = 4
    }

    [Guid("4121DFBA-E236-4096-939D-FCE5B444ADE8")]
    public enum AdvTextStyle
    {
        /// <summary>
        /// Text rendering styles, passed as integers 0 to 2.
        /// </summary>
        advNormal = 0,
        advShadow = 1,
        advGraven = 2
    }

    /// <summary>
    /// Axis interface; flags 0x1040 mark it dual and dispatchable, so it can be called through a
    /// vtable or by DispId. ComConversionLoss records that some type information was lost in
    /// conversion, which shows up in TheObject being a bare IntPtr.
    /// </summary>
    [ComConversionLoss, TypeLibType((short) 0x1040), Guid("711C443E-A1C9-4923-B1DF-3215F8FFAB43"), ComImport, DefaultMember("_Name")]
    public interface IAdvAxis
    {
        /// <summary>
        /// DispId 0 is the default member, matching the DefaultMember attribute, so late-bound code
        /// that uses the axis as a value gets _Name; it is hidden from browsing.
        /// </summary>
        [DispId(0)]
        string _Name { [MethodImpl(MethodImplOptions.InternalCall), DispId(0), TypeLibFunc((short) 0x40)] [return: MarshalAs(UnmanagedType.BStr)]
        get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0), TypeLibFunc((short) 0x40)] [param: In, MarshalAs(UnmanagedType.BStr)]
        set; }
        /// <summary>
        /// DispId -800 is the standard OLE name dispatch id, separate from the hidden default
        /// _Name.
        /// </summary>
        [DispId(-800)]
        string Name { [MethodImpl(MethodImplOptions.InternalCall), DispId(-800)] [return: MarshalAs(UnmanagedType.BStr)]
        get; [MethodImpl(MethodImplOptions.InternalCall), DispId(-800)] [param: In, MarshalAs(UnmanagedType.BStr)]
        set; }
        [DispId(1)]
        IAdvTicks Ticks { [DispId(1), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)]
        get; }
        [DispId(2)]
        IAdvLabels Labels { [MethodImpl(MethodImplOptions.InternalCall), DispId(2)] [return: MarshalAs(UnmanagedType.Interface)]
        get; }
        /// <summary>
        /// Maximum, Minimum and BaseValue travel as VARIANTs, so any COM-convertible numeric type
        /// can be assigned; the native side decides how it is read.
        /// </summary>
        [DispId(3)]
        object Maximum { [MethodImpl(MethodImplOptions.InternalCall), DispId(3)] [return: MarshalAs(UnmanagedType.Struct)]
        get; [MethodImpl(MethodImplOptions.InternalCall), DispId(3)] [param: In, MarshalAs(UnmanagedType.Struct)]
        set; }
        [DispId(4)]
        object Minimum { [DispId(4), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Struct)]
        get; [DispId(4), MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.Struct)]
        set; }
        [DispId(5)]
        object BaseValue { [MethodImpl(MethodImplOptions.InternalCall), DispId(5)] [return: MarshalAs(UnmanagedType.Struct)]
        get; [MethodImpl(MethodImplOptions.InternalCall), DispId(5)] [param: In, MarshalAs(UnmanagedType.Struct)]
        set; }
        [DispId(6)]
        string Caption { [MethodImpl(MethodImplOptions.InternalCall), DispId(6)] [return: MarshalAs(UnmanagedType.BStr)]
        get; [DispId(6), MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.BStr)]
        set; }
        [DispId(7)]
        bool Visible { [DispId(7), MethodImpl(MethodImplOptions.InternalCall)]
        get; [DispId(7), MethodImpl(MethodImplOptions.InternalCall)] [param: In]
        set; }
        [DispId(8)]
        bool Inverted { [DispId(8), MethodImpl(MethodImplOptions.InternalCall)]
        get; [MethodImpl(MethodImplOptions.InternalCall), DispId(8)] [param: In]
        set; }
        [DispId(9)]
        bool Discrete { [DispId(9), MethodImpl(MethodImplOptions.InternalCall)]
        get; [MethodImpl(MethodImplOptions.InternalCall), DispId(9)] [param: In]
        set; }
        /// <summary>
        /// DiscreteBase and DiscreteInterval are VARIANT values that go with the Discrete flag at
        /// DispId 9.
        /// </summary>
        [DispId(10)]
        object DiscreteBase { [DispId(10), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Struct)]
        get; [DispId(10), MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.Struct)]
        set; }
        [DispId(11)]
        object DiscreteInterval { [MethodImpl(MethodImplOptions.InternalCall), DispId(11)] [return: MarshalAs(UnmanagedType.Struct)]
        get; [MethodImpl(MethodImplOptions.InternalCall), DispId(11)] [param: In, MarshalAs(UnmanagedType.Struct)]
        set; }
        [DispId(12)]
        bool Log { [DispId(12), MethodImpl(MethodImplOptions.InternalCall)]
        get; [DispId(12), MethodImpl(MethodImplOptions.InternalCall)] [param: In]
        set; }
        /// <summary>
        /// LogBase is a VARIANT that goes with the Log flag; NaturalLog at DispId 0x15 is a
        /// separate boolean.
        /// </summary>
        [DispId(13)]
        object LogBase { [DispId(13), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Struct)]
        get; [MethodImpl(MethodImplOptions.InternalCall), DispId(13)] [param: In, MarshalAs(UnmanagedType.Struct)]
        set; }
        /// <summary>
        /// Read-only and hidden; there is no setter, so the index can only be read back from the
        /// native object.
        /// </summary>
        [DispId(14)]
        int Index { [DispId(14), TypeLibFunc((short) 0x40), MethodImpl(MethodImplOptions.InternalCall)]
        get; }
        [DispId(15)]
        string FormatString { [DispId(15), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)]
        get; [MethodImpl(MethodImplOptions.InternalCall), DispId(15)] [param: In, MarshalAs(UnmanagedType.BStr)]
        set; }
        /// <summary>
        /// ArcStart and ArcEnd are VARIANTs, like the other range values.
        /// </summary>
        [DispId(0x10)]
        object ArcStart { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10)] [return: MarshalAs(UnmanagedType.Struct)]
        get; [DispId(0x10), MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.Struct)]
        set; }
        [DispId(0x11)]
        object ArcEnd { [DispId(0x11), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Struct)]
        get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x11)] [param: In, MarshalAs(UnmanagedType.Struct)]
        set; }
        [DispId(0x12)]
        bool AutoScale { [DispId(0x12), MethodImpl(MethodImplOptions.InternalCall)]
        get; [DispId(0x12), MethodImpl(MethodImplOptions.InternalCall)] [param: In]
        set; }
        /// <summary>
        /// Hidden int property, readable and writable, with no enum type attached.
        /// </summary>
        [DispId(0x13)]
        int AxisType { [DispId(0x13), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x40)]
        get; [DispId(0x13), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x40)] [param: In]
        set; }
        [DispId(20)]
        AdvAlignment CaptionAlignment { [MethodImpl(MethodImplOptions.InternalCall), DispId(20)]
        get; [MethodImpl(MethodImplOptions.InternalCall), DispId(20)] [param: In]
        set; }
        [DispId(0x15)]
        bool NaturalLog { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x15)]
        get; [DispId(0x15), MethodImpl(MethodImplOptions.InternalCall)] [param: In]
        set; }
        /// <summary>
        /// Sets both bounds in one call, as two VARIANTs in min, max order, instead of two separate
        /// property writes.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x16)]
        void SetRange([MarshalAs(UnmanagedType.Struct)] object min, [MarshalAs(UnmanagedType.Struct)] object max);
        /// <summary>
        /// Returns a raw native pointer as IntPtr with no marshaling or reference counting by the
        /// runtime; hidden from browsing.
        /// </summary>
        [DispId(0x17)]
        IntPtr TheObject { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x17), TypeLibFunc((short) 0x40)]
        get; }
    }

    [Guid("55674F98-B402-4C9A-AFB3-EA990E5F70BC"), TypeLibType((short) 0x1040), ComImport]
    public interface IAdvCaption
    {
        /// <summary>
        /// Caption interface, dual and dispatchable like IAdvAxis.
        /// </summary>
        [DispId(1)]
        string Text { [DispId(1), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)]
        get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1)] [param: In, MarshalAs(UnmanagedType.BStr)]
        set; }
        /// <summary>
        /// Color and BackColor are OLE_COLOR values carried as uint, so a managed Color must be
        /// converted to that packed form before assignment.
        /// </summary>
        [DispId(2), ComAliasName("stdole.OLE_COLOR")]
        uint Color { [return: ComAliasName("stdole.OLE_COLOR")]
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall)]
        get; [DispId(2), MethodImpl(MethodImplOptions.InternalCall)] [param: In, ComAliasName("stdole.OLE_COLOR")]
        set; }
        [DispId(3), ComAliasName("stdole.OLE_COLOR")]
        uint BackColor { [DispId(3), MethodImpl(MethodImplOptions.InternalCall)] [return: ComAliasName("stdole.OLE_COLOR")]
        get; [DispId(3), MethodImpl(MethodImplOptions.InternalCall)] [param: In, ComAliasName("stdole.OLE_COLOR")]
        set; }
        /// <summary>
        /// Property accessors use DispId 4; the setter takes an IFontDisp interface pointer.
        /// </summary>
        stdole.IFontDisp Font { [DispId(4), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IFontDisp")]
        get; [DispId(4), MethodImpl(MethodImplOptions.InternalCall)] [param: In, ComAliasName("stdole.IFontDisp"), MarshalAs(UnmanagedType.Interface)]
        set; }
        /// <summary>
        /// A by-value property put that shares DispId 4 with Font, giving late-bound callers a
        /// second way to assign the font besides the setter.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName, DispId(4)]
        void let_Font([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IFontDisp")] stdole.IFontDisp pVal);
    }
}
