/*
 * Frame styles flat, raised and sunken as fixed integers 0 to 2 for COM.
 */
namespace ADVEDITLib
{
    /// <summary>
    /// Enum AdvFrameStyle
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("4A5DB367-B8E8-41EC-81F6-345EEA65DD03")]
    public enum AdvFrameStyle
    {
        advFrameFlat = 0,
        advFrameRaised = 1,
        advFrameSunken = 2,
    }
}
