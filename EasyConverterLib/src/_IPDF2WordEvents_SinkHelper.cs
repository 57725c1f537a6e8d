/*
 * The sink object advised to the converter's connection point, implementing _IPDF2WordEvents by
 * forwarding each callback to a stored delegate. The event provider creates one sink per
 * subscription and sets only one of the two delegates, so on that sink the other callback does
 * nothing.
 */
namespace EasyConverterLib
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class _IPDF2WordEvents_SinkHelper : _IPDF2WordEvents
    {
        /// <summary>
        /// Cookie returned by Advise and later passed to Unadvise; it is 0 until Advise fills it.
        /// </summary>
        public int m_dwCookie;
        public _IPDF2WordEvents_OnConversionFinishedEventHandler m_OnConversionFinishedDelegate;
        public _IPDF2WordEvents_OnPageStartEventHandler m_OnPageStartDelegate;

        internal _IPDF2WordEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_OnPageStartDelegate = null;
            this.m_OnConversionFinishedDelegate = null;
        }

        public cnvResponse OnPageStart(int nPageNumber, int nPageCount, string bstrFileName)
        {
            if (this.m_OnPageStartDelegate != null)
            {
                return this.m_OnPageStartDelegate(nPageNumber, nPageCount, bstrFileName);
            }
            // With no page handler the sink answers CNV_CONTINUE.
            return cnvResponse.CNV_CONTINUE;
        }

        public void OnConversionFinished(int nResult)
        {
            if (this.m_OnConversionFinishedDelegate != null)
            {
                this.m_OnConversionFinishedDelegate(nResult);
            }
        }
    }
}
