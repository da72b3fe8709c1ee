/*
 * Handler signature for a mouse-up on a plot, with by-reference VARIANT x/y data plus the plot
 * index and the point index.
 */
namespace AdvGraphLib
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void _IAdvGraphEvents_PlotMouseUpEventHandler(short button, short shift, [MarshalAs(UnmanagedType.Struct)] ref object xData, [MarshalAs(UnmanagedType.Struct)] ref object yData, short plotIndex, int pointIndex);
}
