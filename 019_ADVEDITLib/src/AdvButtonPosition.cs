/*
 * Button placement values; the explicit numbers 0 to 3 are what crosses COM, so keep them fixed.
 */
namespace ADVEDITLib
{
    /// <summary>
    /// Enum AdvButtonPosition
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("4A5DB367-B8E8-41EC-81F6-345EEA65DD01")]
    public enum AdvButtonPosition
    {
        advBtnLeft = 0,
        advBtnRight = 1,
        advBtnTop = 2,
        advBtnBottom = 3,
    }
}
