/*
 * Handler signature for the intensity graph's stock click event, which takes no arguments.
 */
namespace AdvGraphLib
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void _IAdvIntensityGraphEvents_ClickEventHandler();
}
