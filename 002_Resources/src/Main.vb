Public Class Main

    Private Sub Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        VerifyKey(My.Settings.key, licenseType)
        DisplayLicense(Me)
    End Sub

End Class
