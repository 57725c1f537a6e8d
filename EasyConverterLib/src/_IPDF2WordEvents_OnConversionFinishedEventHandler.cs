/*
 * Handler signature for OnConversionFinished, taking the integer result; ComVisible(false) hides
 * it from COM.
 */
namespace EasyConverterLib
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    
    [ComVisible(false)]
    public delegate void _IPDF2WordEvents_OnConversionFinishedEventHandler([In] int nResult);
}
