Imports System.Net
Namespace [Continue]
''' <summary>
''' Login form that posts the entered credentials to the configured API, stores them in settings on
''' a "success" reply, and then closes itself through Timer1.
''' </summary>
Public Class AddAccount
    Public username As String
    Public password As String
    Private Sub bttnClose_Click(sender As Object, e As EventArgs) Handles bttnClose.Click
        Application.Exit()
    End Sub
    ''' <summary>
    ''' Runs when the asynchronous upload finishes; being Shared, it reaches the controls and fields
    ''' through the form's default instance. Only an exact reply of "success" counts, any other text
    ''' shows the red error message, and a failed request raises from e.Result into the message box.
    ''' </summary>
    Public Shared Sub UploadStringCallback(ByVal sender As Object, ByVal e As UploadStringCompletedEventArgs)
        Dim reply As String
        Try
            reply = e.Result
            If reply = "success" Then
                AddAccount.panError.Visible = True
                My.Settings.username = AddAccount.username
                ' The password is saved as Base64 of DPAPI-protected UTF-8 bytes with CurrentUser
                ' scope, so reading it back requires unprotecting under the same Windows user.
                My.Settings.password = Convert.ToBase64String(System.Security.Cryptography.ProtectedData.Protect(System.Text.Encoding.UTF8.GetBytes(AddAccount.password), Nothing, System.Security.Cryptography.DataProtectionScope.CurrentUser))
                AddAccount.lblError.Text = "Successfully logged in"
                AddAccount.panError.BackColor = Color.OliveDrab
                AddAccount.lblError.BackColor = Color.OliveDrab
                ' The timer closes the form on its first tick, so the success message stays
                ' visible until then.
                AddAccount.Timer1.Enabled = True
            Else
                AddAccount.lblError.BackColor = Color.IndianRed
                AddAccount.lblError.Text = "Username or Password is incorrect. please check the details entered"
                AddAccount.panError.Visible = True
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    Private Sub bttnLogin_Click(sender As Object, e As EventArgs) Handles bttnLogin.Click
        ' Kept in fields because the Shared callback reads them back once the reply arrives.
        username = txtBxUsrNm.Text
        password = txtBxPass.Text
        Dim wc As New System.Net.WebClient()

        wc.Headers("content-type") = "application/x-www-form-urlencoded"
        AddHandler wc.UploadStringCompleted, AddressOf UploadStringCallback
        ' Sends without blocking the UI; the reply is handled only in UploadStringCallback.
        wc.UploadStringAsync(New Uri(My.Settings.apiurl),
                                         "logusrnm=" + Uri.EscapeDataString(txtBxUsrNm.Text) + "&logpass=" + Uri.EscapeDataString(txtBxPass.Text) + "&devnm=" + My.Computer.Name + "&opt=" + "1")

        ' The per-user folder under the startup path is created right after sending, before the
        ' reply is known.
        If System.IO.Directory.Exists(Application.StartupPath + "/" + txtBxUsrNm.Text) Then

        Else

            System.IO.Directory.CreateDirectory(Application.StartupPath + "/" + txtBxUsrNm.Text)

        End If
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Me.Close()
    End Sub

    Private Sub chkBxContinu_CheckedChanged(sender As Object, e As EventArgs) Handles chkBxContinu.CheckedChanged
        If chkBxContinu.Checked = True Then
            MsgBox("This feature requires a working internet connection to work so please make sure you are connected at all times when this feature is enabled")
        End If
    End Sub

    Private Sub AddAccount_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Credentials saved by an earlier successful login skip this form entirely.
        If My.Settings.username <> "" And My.Settings.password <> "" Then
            Me.Close()
        End If
    End Sub

    Private Sub bttnAccept_Click(sender As Object, e As EventArgs) Handles bttnAccept.Click
        ' Accepting only hides the agreement panel, while declining exits the application.
        panEULA.Visible = False
    End Sub

    Private Sub bttnDecline_Click(sender As Object, e As EventArgs) Handles bttnDecline.Click
        Application.Exit()
    End Sub

    Private Sub lblClick_Click(sender As Object, e As EventArgs) Handles lblClick.Click
        System.Diagnostics.Process.Start("xdg-open", "http://www.dorsatix.example/login/register.php")
    End Sub
End Class
End Namespace
