// Stand-in for the Windows COM converter component that PDF2WordClass forwards to and that
// can't be had here. CreateObject("EasyConverterLib.PDF2Word") finds it by its ProgId. PdfPig
// reads the PDF and DocumentFormat.OpenXml writes the text of its pages as a Word document.
namespace PDF2WordStub
{
    using System;
    using System.Collections.Generic;
    using System.IO;
    using System.Linq;
    using System.Reflection;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using DocumentFormat.OpenXml.Packaging;
    using DocumentFormat.OpenXml.Wordprocessing;
    using EasyConverterLib;
    using UglyToad.PdfPig;
    using UglyToad.PdfPig.Exceptions;

    [ProgId("EasyConverterLib.PDF2Word")]
    public class PDF2WordStub : PDF2Word, IConnectionPointContainer, IConnectionPoint
    {
        private readonly Dictionary<int, _IPDF2WordEvents> sinks = new Dictionary<int, _IPDF2WordEvents>();
        private int lastCookie;
        private _IPDF2WordEvents_Event provider;

        public int NumberOfPages(string FileName, object Password)
        {
            using (PdfDocument document = Open(() => PdfDocument.Open(FileName, Options(Password))))
            {
                return document.NumberOfPages;
            }
        }

        public void ConvertToWord(string InputFileName, string OutputFileName, object Password, object From, object To)
        {
            Convert(() => PdfDocument.Open(InputFileName, Options(Password)), InputFileName, From, To, OutputFileName);
        }

        public object ConvertToWord2(string InputFileName, object Password, object From, object To)
        {
            return Convert(() => PdfDocument.Open(InputFileName, Options(Password)), InputFileName, From, To, null);
        }

        public object ConvertToWord3(object InStream, object Password, object From, object To)
        {
            return Convert(() => PdfDocument.Open((byte[]) InStream, Options(Password)), "", From, To, null);
        }

        private static ParsingOptions Options(object Password)
        {
            return new ParsingOptions { Password = Password as string };
        }

        private static int Page(object value, int missing)
        {
            return value == null || value is Missing ? missing : System.Convert.ToInt32(value);
        }

        private static COMException Fail(hrError error)
        {
            return new COMException(error.ToString(), (int) error);
        }

        private static PdfDocument Open(Func<PdfDocument> open)
        {
            try
            {
                return open();
            }
            catch (PdfDocumentEncryptedException)
            {
                throw Fail(hrError.ERROR_PASSWORD_PROTECTED);
            }
            catch (Exception)
            {
                throw Fail(hrError.ERROR_OPEN_INPUTFILE);
            }
        }

        /// <summary>
        /// Writes the text of pages From to To, one paragraph a page, raising OnPageStart before
        /// each page and OnConversionFinished at the end, to every advised sink.
        /// </summary>
        private byte[] Convert(Func<PdfDocument> open, string fileName, object From, object To, string outputFileName)
        {
            int result = 0;
            try
            {
                using (PdfDocument document = Open(open))
                using (MemoryStream output = new MemoryStream())
                {
                    int count = document.NumberOfPages;
                    int from = Page(From, 1), to = Page(To, count);
                    if (from < 1 || to > count || from > to)
                    {
                        throw Fail(hrError.ERROR_INVALID_PARAM);
                    }
                    using (WordprocessingDocument word = WordprocessingDocument.Create(output, DocumentFormat.OpenXml.WordprocessingDocumentType.Document))
                    {
                        Body body = new Body();
                        for (int page = from; page <= to; page++)
                        {
                            foreach (_IPDF2WordEvents sink in sinks.Values.ToList())
                            {
                                if (sink.OnPageStart(page, count, fileName) == cnvResponse.CNV_CANCEL)
                                {
                                    throw Fail(hrError.ERROR_USER_CANCEL);
                                }
                            }
                            Run run = new Run(new Text(string.Join(" ", document.GetPage(page).GetWords().Select(w => w.Text))));
                            if (page > from)
                            {
                                run.PrependChild(new Break { Type = BreakValues.Page });
                            }
                            body.Append(new Paragraph(run));
                        }
                        word.AddMainDocumentPart().Document = new Document(body);
                    }
                    if (outputFileName != null)
                    {
                        try
                        {
                            File.WriteAllBytes(outputFileName, output.ToArray());
                        }
                        catch (Exception)
                        {
                            throw Fail(hrError.ERROR_CREATE_OUTFILE);
                        }
                    }
                    return output.ToArray();
                }
            }
            catch (COMException e)
            {
                result = e.ErrorCode;
                throw;
            }
            finally
            {
                foreach (_IPDF2WordEvents sink in sinks.Values.ToList())
                {
                    sink.OnConversionFinished(result);
                }
            }
        }

        /// <summary>
        /// As the runtime does for a COM object: the provider named by the ComEventInterface
        /// attribute, made once with this object as its connection point container.
        /// </summary>
        private _IPDF2WordEvents_Event Provider
        {
            get
            {
                if (provider == null)
                {
                    Type type = typeof(_IPDF2WordEvents_Event).GetCustomAttribute<ComEventInterfaceAttribute>().EventProvider;
                    provider = (_IPDF2WordEvents_Event) Activator.CreateInstance(type, this);
                }
                return provider;
            }
        }

        public event _IPDF2WordEvents_OnPageStartEventHandler OnPageStart
        {
            add { Provider.OnPageStart += value; }
            remove { Provider.OnPageStart -= value; }
        }

        public event _IPDF2WordEvents_OnConversionFinishedEventHandler OnConversionFinished
        {
            add { Provider.OnConversionFinished += value; }
            remove { Provider.OnConversionFinished -= value; }
        }

        public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
        {
            // An unknown IID throws ArgumentException here, which a COM caller sees as
            // E_INVALIDARG, whereas the COM contract for FindConnectionPoint returns
            // CONNECT_E_NOCONNECTION.
            if (riid != typeof(_IPDF2WordEvents).GUID)
            {
                throw new ArgumentException("No connection point for " + riid);
            }
            ppCP = this;
        }

        public void Advise(object pUnkSink, out int pdwCookie)
        {
            pdwCookie = ++lastCookie;
            sinks.Add(pdwCookie, (_IPDF2WordEvents) pUnkSink);
        }

        public void Unadvise(int dwCookie)
        {
            sinks.Remove(dwCookie);
        }

        /// <summary>
        /// These four methods throw in this stub. Under the COM contract, a connection point
        /// container and a connection point instead enumerate their points and connections and
        /// return the outgoing IID and the container.
        /// </summary>
        public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum)
        {
            throw new NotImplementedException();
        }

        public void GetConnectionInterface(out Guid pIID)
        {
            throw new NotImplementedException();
        }

        public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC)
        {
            throw new NotImplementedException();
        }

        public void EnumConnections(out IEnumConnections ppEnum)
        {
            throw new NotImplementedException();
        }
    }
}
