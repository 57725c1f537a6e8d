/*
 * OCR output options numbered the same as cptOcr.
 */
namespace EasyConverterLib
{
    using System.Runtime.CompilerServices;
    
    public enum optOcr
    {
        OPT_OCR_TEXT_IMAGE = 0,
        OPT_OCR_TEXTONLY = 1,
        OPT_OCR_IMAGEONLY = 2,
    }
}
