// Converts a PDF to Word three ways: Example file.pdf [password [from [to [page limit]]]]
using System;
using System.IO;
using System.Runtime.InteropServices;
using EasyConverterLib;

/// <summary>
/// Creates the converter through COM by its ProgId and runs all three conversions on the same input
/// with one pair of handlers attached, so the progress output and page limit apply to each call.
/// Omitted arguments pass Type.Missing; an omitted limit is int.MaxValue, so nothing is cancelled.
/// Any COMException gives exit code 1.
/// </summary>
static class Program
{
    static int Main(string[] args)
    {
        PDF2Word p2w = (PDF2Word) Microsoft.VisualBasic.Interaction.CreateObject("EasyConverterLib.PDF2Word");
        string input = args[0];
        object password = args.Length > 1 ? args[1] : Type.Missing;
        object from = args.Length > 2 ? (object) int.Parse(args[2]) : Type.Missing;
        object to = args.Length > 3 ? (object) int.Parse(args[3]) : Type.Missing;
        int limit = args.Length > 4 ? int.Parse(args[4]) : int.MaxValue;
        p2w.OnPageStart += (page, count, file) =>
        {
            Console.WriteLine("page {0} of {1}: {2}", page, count, file);
            // The limit compares page numbers, not pages converted: from 3 with limit 4 runs pages
            // 3 and 4 and cancels at page 5.
            return page > limit ? cnvResponse.CNV_CANCEL : cnvResponse.CNV_CONTINUE;
        };
        p2w.OnConversionFinished += result => Console.WriteLine("finished: {0}", result);
        try
        {
            string output = Path.ChangeExtension(input, ".docx");
            p2w.ConvertToWord(input, output, password, from, to);
            Console.WriteLine("ConvertToWord wrote {0} ({1} bytes)", output, new FileInfo(output).Length);
            byte[] word = (byte[]) p2w.ConvertToWord2(input, password, from, to);
            Console.WriteLine("ConvertToWord2 gave {0} bytes", word.Length);
            word = (byte[]) p2w.ConvertToWord3(File.ReadAllBytes(input), password, from, to);
            Console.WriteLine("ConvertToWord3 gave {0} bytes", word.Length);
            return 0;
        }
        catch (COMException e)
        {
            // The cast prints the hrError name for a matching HRESULT, else the number.
            Console.WriteLine("failed: {0}", (hrError) e.ErrorCode);
            return 1;
        }
    }
}
