/*
 * OCR output options, with the same names and numbers as cptOcr's counterpart optOcr.
 */
namespace EasyConverterLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("AC0E201A-1F6C-4DA6-BCED-8AA6EEB56422")]
    public enum cptOcr
    {
        OPT_OCR_TEXT_IMAGE = 0,
        OPT_OCR_TEXTONLY = 1,
        OPT_OCR_IMAGEONLY = 2
    }
}
