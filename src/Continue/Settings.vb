' Shows the user saved in application settings and offers logout, which clears the saved
' credentials, writes them to disk and exits the whole application.
Namespace [Continue]
Public Class Settings
    Private Sub bttnClose_Click(sender As Object, e As EventArgs) Handles bttnClose.Click
        Me.Close()
    End Sub

    Private Sub bttnLogin_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Settings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblLogInfo.Text = "You're logged in " + My.Settings.username
    End Sub

    Private Sub bttnLogout_Click(sender As Object, e As EventArgs) Handles bttnLogout.Click
        Dim response As MsgBoxResult = MsgBox("Do you want to Logout. Please Confirm ?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "Confirm")
        If response = MsgBoxResult.Yes Then
            My.Settings.username = ""
            My.Settings.password = ""
            ' Without Save the cleared values would stay only in memory, and the old login would
            ' return on the next start.
            My.Settings.Save()
            ' Ends the whole application, not just this form.
            Application.Exit()
        End If
    End Sub

End Class
End Namespace
