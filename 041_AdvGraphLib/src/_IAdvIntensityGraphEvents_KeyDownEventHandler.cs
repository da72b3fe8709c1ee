/*
 * Handler signature for the key-down event, with the key code and the shift-state flags as shorts.
 */
namespace AdvGraphLib
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void _IAdvIntensityGraphEvents_KeyDownEventHandler(short keyCode, short shift);
}
