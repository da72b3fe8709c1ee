/*
 * Selects control or indicator mode; the values 0 and 1 cross COM unchanged.
 */
namespace ADVEDITLib
{
    /// <summary>
    /// Enum AdvCtrlMode
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("4A5DB367-B8E8-41EC-81F6-345EEA65DD05")]
    public enum AdvCtrlMode
    {
        advControl = 0,
        advIndicator = 1,
    }
}
