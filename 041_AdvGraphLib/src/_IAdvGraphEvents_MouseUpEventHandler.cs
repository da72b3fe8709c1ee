/*
 * Handler signature for a mouse-up on the control, with button, shift flags and x/y tagged as OLE
 * pixel positions.
 */
namespace AdvGraphLib
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void _IAdvGraphEvents_MouseUpEventHandler(short button, short shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
}
