/*
 * Conversion method choices numbered 0 to 3, where 0 is the default value of the enum.
 */
namespace EasyConverterLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    [Guid("FE525A34-3F08-4A15-B726-1220B863AA36")]
    public enum optConversionMethod
    {
        CNV_METHOD_DEFAULT = 0,
        CNV_METHOD_USE_SPACES_AND_TABS = 1,
        CNV_METHOD_USE_TEXTBOXES = 2,
        CNV_METHOD_TEXT_FLOW = 3
    }
}
