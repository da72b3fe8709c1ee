namespace AdvGraphLib
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// Carries no arguments, like Click.
    /// </summary>
    [ComVisible(false), TypeLibType((short) 0x10)]
    public delegate void _IAdvIntensityGraphEvents_DblClickEventHandler();
}
