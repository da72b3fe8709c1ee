/*
 * Text border styles 0 to 2, kept apart from the display border enum by its own Guid.
 */
namespace ADVEDITLib
{
    /// <summary>
    /// Enum AdvTextBorderStyle
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("4A5DB367-B8E8-41EC-81F6-345EEA65DD06")]
    public enum AdvTextBorderStyle
    {
        advTextBorder3D = 0,
        advTextBorderFixedSingle = 1,
        advTextBorderNone = 2,
    }
}
