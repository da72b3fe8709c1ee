/*
 * Declares the OnDiStatusChange handler signature: sender plus status-change event data.
 */
namespace AxAdvDIOLib
{
    public delegate void _IAdvDIOEvents_OnDiStatusChangeEventHandler(object sender, _IAdvDIOEvents_OnDiStatusChangeEvent e);
}
