/*
 * Declares the OnDiInterrupt handler signature: sender plus interrupt event data.
 */
namespace AxAdvDIOLib
{
    public delegate void _IAdvDIOEvents_OnDiInterruptEventHandler(object sender, _IAdvDIOEvents_OnDiInterruptEvent e);
}
