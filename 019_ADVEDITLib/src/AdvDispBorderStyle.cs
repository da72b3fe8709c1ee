/*
 * Display border styles 0 to 2; the Guid ties this enum to its COM type library entry.
 */
namespace ADVEDITLib
{
    /// <summary>
    /// Enum AdvDispBorderStyle
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("4A5DB367-B8E8-41EC-81F6-345EEA65DD16")]
    public enum AdvDispBorderStyle
    {
        advDispBorder3D = 0,
        advDispBorderFixedSingle = 1,
        advDispBorderNone = 2,
    }
}
