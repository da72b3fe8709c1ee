/*
 * Two button drawing styles, fixed at 0 and 1 to match the COM type library.
 */
namespace ADVEDITLib
{
    /// <summary>
    /// Enum AdvButtonStyle
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("4A5DB367-B8E8-41EC-81F6-345EEA65DD02")]
    public enum AdvButtonStyle
    {
        advBtnStyle3D = 0,
        advBtnStyleClassic = 1,
    }
}
