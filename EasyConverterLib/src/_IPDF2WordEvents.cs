/*
 * Declares the outgoing callback interface the converter calls, implemented by a sink object
 * registered on its connection point.
 */
namespace EasyConverterLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    
    /// <summary>
    /// InterfaceIsIDispatch means callbacks arrive through IDispatch by DispId, so DispIds 1 and 2
    /// must match the type library.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("026CA56D-F38B-4C7A-A7EA-B8E51C03A652")]
    public interface _IPDF2WordEvents
    {
        /// <summary>
        /// With PreserveSig, the cnvResponse is the raw return value rather than being wrapped in
        /// an HRESULT.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)]
        cnvResponse OnPageStart([In] int nPageNumber, [In] int nPageCount, [In, MarshalAs(UnmanagedType.BStr)] string bstrFileName);
        [DispId(2), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OnConversionFinished([In] int nResult);
    }
}
