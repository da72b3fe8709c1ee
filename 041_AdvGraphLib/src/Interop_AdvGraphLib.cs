#pragma warning disable CS1591

namespace AdvGraphLib
{
    /// <summary>
    /// Each member's value is the integer sent to or read from the native control, so the numbers
    /// must stay as written; renaming a member is harmless, but renumbering changes what the native
    /// side sees.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("89C0D13F-238E-4DF8-BB71-D0FBAB99EF88")]
    public enum AdvAlignment
    {
        advAlignmentLeft = 0,
        advAlignmentCenter = 1,
        advAlignmentRight = 2,
    }

    /// <summary>
    /// Only 0 and 1 have names here; an integer cast into this enum with any other value still
    /// compiles but matches no member.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("70105D47-73A1-10E5-B54D-96FFE1F1B45B")]
    public enum AdvChartStyle
    {
        advChartScope = 0,
        advChartStrip = 1,
    }

    /// <summary>
    /// These values are a plain sequence, not bit flags, so combinations cannot be built with |:
    /// advCrosshairsMajorX | advCrosshairsMajorY gives 0 | 1 = 1, which is advCrosshairsMajorY, not
    /// advCrosshairsMajorXMajorY (2).
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("71105F47-83A1-12E9-B50D-96AFE1F1B35C")]
    public enum AdvCrosshairsStyle
    {
        advCrosshairsMajorX = 0,
        advCrosshairsMajorY = 1,
        advCrosshairsMajorXMajorY = 2,
        advCrosshairsMinorX = 3,
        advCrosshairsMinorY = 4,
        advCrosshairsMinorXMinorY = 5,
        advCrosshairsMinorXMajorY = 6,
        advCrosshairsMajorXMinorY = 7,
        /// <summary>
        /// None is the last code rather than 0, so default(AdvCrosshairsStyle) or an unset field of
        /// this type is advCrosshairsMajorX, not "no crosshairs".
        /// </summary>
        advCrosshairsNone = 8,
    }

    /// <summary>
    /// The zero value, and therefore the default of an uninitialized field, is
    /// advSnapAnchoredToPoint.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("0065BA00-052B-439A-912C-69E212C0DDC8")]
    public enum AdvCursorSnapMode
    {
        advSnapAnchoredToPoint = 0,
        advSnapFixed = 1,
        advSnapFloating = 2,
        advSnapNearestPoint = 3,
        advSnapNearestYForFixedX = 4,
        advSnapPointsOnPlot = 5,
    }

    /// <summary>
    /// The codes run 0 to 2 with advAutomatic as 0, so a default-initialized value selects
    /// automatic division.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("ED2EF81D-5692-4849-B386-1CE099CA6D19")]
    public enum AdvDivisionType
    {
        advAutomatic = 0,
        advByUnit = 1,
        advNumeric = 2,
    }

    /// <summary>
    /// advFrameFlat is 0, so it is also what default(AdvFrameStyle) yields.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("4A5DB367-B8E8-41EC-81F6-345EEA65DD03")]
    public enum AdvFrameStyle
    {
        advFrameFlat = 0,
        advFrameRaised = 1,
        advFrameSunken = 2,
    }

    /// <summary>
    /// ComImport lets new AdvGraphClass() create the native object registered under the Guid below.
    /// ClassInterfaceType.None adds no generated class interface, so callers reach the object only
    /// through the interfaces listed. ComSourceInterfaces names the event source, and the string
    /// must end in two null characters to close the list; the implemented _IAdvGraphEvents_Event
    /// interface is what lets managed handlers attach to those events.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute((short)2)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("AdvGraphLib._IAdvGraphEvents\0\0")]
    [System.Runtime.InteropServices.GuidAttribute("888D03AC-7E04-45A3-8D03-494AFED8A194")]
    public class AdvGraphClass : IAdvGraph, AdvGraph, _IAdvGraphEvents_Event
    {

        /// <summary>
        /// -550 and -552 are the standard COM dispatch ids for Refresh and AboutBox, so these two
        /// calls reach the control's stock handlers rather than ids of its own.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(-550)]
        public virtual extern void Refresh();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(-552)]
        public virtual extern void AboutBox();

        /// <summary>
        /// Every ref object marshals as a VARIANT, so arrays, numbers or missing values all pass
        /// through one parameter type; yData is required and the other three are marked Optional,
        /// which lets C# callers leave them out or drop the ref keyword, as COM interop allows.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        public virtual extern void PlotY([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object yData, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Optional()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object xFirst, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Optional()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object xInc, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Optional()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object bPlotPerRow);

        /// <summary>
        /// Same VARIANT convention as PlotY, with a single required data argument and an optional
        /// orientation flag.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        public virtual extern void PlotXY([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object xyData, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Optional()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object bPlotPerRow);

        /// <summary>
        /// X and Y come as two separate required VARIANTs, unlike PlotXY, which takes both in one
        /// argument.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(17)]
        public virtual extern void PlotXvsY([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object xData, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object yData, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Optional()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object bPlotPerRow);

        /// <summary>
        /// The Chart methods mirror the Plot methods argument for argument, with no xFirst
        /// parameter.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(18)]
        public virtual extern void ChartY([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object yData, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Optional()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object xInc, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Optional()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object bChartPerRow);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(20)]
        public virtual extern void ClearData();

        /// <summary>
        /// The path is marshaled as a BSTR; ImportStyle below takes the same form.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(24)]
        public virtual extern void ExportStyle([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szFilePath);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(25)]
        public virtual extern void ImportStyle([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szFilePath);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(30)]
        public virtual extern void ChartXY([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object xyData, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Optional()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object bChartPerRow);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(31)]
        public virtual extern void ChartXvsY([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object xData, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object yData, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.Optional()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object bChartPerRow);

        /// <summary>
        /// arrayDest is the only out parameter in the class, so the converted array reaches the
        /// caller only through it. The two bool defaults are compiled into each call site, so
        /// changing them here has no effect on already-built callers until they are recompiled.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(38)]
        public virtual extern void ArrayConversion([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object arraySrc, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] out object arrayDest, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object channelCnt, [System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object dataCntPerChannel, [System.Runtime.InteropServices.In()] bool bToNormal = true, [System.Runtime.InteropServices.In()] bool bDataPerRow = true);

        /// <summary>
        /// SpecialName marks this as a property accessor rather than an ordinary method; it hands
        /// the native object a stdole IFontDisp interface pointer.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispIdAttribute(40)]
        public virtual extern void let_Font([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)][System.Runtime.InteropServices.ComAliasNameAttribute("stdole.IFontDisp")] stdole.IFontDisp pVal);

        /// <summary>
        /// The four int defaults are inserted by the C# compiler wherever arguments are omitted, so
        /// the native object always receives five values.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(41)]
        public virtual extern void ChartFile([System.Runtime.InteropServices.In()][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string fileName, [System.Runtime.InteropServices.In()] int startSampleIndex = 0, [System.Runtime.InteropServices.In()] int sampleCountAll = 0, [System.Runtime.InteropServices.In()] int sampleCountPerTime = 0, [System.Runtime.InteropServices.In()] int timeInterval = 500);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(42)]
        public virtual extern void ChartFileStop();

        /// <summary>
        /// The collections and track mode of IAdvGraph, reached through the native object like
        /// every member above.
        /// </summary>
        public virtual extern IAdvPlots Plots { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }

        /// <summary>
        /// Like Plots, each collection getter asks the native object on every read; nothing is
        /// cached on the managed side.
        /// </summary>
        public virtual extern IAdvAxes Axes { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }

        public virtual extern IAdvAnnotations Annotations { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }

        public virtual extern IAdvCursors Cursors { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; }

        /// <summary>
        /// Both get and set go to the native object; the value is one of the AdvGraphTrackMode
        /// codes declared below.
        /// </summary>
        public virtual extern AdvGraphTrackMode TrackMode { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)] set; }
    }

    /// <summary>
    /// advTrackModeAllEvents is 0, so it is the value of an uninitialized AdvGraphTrackMode; pan
    /// and zoom each have separate X, Y and XY codes rather than combinable flags.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("C01CDB52-5C42-4B2F-8E49-4486414499F1")]
    public enum AdvGraphTrackMode
    {
        advTrackModeAllEvents = 0,
        advTrackModeDragCursor = 1,
        advTrackModeDragAnnotation = 2,
        advTrackModeAreaEvents = 3,
        advTrackModePanX = 4,
        advTrackModePanY = 5,
        advTrackModePanXY = 6,
        advTrackModeZoomX = 7,
        advTrackModeZoomY = 8,
        advTrackModeZoomXY = 9,
    }
}
