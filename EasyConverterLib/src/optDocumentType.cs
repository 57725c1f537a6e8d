/*
 * Document layout types numbered from 1, so an unset optDocumentType with value 0 matches no
 * member.
 */
namespace EasyConverterLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("E6C75D50-AF1D-4EA9-BB71-AC765F1DDAA7")]
    public enum optDocumentType
    {
        DOCTYPE_SINGLE_COLUMN = 1,
        DOCTYPE_MULTI_COLUMN = 2,
        DOCTYPE_PLEADING = 3
    }
}
