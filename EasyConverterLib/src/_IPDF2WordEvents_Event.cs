namespace EasyConverterLib
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// The managed events of _IPDF2WordEvents. Adding a handler goes through
    /// _IPDF2WordEvents_EventProvider, so it is hidden from COM.
    /// </summary>
    [ComVisible(false), ComEventInterface(typeof(_IPDF2WordEvents), typeof(_IPDF2WordEvents_EventProvider))]
    public interface _IPDF2WordEvents_Event
    {
        event _IPDF2WordEvents_OnPageStartEventHandler OnPageStart;
        event _IPDF2WordEvents_OnConversionFinishedEventHandler OnConversionFinished;
    }
}
