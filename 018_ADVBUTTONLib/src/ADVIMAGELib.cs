/*
 * Declares AdvImageClass, an imported COM coclass whose LoadFile call the runtime forwards to the
 * native object with the argument marshaled as a BSTR. It also declares two enums: picture display
 * modes and speed settings.
 */
#pragma warning disable 1591

namespace ADVBUTTONLib
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using System;
    
    
    [TypeLibType(((short)(2)))]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("D35491C2-4EB5-4943-AB26-4371A6518AC3")]
    [ComImport()]
    public class AdvImageClass : IAdvImage, AdvImage
    {
        [DispId(21)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern  void LoadFile([MarshalAs(UnmanagedType.BStr)] string bstrUrl);
    }
    
    /// <summary>Перечисление AdvPictureDispMode</summary>
    public enum AdvPictureDispMode
    {
        /// <summary>
        /// Stretch, Tile and Center are numbered 0 to 2.
        /// </summary>
        advPictureDispModeStretch = 0,
        advPictureDispModeTile = 1,
        advPictureDispModeCenter = 2,
    }
    
    /// <summary>Перечисление AdvSpeeds</summary>
    public enum AdvSpeeds
    {
        /// <summary>
        /// Off is 0, and the other values step by 300 from Fastest at 300 to Slowest at 1500, so a
        /// larger value means slower.
        /// </summary>
        advSpeedOff = 0,
        advSpeedFastest = 300,
        advSpeedFast = 600,
        advSpeedMedium = 900,
        advSpeedSlow = 1200,
        advSpeedSlowest = 1500,
    }
}

#pragma warning restore 1591
