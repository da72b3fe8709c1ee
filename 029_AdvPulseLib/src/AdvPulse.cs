namespace AdvPulseLib {
    
    
    /// <summary>
    /// The pulse control's event interface: it declares no events, so a sink has nothing to
    /// implement. Its id is the one the event provider looks up.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("7D40E0FD-D533-4F87-89A6-7C4A04A44CDF")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    public interface _IAdvPulseEvents {
    }
    
    /// <summary>
    /// The events of _IAdvPulseEvents as .NET events: none.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public interface _IAdvPulseEvents_Event {
    }
    
    /// <summary>
    /// The pulse control's coclass interface: its methods and its events.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("355634B6-FABB-4AA0-B3C2-10456F07B904")]
    [System.Runtime.InteropServices.CoClassAttribute(typeof(AdvPulseClass))]
    public interface AdvPulse : IAdvPulse, _IAdvPulseEvents_Event {
    }
}
