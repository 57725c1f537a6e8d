/*
 * xUnit makes a new instance for each test, so every test gets its own converter from CreateObject
 * and its own four-page PDF in the temp folder, where page n reads "Text of page n". DocumentText
 * reads a returned .docx back from memory as plain body text, so the tests can check which pages
 * were converted.
 */
using System.Collections.Generic;
using System.IO;
using System.Runtime.InteropServices;
using DocumentFormat.OpenXml.Packaging;
using EasyConverterLib;
using UglyToad.PdfPig.Content;
using UglyToad.PdfPig.Fonts.Standard14Fonts;
using UglyToad.PdfPig.Writer;
using Xunit;

public class EventTests
{
    private readonly PDF2Word p2w = (PDF2Word) Microsoft.VisualBasic.Interaction.CreateObject("EasyConverterLib.PDF2Word");
    private readonly string pdf = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() + ".pdf");

    public EventTests()
    {
        PdfDocumentBuilder builder = new PdfDocumentBuilder();
        PdfDocumentBuilder.AddedFont font = builder.AddStandard14Font(Standard14Font.Helvetica);
        for (int page = 1; page <= 4; page++)
        {
            builder.AddPage(PageSize.A4).AddText("Text of page " + page, 12, new UglyToad.PdfPig.Core.PdfPoint(50, 700), font);
        }
        File.WriteAllBytes(pdf, builder.Build());
    }

    private static string DocumentText(byte[] docx)
    {
        using (WordprocessingDocument word = WordprocessingDocument.Open(new MemoryStream(docx), false))
        {
            return word.MainDocumentPart.Document.Body.InnerText;
        }
    }

    [Fact]
    public void PageStartReachesHandlerOncePerPageOfRange()
    {
        List<string> pages = new List<string>();
        // Starts at 1, so equality with 0 proves the finished handler ran with a success result.
        int finished = 1;
        p2w.OnPageStart += (page, count, file) => { pages.Add(page + "/" + count + " " + file); return cnvResponse.CNV_CONTINUE; };
        p2w.OnConversionFinished += result => finished = result;
        string docx = Path.ChangeExtension(pdf, ".docx");

        p2w.ConvertToWord(pdf, docx, "", 2, 3);

        // Only pages 2 and 3 raise OnPageStart, yet count stays at the document's 4 pages and the
        // file is the input path.
        Assert.Equal(new[] { "2/4 " + pdf, "3/4 " + pdf }, pages);
        Assert.Equal(0, finished);
        string text = DocumentText(File.ReadAllBytes(docx));
        Assert.Contains("Text of page 2", text);
        Assert.Contains("Text of page 3", text);
        Assert.DoesNotContain("Text of page 4", text);
    }

    [Fact]
    public void ConvertToWord2And3ReturnTheDocumentsBytes()
    {
        // Omitted password and pages cover the whole document, so page 4 appears; ConvertToWord3
        // is held to page 1.
        Assert.Contains("Text of page 4", DocumentText((byte[]) p2w.ConvertToWord2(pdf)));
        Assert.Contains("Text of page 1", DocumentText((byte[]) p2w.ConvertToWord3(File.ReadAllBytes(pdf), "", 1, 1)));
    }

    [Fact]
    public void CancelEndsInUserCancel()
    {
        int started = 0, finished = 0;
        // Prefix increment: the second call, for page 2, cancels, and started still counts it,
        // hence 2.
        p2w.OnPageStart += (page, count, file) => ++started == 2 ? cnvResponse.CNV_CANCEL : cnvResponse.CNV_CONTINUE;
        p2w.OnConversionFinished += result => finished = result;

        COMException e = Assert.Throws<COMException>(() => p2w.ConvertToWord2(pdf));

        Assert.Equal((int) hrError.ERROR_USER_CANCEL, e.ErrorCode);
        // OnConversionFinished still fires on failure and reports the same code the exception
        // carries.
        Assert.Equal((int) hrError.ERROR_USER_CANCEL, finished);
        Assert.Equal(2, started);
    }

    [Fact]
    public void RemovedHandlerIsNoLongerCalled()
    {
        int first = 0, second = 0;
        _IPDF2WordEvents_OnPageStartEventHandler removed = (page, count, file) => { first++; return cnvResponse.CNV_CONTINUE; };
        p2w.OnPageStart += removed;
        p2w.OnPageStart += (page, count, file) => { second++; return cnvResponse.CNV_CONTINUE; };
        p2w.OnPageStart -= removed;

        p2w.ConvertToWord2(pdf);

        Assert.Equal(0, first);
        // Only the remaining handler ran, once for each of the 4 pages.
        Assert.Equal(4, second);
    }
}
