/*
 * Declares two COM interfaces that .NET code uses to drive plots held by an unmanaged graph
 * component. IAdvPlots is a collection that hands out, counts and removes IAdvPlot objects. Each
 * IAdvPlot carries styling properties, axis links and methods that pass data into it. Neither
 * interface has a managed body: the runtime forwards every call to the COM object through its
 * vtable or, for late-bound callers, through IDispatch using each member's DispId. Variant-typed
 * parameters travel as VARIANTs and strings as BSTRs, so callers can pass arrays, numbers or
 * strings that the COM side interprets.
 */
namespace AdvGraphLib
{
    using System;
    using System.Reflection;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;

    /// <summary>
    /// The Guid must match the interface id the COM object answers to in QueryInterface, or casting
    /// a COM object to IAdvPlot fails. Because the interface is an imported dual interface, the
    /// order of the members below fixes the vtable slots. Inserting, removing or reordering a
    /// member shifts every later call onto the wrong native function.
    /// </summary>
    [Guid("75B79AB2-699E-4C73-90F5-494126AB2DDA")]
    [DefaultMember("_Name")]
    [ComImport]
    [ComConversionLoss]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IAdvPlot
    {
        /// <summary>
        /// _Name is dispatch member 0 and the default member named by DefaultMember, so late-bound
        /// code reading the plot object as a value gets this string. It is hidden from browsers but
        /// still callable, and it is a separate member from Name below.
        /// </summary>
        [DispId(0)]
        string _Name { [DispId(0), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FHidden)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FHidden), DispId(0)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// yData and the optional xFirst and xInc are marshalled as VARIANT pointers. A C# caller
        /// must still pass a ref variable for each one, and passing Type.Missing in that variable
        /// marks an optional argument as omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(1)]
        void PlotY([In, MarshalAs(UnmanagedType.Struct)] ref object yData, [In, MarshalAs(UnmanagedType.Struct), Optional] ref object xFirst, [In, MarshalAs(UnmanagedType.Struct), Optional] ref object xInc);
        /// <summary>
        /// PlotXY takes one VARIANT for the data and an optional flag VARIANT. As with PlotY, put
        /// Type.Missing in a ref variable to leave the flag out.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [DispId(3)]
        void PlotXY([In, MarshalAs(UnmanagedType.Struct)] ref object xyData, [In, MarshalAs(UnmanagedType.Struct), Optional] ref object bXInFirstRow);
        /// <summary>
        /// Name uses a negative DispId, which lies in the range COM reserves for standard dispatch
        /// members, so late-bound callers reach it under a different id from _Name.
        /// </summary>
        [DispId(-800)]
        string Name { [DispId(-800), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-800)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(4)]
        bool Visible { [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(4)] [param: In] set; }
        [DispId(6)]
        int LineWidth { [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6)] [param: In] set; }
        /// <summary>
        /// OLE_COLOR values arrive as uint. For a plain RGB colour the low three bytes hold red,
        /// green and blue, from least significant upward, so pure red is 0x000000FF and pure blue
        /// is 0x00FF0000. PointColor, LineToBaseColor and FillToBaseColor use the same encoding.
        /// </summary>
        [DispId(7)]
        [ComAliasName("stdole.OLE_COLOR")]
        uint LineColor { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(7)] [return: ComAliasName("stdole.OLE_COLOR")] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(7)] [param: In, ComAliasName("stdole.OLE_COLOR")] set; }
        [DispId(8)]
        AdvLineStyle LineStyle { [DispId(8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(8)] [param: In] set; }
        [DispId(9)]
        [ComAliasName("stdole.OLE_COLOR")]
        uint PointColor { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(9)] [return: ComAliasName("stdole.OLE_COLOR")] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(9)] [param: In, ComAliasName("stdole.OLE_COLOR")] set; }
        [DispId(10)]
        AdvInterpolation Interpolation { [DispId(10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(10)] [param: In] set; }
        /// <summary>
        /// BaseValue is marshalled as a VARIANT, so it can carry any type COM can hold in one, not
        /// only a number.
        /// </summary>
        [DispId(11)]
        object BaseValue { [DispId(11), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Struct)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(11)] [param: In, MarshalAs(UnmanagedType.Struct)] set; }
        [DispId(12)]
        bool FillToBase { [DispId(12), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(12)] [param: In] set; }
        [DispId(13)]
        bool LineToBase { [DispId(13), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(13)] [param: In] set; }
        /// <summary>
        /// XAxis has only a getter, so the x axis can be read but not reassigned through this
        /// interface, unlike YAxis.
        /// </summary>
        [DispId(15)]
        IAdvAxis XAxis { [DispId(15), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// Clear has no parameters and no return value; a failing HRESULT from the COM object is
        /// raised by the runtime as an exception.
        /// </summary>
        [DispId(0x10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Clear();
        [DispId(0x11)]
        AdvPointStyle PointStyle { [DispId(0x11), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x11)] [param: In] set; }
        /// <summary>
        /// YAxis carries DispId 0x13 only on its accessors. Both accessors and let_YAxis below
        /// share that id, so late-bound callers reach all three through one dispatch member.
        /// </summary>
        IAdvAxis YAxis { [DispId(0x13), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x13)] [param: In, MarshalAs(UnmanagedType.Interface)] set; }
        /// <summary>
        /// let_YAxis is a second put accessor for the same dispatch member, marked SpecialName so
        /// languages can treat it as an accessor. It has its own vtable slot after the YAxis
        /// accessors, so it must stay in this position.
        /// </summary>
        [DispId(0x13), SpecialName]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void let_YAxis([In, MarshalAs(UnmanagedType.Interface)] IAdvAxis pVal);
        [DispId(0x15)]
        bool DrawLines { [DispId(0x15), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x15)] [param: In] set; }
        [ComAliasName("stdole.OLE_COLOR")]
        [DispId(0x16)]
        uint LineToBaseColor { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x16)] [return: ComAliasName("stdole.OLE_COLOR")] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x16)] [param: In, ComAliasName("stdole.OLE_COLOR")] set; }
        [ComAliasName("stdole.OLE_COLOR")]
        [DispId(0x17)]
        uint FillToBaseColor { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x17)] [return: ComAliasName("stdole.OLE_COLOR")] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x17)] [param: In, ComAliasName("stdole.OLE_COLOR")] set; }
        [DispId(0x18)]
        AdvPointSize PointSize { [DispId(0x18), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x18)] [param: In] set; }
        /// <summary>
        /// TheObject hands back a raw pointer as IntPtr, on which the runtime does no reference
        /// counting or type checking; it is hidden from browsers and read-only.
        /// </summary>
        [DispId(0x19)]
        IntPtr TheObject { [DispId(0x19), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FHidden)] get; }
        IAdvPlot BasePlot { [DispId(0x1a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] get; [DispId(0x1a), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [param: In, MarshalAs(UnmanagedType.Interface)] set; }
        /// <summary>
        /// let_BasePlot mirrors let_YAxis: it shares DispId 0x1a with the BasePlot property setter
        /// but occupies its own vtable slot.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1a), SpecialName]
        void let_BasePlot([In, MarshalAs(UnmanagedType.Interface)] IAdvPlot pVal);
        [DispId(0x1b)]
        AdvPlotBaseType BaseType { [DispId(0x1b), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1b)] [param: In] set; }
        /// <summary>
        /// BasePlotIndex is a hidden, read-only int. Hidden members are left out of object browsers
        /// but stay callable through the vtable and IDispatch.
        /// </summary>
        [DispId(0x1c)]
        int BasePlotIndex { [DispId(0x1c), TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(0x1d)]
        void ChangeIndex([In] int lNewIndex);
        /// <summary>
        /// DefaultXFirst and DefaultXInc are VARIANTs, like PlotY's optional xFirst and xInc
        /// parameters. DefaultXInFirstRow is a bool, whereas PlotXY's bXInFirstRow is a VARIANT.
        /// </summary>
        [DispId(30)]
        object DefaultXFirst { [DispId(30), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Struct)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(30)] [param: In, MarshalAs(UnmanagedType.Struct)] set; }
        [DispId(0x1f)]
        object DefaultXInc { [DispId(0x1f), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Struct)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1f)] [param: In, MarshalAs(UnmanagedType.Struct)] set; }
        [DispId(0x20)]
        bool DefaultXInFirstRow { [DispId(0x20), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x20)] [param: In] set; }
        [DispId(0x21)]
        bool AutoScale { [DispId(0x21), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x21)] [param: In] set; }
        [DispId(0x22)]
        bool MultiPlot { [DispId(0x22), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x22)] [param: In] set; }
        /// <summary>
        /// PlotXvsY takes the two coordinate sets as separate VARIANTs, and neither parameter is
        /// marked Optional.
        /// </summary>
        [DispId(0x23)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void PlotXvsY([In, MarshalAs(UnmanagedType.Struct)] ref object xData, [MarshalAs(UnmanagedType.Struct), In] ref object yData);
        /// <summary>
        /// The Chart methods repeat the Plot methods' parameter shapes, except that ChartY has no
        /// xFirst parameter, only yData and an optional xInc.
        /// </summary>
        [DispId(0x24)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ChartY([In, MarshalAs(UnmanagedType.Struct)] ref object yData, [In, MarshalAs(UnmanagedType.Struct), Optional] ref object xInc);
        [DispId(0x25)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void ChartXY([In, MarshalAs(UnmanagedType.Struct)] ref object xyData, [MarshalAs(UnmanagedType.Struct), Optional, In] ref object bXInFirstRow);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x26)]
        void ChartXvsY([In, MarshalAs(UnmanagedType.Struct)] ref object xData, [In, MarshalAs(UnmanagedType.Struct)] ref object yData);
        /// <summary>
        /// index is a hidden read-only int with DispId 0x27, a separate member from BasePlotIndex
        /// at 0x1c.
        /// </summary>
        [DispId(0x27)]
        int index { [DispId(0x27), TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    }

    /// <summary>
    /// IAdvPlots is the collection side. Its default member is Item, so late-bound languages can
    /// index the collection directly, and as with IAdvPlot its member order fixes the vtable
    /// layout.
    /// </summary>
    [Guid("2E63A248-BFA3-4465-94E4-572607C98897"), DefaultMember("Item")]
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IAdvPlots
    {
        /// <summary>
        /// Item takes its index as a VARIANT, so the same call can carry an integer or a string;
        /// which kinds it accepts is decided by the COM object. An index the object rejects comes
        /// back as a failed HRESULT, which the runtime raises as an exception.
        /// </summary>
        [DispId(0), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IAdvPlot Item([In, MarshalAs(UnmanagedType.Struct)] object index);
        [DispId(1)]
        int Count { [DispId(1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Add takes no arguments and returns the new plot's IAdvPlot interface, which the runtime
        /// wraps in a callable wrapper holding a COM reference until it is released.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IAdvPlot Add();
        /// <summary>
        /// Remove takes its index in the same VARIANT form as Item.
        /// </summary>
        [DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Remove([MarshalAs(UnmanagedType.Struct), In] object index);
        [DispId(4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void RemoveAll();
        /// <summary>
        /// IndexFromName is hidden; it receives the name as a BSTR and returns an int.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5), TypeLibFunc(TypeLibFuncFlags.FHidden)]
        int IndexFromName([In, MarshalAs(UnmanagedType.BStr)] string Name);
    }
}
