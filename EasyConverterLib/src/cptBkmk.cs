/*
 * Bookmark option values, with the same names and numbers as optBkmk.
 */
namespace EasyConverterLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("ACED83CA-887B-4C01-9B60-66C805DC2BC3")]
    public enum cptBkmk
    {
        OPT_BKMK_NONE = 0,
        OPT_BKMK_PAGE_START = 1,
        OPT_BKMK_PDF_EXTRACT = 2
    }
}
