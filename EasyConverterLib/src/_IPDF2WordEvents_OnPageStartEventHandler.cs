/*
 * Handler signature for OnPageStart, taking the page number, page count and file name and
 * returning the cnvResponse passed back to the converter.
 */
namespace EasyConverterLib
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    
    [ComVisible(false)]
    public delegate cnvResponse _IPDF2WordEvents_OnPageStartEventHandler([In] int nPageNumber, [In] int nPageCount, [In, MarshalAs(UnmanagedType.BStr)] string bstrFileName);
}
