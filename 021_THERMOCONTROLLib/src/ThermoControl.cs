namespace THERMOCONTROLLib
{
  using System.Runtime.InteropServices;
  
  /// <summary>
  /// The control's event dispinterface: it declares no events. Its id is the one the event
  /// provider looks up.
  /// </summary>
  [ComImport]
  [Guid("7A8AAC58-DD1E-4D9A-AE81-345F60A8D0DC")]
  [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
  public interface _DThermoControlEvents
  {
  }
  
  /// <summary>
  /// The events of _DThermoControlEvents as .NET events: none.
  /// </summary>
  [ComVisible(false)]
  public interface _DThermoControlEvents_Event
  {
  }
  
  /// <summary>
  /// The control's coclass interface: its methods and its events.
  /// </summary>
  [ComImport]
  [Guid("ED2B8621-74BA-48EE-83BF-432BC963FCD7")]
  [CoClass(typeof(ThermoControlClass))]
  public interface ThermoControl : _DThermoControl, _DThermoControlEvents_Event
  {
  }
  
  internal sealed partial class _DThermoControlEvents_EventProvider
  {
    ~_DThermoControlEvents_EventProvider()
    {
      Cleanup();
    }
    
    /// <summary>
    /// Unadvises every sink still connected and lets the connection point go.
    /// </summary>
    private void Cleanup()
    {
      lock (this)
      {
        if (m_ConnectionPoint == null)
        {
          return;
        }
        foreach (_DThermoControlEvents_SinkHelper sink in m_aEventSinkHelpers)
        {
          m_ConnectionPoint.Unadvise(sink.m_dwCookie);
        }
        m_ConnectionPoint = null;
        m_aEventSinkHelpers = null;
      }
    }
  }
}
