/*
 * Declares the dual COM interface used to call the converter, with three conversion entry points.
 * ConvertToWord writes to a named output file and returns nothing. ConvertToWord2 and
 * ConvertToWord3 take a file name or a stream object and return their result as a VARIANT.
 */
namespace EasyConverterLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    
    /// <summary>
    /// The Guid must match the interface ID in the COM type library. FDual means calls can go
    /// through the vtable, where a ComImport interface maps methods to slots in declaration order,
    /// so these methods must not be reordered.
    /// </summary>
    [ComImport, Guid("E4756D49-67A4-4C97-BA1D-73D177CB81B3"), TypeLibType(TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IPDF2Word
    {
        /// <summary>
        /// File names travel as BSTRs, while Password, From and To travel as VARIANTs, so each can
        /// hold any COM-convertible value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)]
        void ConvertToWord([In, MarshalAs(UnmanagedType.BStr)] string InputFileName, [In, MarshalAs(UnmanagedType.BStr)] string OutputFileName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Password, [In, Optional, MarshalAs(UnmanagedType.Struct)] object From, [In, Optional, MarshalAs(UnmanagedType.Struct)] object To);
        /// <summary>
        /// The VARIANT the COM method returns is unmarshalled into a managed object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object ConvertToWord2([In, MarshalAs(UnmanagedType.BStr)] string InputFileName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Password, [In, Optional, MarshalAs(UnmanagedType.Struct)] object From, [In, Optional, MarshalAs(UnmanagedType.Struct)] object To);
        /// <summary>
        /// InStream is passed as a VARIANT rather than a typed stream interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object ConvertToWord3([In, MarshalAs(UnmanagedType.Struct)] object InStream, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Password, [In, Optional, MarshalAs(UnmanagedType.Struct)] object From, [In, Optional, MarshalAs(UnmanagedType.Struct)] object To);
    }
}
