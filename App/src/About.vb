''' <summary>
''' Shows license details on load through the DisplayLicense call that Main also uses.
''' </summary>
Public Class About

    Private Sub About_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        DisplayLicense(Me)
    End Sub

End Class
