/*
 * Handler signature for the intensity graph's error event, with a short code and a BSTR-marshaled
 * message.
 */
namespace AdvGraphLib
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void _IAdvIntensityGraphEvents_ErrorEventHandler(short errorCode, [MarshalAs(UnmanagedType.BStr)] string errorMessage);
}
