/*
 * Declares the managed side of a COM dispatch event interface for digital input devices, plus one
 * delegate per event whose parameters match the interface method. A COM source calls the methods
 * by dispatch ID, and handlers of these delegate types take the same arguments.
 */
namespace AdvDIOLib
{
  using System;
  using System.Runtime.CompilerServices;
  using System.Runtime.InteropServices;
  using System.Security.Permissions;
  
  
  /// <summary>
  /// Hidden from COM, since it only types managed handlers.
  /// </summary>
  [ComVisible(false)]
  public delegate void _IAdvDIOEvents_OnDeviceRemovedEventHandler(int deviceNumber);
  
  /// <summary>
  /// The data argument comes in as a VARIANT, because UnmanagedType.Struct on an object parameter
  /// marshals it that way.
  /// </summary>
  [ComVisible(false)]
  public delegate void _IAdvDIOEvents_OnDiInterruptEventHandler(int channel, [MarshalAs(UnmanagedType.Struct)] ref object data, int scanStart, int scanCount);
  
  [ComVisible(false)]
  public delegate void _IAdvDIOEvents_OnDiPatternMatchEventHandler(int port, [MarshalAs(UnmanagedType.Struct)] ref object data, int scanStart, int scanCount);
  
  [ComVisible(false)]
  public delegate void _IAdvDIOEvents_OnDiStatusChangeEventHandler(int port, [MarshalAs(UnmanagedType.Struct)] ref object data, int scanStart, int scanCount);
  
  [ComImport()]
  [Guid("83072D69-75AF-42BF-B07D-F2A568D18109")]
  [TypeLibType(((short)(4096)))]
  [InterfaceType(((short)(2)))]
  public interface _IAdvDIOEvents
  {
    
    [DispId(1)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    void OnDiInterrupt(
                    int channel, 
                    [MarshalAs(UnmanagedType.Struct)] ref object data, 
                    int scanStart, 
                    int scanCount);
    
    [DispId(2)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    void OnDiStatusChange(
                    int port, 
                    [MarshalAs(UnmanagedType.Struct)] ref object data, 
                    int scanStart, 
                    int scanCount);
    
    [DispId(3)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    void OnDiPatternMatch(
                    int port, 
                    [MarshalAs(UnmanagedType.Struct)] ref object data, 
                    int scanStart, 
                    int scanCount);
    
    /// <summary>
    /// Dispatch IDs jump from 3 to 7, and each must equal the ID the COM server fires for the call
    /// to reach this method.
    /// </summary>
    [DispId(7)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    void OnDeviceRemoved(int deviceNumber);
  }
}
