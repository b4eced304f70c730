Imports System.IO
Imports System.Net
Imports System.Net.Sockets

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The start and the login screen, AddAccount, with the sign-in stand-in on loopback.</summary>
Public Class LoginTests
    Inherits Ui

    ''' <summary>
    ''' Carries the process id so runs side by side get distinct account names and distinct folders
    ''' under Application.StartupPath.
    ''' </summary>
    Private Shared ReadOnly user As String = "tester" & Process.GetCurrentProcess().Id

    ''' <summary>Starts the stand-in on a free loopback port, knowing one account, and points apiurl at it.</summary>
    Private Shared Function SignInService() As HttpListener
        ' Port 0 lets the system pick a free loopback port; the probe is stopped at once so that
        ' SignIn.Start can bind that port.
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Dim accounts = Path.GetTempFileName()
        ' The only account line is user:continue; SignIn compares the whole user:password line, so
        ' only the password continue is accepted.
        File.WriteAllText(accounts, user & ":continue" & vbLf)
        ' Redirects the login's posts to this listener; its prefix is the root, so it also answers
        ' the /jqueryapi/api.php path.
        My.Settings("apiurl") = "http://127.0.0.1:" & port & "/jqueryapi/api.php"
        Return SignIn.Start("127.0.0.1", port, accounts)
    End Function

    <Fact>
    Sub StartShowsTheLoginOverTheMainWindow()
        Dim loginShown = False
        Using WhenModal(Sub(login)
                            loginShown = login Is My.Forms.AddAccount AndAlso login.Visible
                            login.Close()
                        End Sub)
            ' Show raises Load, whose ShowDialog keeps this call waiting until the WhenModal timer
            ' has handled and closed the login.
            My.Forms.mainfrm.Show()
        End Using
        Assert.True(loginShown)
        Assert.True(My.Forms.mainfrm.Visible)
    End Sub

    <Fact>
    Sub SavedAccountIsKeptAndSkipsTheLogin()
        SaveAccount("demo")
        Dim clock = Stopwatch.StartNew()
        ' The handler does nothing, so a login that stays open closes only at WhenModal's 10 s
        ' limit, which the 5 s check catches.
        Using WhenModal(Sub(login) Return)
            My.Forms.mainfrm.Show()
        End Using
        Assert.True(clock.Elapsed.TotalSeconds < 5, "the login stayed open until it was closed for the test")
        Assert.False(My.Forms.AddAccount.Visible)
        Assert.True(My.Forms.mainfrm.Visible)
    End Sub

    <Fact>
    Sub GoodLoginIsKeptAndClosesTheLogin()
        ' The shipped default must stay https even though this test points apiurl at plain http on
        ' loopback.
        Assert.StartsWith("https://", CStr(My.Settings.Properties("apiurl").DefaultValue))
        Dim folder = Path.Combine(Application.StartupPath, user)
        Using service = SignInService()
            Using WhenModal(Sub(login)
                                My.Forms.AddAccount.txtBxUsrNm.Text = user
                                My.Forms.AddAccount.txtBxPass.Text = "continue"
                                My.Forms.AddAccount.bttnLogin.PerformClick()
                            End Sub)
                My.Forms.mainfrm.Show()
            End Using
        End Using
        Dim made = Directory.Exists(folder)
        ' The folder is removed before the asserts so a failing assert leaves nothing behind; made
        ' records whether it existed.
        If made Then Directory.Delete(folder)
        Assert.Equal("Successfully logged in", My.Forms.AddAccount.lblError.Text)
        Assert.Equal(Color.OliveDrab, My.Forms.AddAccount.lblError.BackColor)
        Assert.Equal(user, My.Settings.username)
        ' The password must be kept as base64 of its UTF-8 bytes, protected for the current user
        ' with no extra entropy.
        Dim kept = System.Security.Cryptography.ProtectedData.Unprotect(Convert.FromBase64String(My.Settings.password), Nothing, System.Security.Cryptography.DataProtectionScope.CurrentUser)
        Assert.Equal("continue", Text.Encoding.UTF8.GetString(kept))
        Assert.True(made)
        Assert.False(My.Forms.AddAccount.Visible)
        Assert.True(My.Forms.mainfrm.Visible)
    End Sub

    <Fact>
    Sub WrongPasswordIsRefusedAndNothingKept()
        Dim login = My.Forms.AddAccount
        Using service = SignInService()
            login.Show()
            login.txtBxUsrNm.Text = user
            login.txtBxPass.Text = "wrong"
            login.bttnLogin.PerformClick()
            ' Pumps messages for up to 10 s until the error label turns IndianRed, the sign that
            ' the refusal has been shown.
            WaitFor(Function() login.lblError.BackColor = Color.IndianRed)
        End Using
        ' A refused login also leaves a user folder; Directory.Delete throws if it is missing, so
        ' this doubles as a check.
        Directory.Delete(Path.Combine(Application.StartupPath, user))
        Assert.Equal("Username or Password is incorrect. please check the details entered", login.lblError.Text)
        Assert.True(login.panError.Visible)
        ' The Ui constructor cleared both settings, so empty strings here mean nothing was saved.
        Assert.Equal("", My.Settings.username)
        Assert.Equal("", My.Settings.password)
        Assert.True(login.Visible)
    End Sub

    <Fact>
    Sub AcceptingTheAgreementRevealsTheLogin()
        Dim login = My.Forms.AddAccount
        login.Show()
        Assert.True(login.panEULA.Visible)
        Assert.True(login.panEULA.ClientRectangle.Contains(login.bttnAccept.Bounds))
        Assert.True(login.panEULA.ClientRectangle.Contains(login.bttnDecline.Bounds))
        login.bttnAccept.PerformClick()
        Assert.False(login.panEULA.Visible)
    End Sub

    <Fact>
    Sub ClosingTheLoginEndsTheProgram()
        Dim login = My.Forms.AddAccount
        login.Show()
        Assert.True(EndsProgram(login, AddressOf login.bttnClose.PerformClick))
    End Sub

    <Fact>
    Sub ClickHereHandsTheRegistrationPageToTheBrowser()
        Dim bin = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "browser" & Process.GetCurrentProcess().Id)).FullName
        Dim opened = Path.Combine(bin, "opened")
        ' A fake xdg-open put first on PATH writes its argument to the file opened instead of
        ' starting a browser.
        File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > """ & opened & """" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(bin, "xdg-open")).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", bin & ":" & Environment.GetEnvironmentVariable("PATH"))
        Dim login = My.Forms.AddAccount
        login.Show()
        Click(login.lblClick)
        ' The script runs apart from the test, so the file may exist before echo has written to
        ' it.
        WaitFor(Function() File.Exists(opened) AndAlso File.ReadAllText(opened) <> "")
        Dim page = File.ReadAllText(opened).Trim()
        Directory.Delete(bin, True)
        Assert.Equal("http://www.dorsatix.example/login/register.php", page)
    End Sub

    <Fact>
    Sub TickingContinuWarnsAboutTheConnection()
        Dim login = My.Forms.AddAccount
        login.Show()
        Dim warnings = 0
        Using WhenModal(Sub(box)
                            warnings += 1
                            Press(box, "OK")
                        End Sub)
            login.chkBxContinu.Checked = True
            ' Ticking must warn once and unticking not at all, hence exactly one box answered.
            login.chkBxContinu.Checked = False
        End Using
        Assert.Equal(1, warnings)
    End Sub
End Class
