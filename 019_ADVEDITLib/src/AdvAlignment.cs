/*
 * Alignment values fixed at the integers 0 to 2, which COM callers exchange, so they must not
 * change.
 */
namespace ADVEDITLib
{
    /// <summary>
    /// Enum AdvAlignment
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("89C0D13F-238E-4DF8-BB71-D0FBAB99EF88")]
    public enum AdvAlignment
    {
        advAlignmentLeft = 0,
        advAlignmentCenter = 1,
        advAlignmentRight = 2,
    }
}
