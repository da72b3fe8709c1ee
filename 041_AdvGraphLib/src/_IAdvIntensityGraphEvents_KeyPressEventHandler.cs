/*
 * Handler signature for the key-press event, which receives the character as a short keyAscii
 * value.
 */
namespace AdvGraphLib
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void _IAdvIntensityGraphEvents_KeyPressEventHandler(short keyAscii);
}
