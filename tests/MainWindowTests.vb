''' <summary>The main window's Settings and About, with an account saved.</summary>
Public Class MainWindowTests
    Inherits Ui

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts with account demo saved and
    ''' the main window shown, the login having closed by itself.
    ''' </summary>
    Public Sub New()
        SaveAccount("demo")
        My.Forms.mainfrm.Show()
    End Sub

    ''' <summary>Opens Settings from the main window on its Account Settings tab.</summary>
    Private Shared Function AccountSettings() As Global.Continue.Settings
        My.Forms.mainfrm.bttnSettings.PerformClick()
        ' TabPage2 is the tab captioned Account Settings, as the first test checks.
        My.Forms.Settings.TabControl1.SelectedTab = My.Forms.Settings.TabPage2
        Return My.Forms.Settings
    End Function

    <Fact>
    Sub SettingsShowsTheUserAndCloses()
        Dim settings = AccountSettings()
        Assert.True(settings.Visible)
        Assert.Equal("Account Settings", settings.TabPage2.Text)
        Assert.Equal("You're logged in demo", settings.lblLogInfo.Text)
        settings.bttnClose.PerformClick()
        Assert.False(settings.Visible)
    End Sub

    <Fact>
    Sub LogoutYesClearsTheAccountAndEndsTheProgram()
        Dim settings = AccountSettings()
        Dim ended As Boolean
        Using WhenModal(Sub(box) Press(box, "Yes"))
            ' The Yes answer goes to the confirmation box; EndsProgram then tells whether the main
            ' window was closed by Application.Exit.
            ended = EndsProgram(My.Forms.mainfrm, AddressOf settings.bttnLogout.PerformClick)
        End Using
        ' Reload re-reads the stored values, so the asserts check what logout persisted rather
        ' than what stays in memory.
        My.Settings.Reload()
        Assert.Equal("", My.Settings.username)
        Assert.Equal("", My.Settings.password)
        Assert.True(ended)
    End Sub

    <Fact>
    Sub LogoutNoLeavesEverything()
        Dim settings = AccountSettings()
        Dim asked = False
        Using WhenModal(Sub(box)
                            asked = True
                            Press(box, "No")
                        End Sub)
            settings.bttnLogout.PerformClick()
        End Using
        My.Settings.Reload()
        Assert.True(asked)
        Assert.Equal("demo", My.Settings.username)
        Assert.True(settings.Visible)
    End Sub

    <Fact>
    Sub AboutClosesOnAClick()
        My.Forms.mainfrm.bttnAbout.PerformClick()
        Dim about = My.Forms.About
        Assert.True(about.Visible)
        ' About closes on a click on its panel, raised through Control.OnClick by reflection since
        ' a panel has no PerformClick.
        Click(about.Panel1)
        Assert.False(about.Visible)
    End Sub
End Class
