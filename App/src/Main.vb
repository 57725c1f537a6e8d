''' <summary>
''' Keeps a list of PDF files and converts each ready one to a Word document through the late-bound
''' p2w component. Each row of tlv holds the name, size, page count, page range and status in
''' subitems 0 to 4. Its ImageIndex marks it ready (1) or password-locked (0), its ToolTipText holds
''' the full path and its Tag holds any password given for it. Loading checks the saved key into
''' licenseType, which ConvertFiles reads to cap trial conversions, and Register can change both.
''' </summary>
Public Class Main

    Private Sub Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The key that Register saved to settings is checked again at every start.
        VerifyKey(My.Settings.key, licenseType)
        DisplayLicense(Me)
        CheckLatestVer(True)
    End Sub

    Private Sub bAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAdd.Click
        Using ofd As New OpenFileDialog
            ofd.Filter = "PDF Files (*.pdf)|*.pdf"
            ofd.Multiselect = True
            If ofd.ShowDialog(Me) = DialogResult.OK Then AddFiles(ofd.FileNames)
        End Using
    End Sub

    ''' <summary>
    ''' Adds one row per path with no check for duplicates, so adding a file twice gives two rows.
    ''' The subitem order set here is the one that tlv_DoubleClick and ConvertFiles index into.
    ''' </summary>
    Friend Sub AddFiles(ByVal files As String())
        For Each fn As String In files
            Dim lv As ListViewItem = tlv.Items.Add(IO.Path.GetFileName(fn))
            ' Without this, the red ForeColor set on single subitems below would be ignored in
            ' favour of the item's style.
            lv.UseItemStyleForSubItems = False
            ' The full path is kept here, and ConvertFiles reads it back as the source and output
            ' location.
            lv.ToolTipText = fn
            ' Bytes are divided by 1024 and formatted to one decimal, so 2048 bytes shows as "2.0
            ' KB".
            lv.SubItems.Add(Format(New IO.FileInfo(fn).Length / 1024, "0.0") & " KB")

            ' GetPages gives -1 for a file that can't be opened without a password; other failures are shown and the file is left out.
            Dim pages As Integer
            Try
                pages = GetPages(fn)
            Catch ex As Exception
                ' A file that fails to open leaves no row behind, and Continue For skips the
                ' columns below.
                lv.Remove()
                MsgBox(fn & ControlChars.NewLine & ex.Message, MsgBoxStyle.Exclamation)
                Continue For
            End Try
            If pages = -1 Then
                lv.SubItems.Add("?").ForeColor = Color.Red
                lv.SubItems.Add("All")
                lv.SubItems.Add("Password Required").ForeColor = Color.Red
                lv.ImageIndex = 0
            Else
                lv.SubItems.Add(pages.ToString)
                lv.SubItems.Add("All")
                lv.SubItems.Add("Ready to Convert")
                lv.ImageIndex = 1
            End If
        Next
    End Sub

    Private Sub tlv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlv.DoubleClick
        If tlv.SelectedItems.Count = 0 Then Exit Sub
        Dim lv As ListViewItem = tlv.SelectedItems(0)

        ' Locked rows open the password dialog, and every other row edits its page range.
        If lv.ImageIndex = 0 Then
            InputPwd.ShowDialog(Me)
        Else
            ' The current range is offered as the default, and a cancelled box returns an empty
            ' string, which the next line treats as no change.
            Dim range As String = InputBox("Pages to convert (All, 3 or 2-5):", _
                "Page Range", lv.SubItems(3).Text)
            If range = "" Then Exit Sub
            ' The page count can be parsed here because only locked rows show "?", and they never
            ' reach this branch.
            If CheckPagesRange(range, CInt(lv.SubItems(2).Text)) Then
                lv.SubItems(3).Text = range.Trim
            Else
                MsgBox("The page range is invalid.", MsgBoxStyle.Exclamation)
            End If
        End If
    End Sub

    Private Sub bConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bConvert.Click
        ConvertFiles()
    End Sub

    Friend Sub ConvertFiles()
        For Each lv As ListViewItem In tlv.Items
            If lv.ImageIndex <> 1 Then Continue For

            ' Splitting on "-" turns "2-5" into {"2","5"} and "3" into {"3"}, so first = last = 3.
            ' "All" becomes "all" and keeps pages 1 to the count. The range is not checked again
            ' here and relies on the double-click validation.
            Dim range As String() = lv.SubItems(3).Text.ToLower.Split("-"c)
            Dim first As Integer = 1
            Dim last As Integer = CInt(lv.SubItems(2).Text)
            If range(0) <> "all" Then
                first = CInt(range(0))
                last = CInt(range(range.Length - 1))
            End If

            ' The trial converts no more than 6 pages of a file.
            If licenseType = "" Then last = Math.Min(last, first + 5)

            Try
                ' The .docx is written beside the PDF under the same name. A row with no Tag
                ' passes an empty string.
                p2w.ConvertToWord(lv.ToolTipText, IO.Path.ChangeExtension(lv.ToolTipText, ".docx"), If(lv.Tag, ""), first, last)
                lv.SubItems(4).Text = "Converted"
            Catch ex As Exception
                ' The error text replaces the status, and the loop goes on to the next file. Rows
                ' keep ImageIndex 1, so every click converts them again.
                lv.SubItems(4).Text = ex.Message
            End Try
        Next
    End Sub

    Private Sub bRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bRegister.Click
        Dim key As String = InputBox("Please input your license key:", "Register")
        If key <> "" Then Register(key)
    End Sub

    Friend Sub Register(ByVal key As String)
        ' The key is stored only when it verifies.
        If VerifyKey(key, licenseType) Then
            My.Settings.key = key
            DisplayLicense(Me)
        Else
            MsgBox("The license key is invalid, the trial version stays.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub bUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bUpdate.Click
        CheckLatestVer()
    End Sub

    Private Sub bAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAbout.Click
        About.ShowDialog(Me)
    End Sub

End Class
