/*
 * Handler signature for a mouse-down on the intensity map, with the x, y and z positions each
 * passed by reference as VARIANTs.
 */
namespace AdvGraphLib
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void _IAdvIntensityGraphEvents_MapMouseDownEventHandler(short button, short shift, [MarshalAs(UnmanagedType.Struct)] ref object xPos, [MarshalAs(UnmanagedType.Struct)] ref object yPos, [MarshalAs(UnmanagedType.Struct)] ref object zPos);
}
