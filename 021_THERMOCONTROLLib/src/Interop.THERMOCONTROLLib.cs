/*
 * Exposes a COM thermometry control to managed code: ThermoControlClass binds to the registered
 * COM class, and each call is dispatched by its DispId through the IDispatch interface
 * _DThermoControl. Enumerations pass setting codes as plain integers. Events come through a
 * connection point. The event provider keeps the container object, looks up the connection point
 * for the event interface in Init, and keeps its sink helpers in a list.
 */
namespace THERMOCONTROLLib
{
  using System.Runtime.CompilerServices;
  using System.Runtime.InteropServices;
  
  /// <summary>
  /// The flags mark the class as creatable and as a control. ClassInterfaceType.None means no class
  /// interface is generated, so callers work through the interfaces it implements. The
  /// source-interface string ends in a double null because the attribute reads a null-separated
  /// list.
  /// </summary>
  [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)]
  [Guid("CE433376-34F9-4BFE-92C0-C56671865630")]
  [ComImport]
  [ComSourceInterfaces("THERMOCONTROLLib._DThermoControlEvents\0\0")]
  [ClassInterface(ClassInterfaceType.None)]
  public class ThermoControlClass : _DThermoControl, ThermoControl, _DThermoControlEvents_Event
  {
    /// <summary>
    /// The extern methods have no managed body; the runtime forwards each call to the COM object
    /// under the matching DispId.
    /// </summary>
    [DispId(13)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    public virtual extern bool SelectDevice();
    
    /// <summary>
    /// Results come back through the ref arguments. C# may leave out gainCode on this COM method,
    /// and it then defaults to 0.
    /// </summary>
    [DispId(14)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    public virtual extern bool GetValueRangeListFirst(ref double boundaryLow, ref double boundaryHigh, [Optional] [DefaultParameterValue(0)] ref int gainCode);
    
    /// <summary>
    /// The signature matches GetValueRangeListFirst; only the DispId, 15 rather than 14, tells the
    /// two apart.
    /// </summary>
    [DispId(15)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    public virtual extern bool GetValueRangeListNext(ref double boundaryLow, ref double boundaryHigh, [Optional] [DefaultParameterValue(0)] ref int gainCode);
    
    /// <summary>
    /// DeviceName travels as a BSTR by reference, so the component can hand back a new string in
    /// it.
    /// </summary>
    [DispId(16)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    public virtual extern int GetDeviceListFirst([MarshalAs(UnmanagedType.BStr)] ref string DeviceName);
    
    [DispId(17)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    public virtual extern int GetDeviceListNext([MarshalAs(UnmanagedType.BStr)] ref string DeviceName);
    
    /// <summary>
    /// Unlike the list methods, gainCode has no default here and must be supplied.
    /// </summary>
    [DispId(18)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    public virtual extern bool GetValueRange(int channel, ref double boundaryLow, ref double boundaryHigh, ref int gainCode);
    
    [DispId(19)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    public virtual extern bool SetValueRange(int channel, double boundaryLow, double boundaryHigh);
    
    /// <summary>
    /// -552 is the standard OLE dispatch ID for showing an about box.
    /// </summary>
    [DispId(-552)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    public virtual extern void AboutBox();
  }

  /// <summary>
  /// The members take the implicit values 0 to 6 in declaration order, and these integers are what
  /// cross to COM. Reordering or inserting members changes the codes sent.
  /// </summary>
  [Guid("ED2B8621-74BA-48EE-83BF-432BC963FCD0")]
  public enum ThermocoupleType
  {
    J,
    K,
    S,
    T,
    B,
    R,
    E,
  }

  /// <summary>
  /// The members take the values 0 to 3 in order, so the same rule on reordering applies.
  /// </summary>
  [Guid("ED2B8621-74BA-48EE-83BF-432BC963FCD1")]
  public enum TemperatureScale
  {
    C,
    F,
    RR,
    KK,
  }

  [ClassInterface(ClassInterfaceType.None)]
  public sealed class _DThermoControlEvents_SinkHelper : _DThermoControlEvents
  {
    /// <summary>
    /// The value is 0 until it is set; the field is public so the provider can write it.
    /// </summary>
    public int m_dwCookie;
    internal _DThermoControlEvents_SinkHelper() { this.m_dwCookie = 0; }
  }

  internal sealed partial class _DThermoControlEvents_EventProvider : _DThermoControlEvents_Event, System.IDisposable
  {
    private System.Runtime.InteropServices.UCOMIConnectionPointContainer m_ConnectionPointContainer;
    private System.Collections.ArrayList m_aEventSinkHelpers;
    private System.Runtime.InteropServices.UCOMIConnectionPoint m_ConnectionPoint;
    private void Init()
    {
      System.Runtime.InteropServices.UCOMIConnectionPoint pCP = null;
      // These 16 bytes must form the IID of the event interface, or no matching connection point
      // is found.
      System.Guid IID_Event = new System.Guid(new byte[] {
                                              88,
                                              172,
                                              138,
                                              122,
                                              30,
                                              221,
                                              154,
                                              77,
                                              174,
                                              129,
                                              52,
                                              95,
                                              96,
                                              168,
                                              208,
                                              220});
      // The connection point is stored and the sink list is created only here. Init must run
      // before either field is used.
      m_ConnectionPointContainer.FindConnectionPoint(ref IID_Event, out pCP);
      m_ConnectionPoint = pCP;
      m_aEventSinkHelpers = new System.Collections.ArrayList();
    }
    /// <summary>
    /// The cast throws InvalidCastException if the object does not support
    /// UCOMIConnectionPointContainer.
    /// </summary>
    public _DThermoControlEvents_EventProvider(object container)
    {
      m_ConnectionPointContainer = ((System.Runtime.InteropServices.UCOMIConnectionPointContainer)(container));
    }
    /// <summary>
    /// Cleanup runs first, and then the finalizer is suppressed, since disposal has already
    /// released the resources.
    /// </summary>
    public void Dispose()
    {
      Cleanup();
      System.GC.SuppressFinalize(((object)(this)));
    }
  }

  /// <summary>
  /// The interface is IDispatch-only, so members are reached through their DispIds. These must stay
  /// equal to the ones on ThermoControlClass.
  /// </summary>
  [ComImport]
  [Guid("ED2B8621-74BA-48EE-83BF-432BC963FCD7")]
  [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
  [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
  public interface _DThermoControl
  {
    [DispId(13)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    bool SelectDevice();
    
    [DispId(14)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    bool GetValueRangeListFirst(ref double boundaryLow, ref double boundaryHigh, [Optional] [DefaultParameterValue(0)] ref int gainCode);
    
    [DispId(15)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    bool GetValueRangeListNext(ref double boundaryLow, ref double boundaryHigh, [Optional] [DefaultParameterValue(0)] ref int gainCode);
    
    [DispId(16)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    int GetDeviceListFirst([MarshalAs(UnmanagedType.BStr)] ref string DeviceName);
    
    [DispId(17)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    int GetDeviceListNext([MarshalAs(UnmanagedType.BStr)] ref string DeviceName);
    
    [DispId(18)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    bool GetValueRange(int channel, ref double boundaryLow, ref double boundaryHigh, ref int gainCode);
    
    [DispId(19)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    bool SetValueRange(int channel, double boundaryLow, double boundaryHigh);
    
    [DispId(-552)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    void AboutBox();
  }
}
