/*
 * Bookmark option values numbered the same as cptBkmk.
 */
namespace EasyConverterLib
{
    using System.Runtime.CompilerServices;
    
    public enum optBkmk
    {
        OPT_BKMK_NONE = 0,
        OPT_BKMK_PAGE_START = 1,
        OPT_BKMK_PDF_EXTRACT = 2,
    }
}
