/*
 * Text appearance as 3D or flat; values 0 and 1 must match the COM side.
 */
namespace ADVEDITLib
{
    /// <summary>
    /// Enum AdvTextAppearance
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("4A5DB367-B8E8-41EC-81F6-345EEA65DD07")]
    public enum AdvTextAppearance
    {
        advTextAppearance3D = 0,
        advTextAppearanceFlat = 1,
    }
}
