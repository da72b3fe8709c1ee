/*
 * Declares managed views of three COM interfaces of a native graphing control so that .NET code
 * can call it through the runtime's COM interop. No member has a body: the runtime sends each call
 * to the native object, using declaration order to pick the vtable slot and the DispId for
 * late-bound IDispatch calls. The graph interface plots and charts data and hands out its plot,
 * axis, annotation and cursor collections. The intensity interface maps three-dimensional data
 * through a colour map, and the labels interface holds placement, font, colour and layout
 * settings. Data arguments travel as VARIANTs, so arrays and scalars share the same object
 * parameters.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace AdvGraphLib
{
    /// <summary>
    /// The Guid must equal the native interface identifier, because QueryInterface is asked for it;
    /// if the object does not answer to it, casting a COM object to this interface throws
    /// InvalidCastException at run time.
    /// </summary>
    [ComImport]
    [TypeLibType(4160)]
    [Guid("191C9F32-9947-43FA-BAD2-D6345F2C5DCF")]
    public interface IAdvGraph
    {
        /// <summary>
        /// Dispatch ids -550 and -552 are the standard OLE ids for Refresh and AboutBox, so
        /// containers that invoke these stock members by id reach them.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(-550)]
        void Refresh();

        [DispId(-552)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void AboutBox();

        /// <summary>
        /// Each ref object marshals as a VARIANT and is marked In, so nothing comes back through
        /// the ref. The Optional ones may be left out in C# or given Type.Missing, which reaches
        /// the native side as a missing-argument VARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(5)]
        void PlotY([In] [MarshalAs(UnmanagedType.Struct)] ref object yData, [In] [Optional] [MarshalAs(UnmanagedType.Struct)] ref object xFirst, [In] [Optional] [MarshalAs(UnmanagedType.Struct)] ref object xInc, [In] [Optional] [MarshalAs(UnmanagedType.Struct)] ref object bPlotPerRow);

        /// <summary>
        /// All points travel in the single xyData VARIANT here, while PlotXvsY takes x and y as two
        /// separate VARIANTs.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(6)]
        void PlotXY([In] [MarshalAs(UnmanagedType.Struct)] ref object xyData, [In] [Optional] [MarshalAs(UnmanagedType.Struct)] ref object bPlotPerRow);

        [DispId(17)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void PlotXvsY([In] [MarshalAs(UnmanagedType.Struct)] ref object xData, [In] [MarshalAs(UnmanagedType.Struct)] ref object yData, [In] [Optional] [MarshalAs(UnmanagedType.Struct)] ref object bPlotPerRow);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(18)]
        void ChartY([In] [MarshalAs(UnmanagedType.Struct)] ref object yData, [In] [Optional] [MarshalAs(UnmanagedType.Struct)] ref object xInc, [In] [Optional] [MarshalAs(UnmanagedType.Struct)] ref object bChartPerRow);

        [DispId(20)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void ClearData();

        /// <summary>
        /// The path is marshalled as a BSTR, and a null string arrives as a null BSTR.
        /// </summary>
        [DispId(24)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void ExportStyle([MarshalAs(UnmanagedType.BStr)] string szFilePath);

        [DispId(25)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void ImportStyle([MarshalAs(UnmanagedType.BStr)] string szFilePath);

        [DispId(30)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void ChartXY([In] [MarshalAs(UnmanagedType.Struct)] ref object xyData, [In] [Optional] [MarshalAs(UnmanagedType.Struct)] ref object bChartPerRow);

        [DispId(31)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void ChartXvsY([In] [MarshalAs(UnmanagedType.Struct)] ref object xData, [In] [MarshalAs(UnmanagedType.Struct)] ref object yData, [In] [Optional] [MarshalAs(UnmanagedType.Struct)] ref object bChartPerRow);

        /// <summary>
        /// arrayDest is an out VARIANT that the native side fills. The two bools marshal as
        /// VARIANT_BOOL. Their defaults of true, like every C# default parameter value, are copied
        /// into each caller when it is compiled, so changing them affects callers only after a
        /// rebuild.
        /// </summary>
        [DispId(38)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void ArrayConversion([In] [MarshalAs(UnmanagedType.Struct)] ref object arraySrc, [MarshalAs(UnmanagedType.Struct)] out object arrayDest, [In] [MarshalAs(UnmanagedType.Struct)] ref object channelCnt, [In] [MarshalAs(UnmanagedType.Struct)] ref object dataCntPerChannel, [In] bool bToNormal = true, [In] bool bDataPerRow = true);

        [DispId(40)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void let_Font([In] [MarshalAs(UnmanagedType.Interface)] [ComAliasName("stdole.IFontDisp")] stdole.IFontDisp pVal);

        /// <summary>
        /// The integer defaults, 0 for the three counts and 500 for timeInterval, are likewise
        /// baked into each compiled caller rather than read from here at run time.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(41)]
        void ChartFile([In] [MarshalAs(UnmanagedType.BStr)] string fileName, [In] int startSampleIndex = 0, [In] int sampleCountAll = 0, [In] int sampleCountPerTime = 0, [In] int timeInterval = 500);

        [DispId(42)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void ChartFileStop();

        /// <summary>
        /// The graph's collections and track mode, declared after every method above so that no
        /// earlier slot moves.
        /// </summary>
        [DispId(43)]
        IAdvPlots Plots { [DispId(43)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        /// <summary>
        /// Each collection getter returns a native interface pointer that the runtime wraps, and
        /// that wrapper keeps the native object alive until it is released or collected.
        /// </summary>
        [DispId(44)]
        IAdvAxes Axes { [DispId(44)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        [DispId(45)]
        IAdvAnnotations Annotations { [DispId(45)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        [DispId(46)]
        IAdvCursors Cursors { [DispId(46)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        /// <summary>
        /// TrackMode is the only settable property on this interface. Its getter and setter share
        /// dispatch id 47 but take two consecutive vtable slots, get before set.
        /// </summary>
        [DispId(47)]
        AdvGraphTrackMode TrackMode { [DispId(47)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [DispId(47)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [param: In] set; }
    }

    /// <summary>
    /// Dispatch ids are numbered separately for each interface, so id 6 here, used by MapXYZ, has
    /// nothing to do with PlotXY's id 6 on the graph interface.
    /// </summary>
    [ComImport]
    [TypeLibType(4160)]
    [Guid("D4624857-41E4-4F01-B4E7-CD89DF9C14E0")]
    public interface IAdvIntensity
    {
        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void MapXYZ([In] [MarshalAs(UnmanagedType.Struct)] ref object xyzData, [In] [Optional] [MarshalAs(UnmanagedType.Struct)] ref object pointPerRow);

        /// <summary>
        /// All three arrays are required here, unlike MapXYZ, whose only optional argument is
        /// pointPerRow.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(7)]
        void MapXvsYvsZ([In] [MarshalAs(UnmanagedType.Struct)] ref object xData, [In] [MarshalAs(UnmanagedType.Struct)] ref object yData, [In] [MarshalAs(UnmanagedType.Struct)] ref object zData);

        /// <summary>
        /// AboutBox and Refresh sit in a different order than on the graph interface. Because slots
        /// follow declaration order, same-named methods occupy different slot positions in the two
        /// interfaces.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(-552)]
        void AboutBox();

        [DispId(12)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void let_Font([In] [MarshalAs(UnmanagedType.Interface)] [ComAliasName("stdole.IFontDisp")] stdole.IFontDisp pVal);

        [DispId(-550)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Refresh();

        [DispId(18)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void ClearData();

        [DispId(20)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void ExportStyle([MarshalAs(UnmanagedType.BStr)] string szFilePath);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(21)]
        void ImportStyle([MarshalAs(UnmanagedType.BStr)] string szFilePath);

        /// <summary>
        /// The colour map and the axes, declared after every method above so that no earlier slot
        /// moves.
        /// </summary>
        [DispId(22)]
        IAdvGradientMap Map { [DispId(22)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        /// <summary>
        /// Returns the same axes interface type as the graph's Axes property, but under dispatch id
        /// 23.
        /// </summary>
        [DispId(23)]
        IAdvAxes Axes { [DispId(23)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.Interface)] get; }
    }

    [ComImport]
    [TypeLibType(4160)]
    [Guid("84F1B91D-44DF-4FDB-A279-A12DA6B2F618")]
    public interface IAdvLabels
    {
        /// <summary>
        /// Left, Right, Above and Below each pair a getter and setter on one dispatch id, which is
        /// why the id repeats on every accessor.
        /// </summary>
        [DispId(1)]
        bool Left
        {
            [DispId(1)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            get;
            [DispId(1)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            [param: In]
            set;
        }

        [DispId(2)]
        bool Right
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            [DispId(2)]
            get;
            [DispId(2)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            [param: In]
            set;
        }

        [DispId(3)]
        bool Above
        {
            [DispId(3)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            [DispId(3)]
            [param: In]
            set;
        }

        [DispId(4)]
        bool Below
        {
            [DispId(4)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            get;
            [DispId(4)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            [param: In]
            set;
        }

        /// <summary>
        /// Only the accessors carry a DispId here, both 5, the same id that let_Font below uses.
        /// </summary>
        stdole.IFontDisp Font
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            [DispId(5)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [return: ComAliasName("stdole.IFontDisp")]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            [DispId(5)]
            [param: In]
            [param: MarshalAs(UnmanagedType.Interface)]
            [param: ComAliasName("stdole.IFontDisp")]
            set;
        }

        /// <summary>
        /// Shares dispatch id 5 with Font, so a late-bound call by that id reaches the same member,
        /// and the invoke kind alone separates getting from putting. Early-bound callers use its
        /// own slot, which follows Font's setter.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(5)]
        void let_Font([In] [MarshalAs(UnmanagedType.Interface)] [ComAliasName("stdole.IFontDisp")] stdole.IFontDisp pVal);

        /// <summary>
        /// An OLE_COLOR is laid out as 0x00BBGGRR, so pure red is 0x000000FF and pure blue is
        /// 0x00FF0000.
        /// </summary>
        [ComAliasName("stdole.OLE_COLOR")]
        [DispId(6)]
        uint Color
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            [DispId(6)]
            [return: ComAliasName("stdole.OLE_COLOR")]
            get;
            [DispId(6)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            [param: In]
            [param: ComAliasName("stdole.OLE_COLOR")]
            set;
        }

        /// <summary>
        /// The interface places no range on this signed value, so any limit is enforced, if at all,
        /// by the native object.
        /// </summary>
        [DispId(7)]
        int MaxWidth
        {
            [DispId(7)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            [DispId(7)]
            [param: In]
            set;
        }

        /// <summary>
        /// The enum crosses the boundary as its underlying integer, so its member values must match
        /// the native definitions.
        /// </summary>
        [DispId(8)]
        AdvTextStyle Style
        {
            [DispId(8)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            get;
            [DispId(8)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            [param: In]
            set;
        }

        /// <summary>
        /// As the last declared member, Radial's accessors take the final slots, and any member
        /// added to this interface has to go after it.
        /// </summary>
        [DispId(9)]
        bool Radial
        {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            [DispId(9)]
            get;
            [DispId(9)]
            [param: In]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
            set;
        }
    }
}
