/*
 * Declares the OnDiPatternMatch handler signature: sender plus pattern-match event data.
 */
namespace AxAdvDIOLib
{
    public delegate void _IAdvDIOEvents_OnDiPatternMatchEventHandler(object sender, _IAdvDIOEvents_OnDiPatternMatchEvent e);
}
