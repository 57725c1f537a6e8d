' Asks for a password for the item selected in Main.tlv and checks it with GetPages. On success it
' stores the page count, password and a ready status on that item; on failure it clears the box
' for another try.
Imports System.Windows.Forms

Public Class InputPwd

    Private Sub Me_FormClosed(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Errors are skipped only when startPath does not end in "Debug", so a Debug run stops on
        ' them.
        If Not startPath Like "*Debug" Then _
        On Error Resume Next
        Me.Dispose()
    End Sub

    Private Sub bOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles bOK.Click

        If Not startPath Like "*Debug" Then _
        On Error Resume Next

        ' This needs a selected item, since index 0 fails when none is selected.
        Dim lv As ListViewItem = _
            Main.tlv.SelectedItems(0)

        Dim result As Integer = _
        GetPages(lv.ToolTipText, Me.tb.Text)

        ' Where errors are skipped, a failure other than the password is shown as it is.
        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Exclamation) : Exit Sub

        ' A result of -1 means the password was rejected; any other value is the page count.
        If Not result = -1 Then
            lv.SubItems(2).Text = result.ToString
            lv.ImageIndex = 1

            ' Tag keeps the accepted password for that item.
            lv.Tag = tb.Text
            lv.SubItems(4).Text = "Ready to Convert"
            lv.SubItems(2).ForeColor = _
            lv.SubItems(3).ForeColor
            lv.SubItems(4).ForeColor = _
            lv.SubItems(3).ForeColor

            Me.Close()
        Else
            MsgBox("The password entered is incorrect." & ControlChars.NewLine & _
                "Please make sure that Caps Lock is not on by mistake, and try again.", _
                MsgBoxStyle.Information)
            Me.tb.Text = ""
        End If
    End Sub

End Class
