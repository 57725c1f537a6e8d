namespace EasyConverterLib
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// The coclass interface of PDF2WordClass: IPDF2Word together with its events.
    /// </summary>
    [ComImport, Guid("E4756D49-67A4-4C97-BA1D-73D177CB81B3"), CoClass(typeof(PDF2WordClass))]
    public interface PDF2Word : IPDF2Word, _IPDF2WordEvents_Event
    {
    }
}
