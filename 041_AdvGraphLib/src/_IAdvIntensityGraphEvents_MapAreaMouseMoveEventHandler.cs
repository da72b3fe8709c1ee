/*
 * Handler signature for a mouse-move in the intensity map area, with x and y positions passed by
 * reference as VARIANTs.
 */
namespace AdvGraphLib
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void _IAdvIntensityGraphEvents_MapAreaMouseMoveEventHandler(short button, short shift, [MarshalAs(UnmanagedType.Struct)] ref object xPos, [MarshalAs(UnmanagedType.Struct)] ref object yPos);
}
