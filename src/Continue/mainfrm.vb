Namespace [Continue]
Public Class mainfrm
    Private Sub mainfrm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' ShowDialog blocks this Load handler, so the login runs modally and the main window's
        ' Show returns only after the login closes.
        AddAccount.ShowDialog()
    End Sub

    Private Sub bttnSettings_Click(sender As Object, e As EventArgs) Handles bttnSettings.Click
        Settings.Show()
    End Sub

    Private Sub bttnAbout_Click(sender As Object, e As EventArgs) Handles bttnAbout.Click
        About.Show()
    End Sub
End Class
End Namespace
