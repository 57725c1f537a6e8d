Imports System.IO
Imports DocumentFormat.OpenXml.Packaging
Imports UglyToad.PdfPig.Content
Imports UglyToad.PdfPig.Core
Imports UglyToad.PdfPig.Fonts.Standard14Fonts
Imports UglyToad.PdfPig.Writer
Imports Xunit

Public Class MainTests

    ''' <summary>
    ''' The tests drive Main's default instance, so Main_Load runs only the first time it is shown.
    ''' Clearing the rows makes Items(0) the file that each test has just added.
    ''' </summary>
    Public Sub New()
        Main.Show()
        Main.tlv.Items.Clear()
    End Sub

    ' A PDF whose pages read "Text of page 1" and so on.
    Private Shared Function MakePdf(ByVal pages As Integer) As String
        ' Each page gets one Helvetica 12-point line at (50, 700). The random temp name keeps runs
        ' apart, and the .docx is later written beside the PDF.
        Dim builder As New PdfDocumentBuilder
        Dim font As PdfDocumentBuilder.AddedFont = builder.AddStandard14Font(Standard14Font.Helvetica)
        For page As Integer = 1 To pages
            builder.AddPage(PageSize.A4).AddText("Text of page " & page & ".", 12, New PdfPoint(50, 700), font)
        Next
        Dim fn As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".pdf")
        File.WriteAllBytes(fn, builder.Build())
        Return fn
    End Function

    Private Shared Function WordText(ByVal pdf As String) As String
        ' The document converted from the given PDF is opened read-only. InnerText joins paragraph
        ' texts with no separator, which is why the expected strings run together.
        Using word As WordprocessingDocument = WordprocessingDocument.Open(Path.ChangeExtension(pdf, ".docx"), False)
            Return word.MainDocumentPart.Document.Body.InnerText
        End Using
    End Function

    ' Closes the next message box as soon as it shows.
    Private Shared Sub CloseMessageBox()
        ' Every 100 ms the open forms are searched for a message box, and the timer stops after
        ' closing the first one. It must start before the call that shows the box, because that
        ' call blocks until the box closes.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If f.GetType.Name = "MessageBoxForm" Then
                                           timer.Stop()
                                           f.Close()
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

    <Fact>
    Public Sub AddedPdfConvertsToWord()
        Dim pdf As String = MakePdf(3)
        Main.AddFiles({pdf})
        Dim lv As ListViewItem = Main.tlv.Items(0)
        ' These are the page count, the range and the status columns.
        Assert.Equal({"3", "All", "Ready to Convert"}, {lv.SubItems(2).Text, lv.SubItems(3).Text, lv.SubItems(4).Text})

        Main.ConvertFiles()

        Assert.Equal("Converted", lv.SubItems(4).Text)
        Assert.Equal("Text of page 1.Text of page 2.Text of page 3.", WordText(pdf))
    End Sub

    <Fact>
    Public Sub TrialConvertsSixPagesFromTheFirstOfTheRange()
        Dim pdf As String = MakePdf(8)
        Main.AddFiles({pdf})
        ' Setting the text directly bypasses the double-click validation. With no key loaded, the
        ' trial cap ends the range at 2 + 5 = 7.
        Main.tlv.Items(0).SubItems(3).Text = "2-8"

        Main.ConvertFiles()

        Assert.Equal("Text of page 2.Text of page 3.Text of page 4.Text of page 5.Text of page 6.Text of page 7.", WordText(pdf))
    End Sub

    <Fact>
    Public Sub PasswordMakesAProtectedFileReady()
        ' locked.pdf has one page and the password "secret".
        Main.AddFiles({Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "locked.pdf")})
        Dim lv As ListViewItem = Main.tlv.Items(0)
        Assert.Equal({"?", "Password Required"}, {lv.SubItems(2).Text, lv.SubItems(4).Text})
        Assert.Equal(0, lv.ImageIndex)
        ' Selecting the row reproduces the state tlv_DoubleClick sees before it opens InputPwd.
        lv.Selected = True
        InputPwd.Show(Main)

        InputPwd.tb.Text = "wrong"
        ' The wrong password raises a message box, which is closed here. The field is cleared and
        ' the row stays locked.
        CloseMessageBox()
        InputPwd.bOK.PerformClick()
        Assert.Equal("", InputPwd.tb.Text)
        Assert.Equal({"?", "Password Required"}, {lv.SubItems(2).Text, lv.SubItems(4).Text})
        Assert.Equal(0, lv.ImageIndex)

        InputPwd.tb.Text = "secret"
        ' The right password fills in the page count and marks the row ready, and the Tag then
        ' carries the password for ConvertFiles.
        InputPwd.bOK.PerformClick()
        Assert.Equal({"1", "Ready to Convert"}, {lv.SubItems(2).Text, lv.SubItems(4).Text})
        Assert.Equal("secret", lv.Tag)
        Assert.Equal(1, lv.ImageIndex)
    End Sub

    <Fact>
    Public Sub MalformedKeyLeavesTheTrial()
        ' The invalid-key message that Register shows is closed, and the trial title must stay.
        CloseMessageBox()
        Main.Register("XPWD-ABCD-EFGH-IJKL")
        Assert.Equal("", licenseType)
        Assert.Equal("SytaVex PDF to Word - 6 Pages Trial Version", Main.Text)
    End Sub

End Class
