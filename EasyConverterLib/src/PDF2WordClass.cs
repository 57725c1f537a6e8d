/*
 * Declares the creatable COM class behind the converter. Constructing PDF2WordClass creates the
 * COM object named by its Guid. Each extern member has no managed body: the runtime forwards it to
 * the matching COM method or event. The events come from the source interface named in
 * ComSourceInterfaces, whose string is null-separated and ends with a double null.
 */
namespace EasyConverterLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    
    /// <summary>
    /// ClassInterfaceType.None generates no class interface, so callers reach the methods through
    /// IPDF2Word. FCanCreate marks the class as creatable by COM.
    /// </summary>
    [ComImport, Guid("BBB18E3D-5523-4A93-A859-96EFCB603D7B"), ClassInterface(ClassInterfaceType.None), ComSourceInterfaces("EasyConverterLib._IPDF2WordEvents\0\0"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class PDF2WordClass : IPDF2Word, PDF2Word, _IPDF2WordEvents_Event
    {
        /// <summary>
        /// The DispId values here must equal those on IPDF2Word for the same method.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)]
        public virtual extern void ConvertToWord([MarshalAs(UnmanagedType.BStr), In] string InputFileName, [MarshalAs(UnmanagedType.BStr), In] string OutputFileName, [MarshalAs(UnmanagedType.Struct), Optional, In] object Password, [MarshalAs(UnmanagedType.Struct), Optional, In] object From, [MarshalAs(UnmanagedType.Struct), Optional, In] object To);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object ConvertToWord2([MarshalAs(UnmanagedType.BStr), In] string InputFileName, [MarshalAs(UnmanagedType.Struct), Optional, In] object Password, [MarshalAs(UnmanagedType.Struct), Optional, In] object From, [MarshalAs(UnmanagedType.Struct), Optional, In] object To);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object ConvertToWord3([MarshalAs(UnmanagedType.Struct), In] object InStream, [MarshalAs(UnmanagedType.Struct), Optional, In] object Password, [MarshalAs(UnmanagedType.Struct), Optional, In] object From, [MarshalAs(UnmanagedType.Struct), Optional, In] object To);
        /// <summary>
        /// A handler returns a cnvResponse, which is handed back to the COM object that raised the
        /// callback.
        /// </summary>
        public virtual extern event _IPDF2WordEvents_OnPageStartEventHandler OnPageStart;
        /// <summary>
        /// The handler receives the integer result reported for the finished conversion.
        /// </summary>
        public virtual extern event _IPDF2WordEvents_OnConversionFinishedEventHandler OnConversionFinished;
    }
}
