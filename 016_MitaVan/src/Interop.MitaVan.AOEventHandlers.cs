#pragma warning disable 1591

namespace MitaVan
{
    using System;

    /// <summary>
    /// ComVisible(false) keeps this delegate out of any exported type library.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IAdvAOEvents_OnTimeOutEventHandler();

    /// <summary>
    /// Takes no arguments, so handlers receive no details about the underrun.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _IAdvAOEvents_OnUnderRunEventHandler();
}
#pragma warning restore 1591
