/*
 * Handler signature for a mouse-down in the plot area, with xPos and yPos passed by reference as
 * VARIANTs.
 */
namespace AdvGraphLib
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void _IAdvGraphEvents_PlotAreaMouseDownEventHandler(short button, short shift, [MarshalAs(UnmanagedType.Struct)] ref object xPos, [MarshalAs(UnmanagedType.Struct)] ref object yPos);
}
