/*
 * Answers an OnPageStart handler returns; CNV_CONTINUE is also what a sink returns when it has no
 * handler.
 */
namespace EasyConverterLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    
    [Guid("9A5CF32C-450E-4758-BD5B-0F5ED6605CA7")]
    public enum cnvResponse
    {
    	CNV_CONTINUE = 0,
        CNV_CANCEL   = -1,
    }
}
