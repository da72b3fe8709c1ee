namespace AdvGraphLib
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// The graph's coclass interface: its default interface and its events, created as AdvGraphClass.
    /// </summary>
    [ComImport]
    [Guid("191C9F32-9947-43FA-BAD2-D6345F2C5DCF")]
    [CoClass(typeof(AdvGraphClass))]
    public interface AdvGraph : IAdvGraph, _IAdvGraphEvents_Event
    {
    }

    /// <summary>
    /// How a plot marks its points. No program names a member; the graph draws lines only.
    /// </summary>
    public enum AdvPointStyle
    {
    }

    /// <summary>
    /// The size of a plot's point marks. No program names a member.
    /// </summary>
    public enum AdvPointSize
    {
    }

    /// <summary>
    /// How a plot joins its points. No program names a member.
    /// </summary>
    public enum AdvInterpolation
    {
    }

    /// <summary>
    /// What a plot fills or draws lines down to. No program names a member.
    /// </summary>
    public enum AdvPlotBaseType
    {
    }

    /// <summary>
    /// How an intensity map fills the space between its (x, y, z) points when Interpolation is on.
    /// </summary>
    public enum AdvMapInterpolationType
    {
        Spline = 0,
        InverseDistance = 1,
    }
}
