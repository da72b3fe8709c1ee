/*
 * Display appearance as 3D or flat, fixed at 0 and 1 for COM callers.
 */
namespace ADVEDITLib
{
    /// <summary>
    /// Enum AdvDispAppearance
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("4A5DB367-B8E8-41EC-81F6-345EEA65DD17")]
    public enum AdvDispAppearance
    {
        advDispAppearance3D = 0,
        advDispAppearanceFlat = 1,
    }
}
