Imports System.Reflection

''' <summary>
''' Drives the program's forms on the test's own thread, as a user would, and keeps
''' My.Settings as each test found it.
''' </summary>
Public MustInherit Class Ui
    Implements IDisposable

    Private ReadOnly savedUser As String = My.Settings.username
    Private ReadOnly savedPassword As String = My.Settings.password

    Protected Sub New()
        My.Forms.mainfrm = Nothing
        My.Forms.AddAccount = Nothing
        My.Forms.Settings = Nothing
        My.Forms.About = Nothing
        My.Settings.username = ""
        My.Settings.password = ""
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each open In Application.OpenForms.Cast(Of Form)().ToList()
            open.Dispose()
        Next
        My.Settings.username = savedUser
        My.Settings.password = savedPassword
        My.Settings.Save()
    End Sub

    ''' <summary>Saves an account, as a good login and the next start find it.</summary>
    Protected Shared Sub SaveAccount(user As String)
        My.Settings.username = user
        My.Settings.password = "continue"
        My.Settings.Save()
        My.Settings.Reload()
    End Sub

    ''' <summary>Pumps messages until done holds, for 10 s at most.</summary>
    Protected Shared Function WaitFor(done As Func(Of Boolean)) As Boolean
        Dim clock = Stopwatch.StartNew()
        While Not done() AndAlso clock.Elapsed.TotalSeconds < 10
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Return done()
    End Function

    ''' <summary>
    ''' Runs act on the modal window that the caller opens next, once it is up; one still open
    ''' 10 s later is closed, so that no test waits on a window that nobody answers.
    ''' </summary>
    Protected Shared Function WhenModal(act As Action(Of Form)) As IDisposable
        Dim clock = Stopwatch.StartNew()
        Dim acted = False
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim top = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal)
                                   If top Is Nothing Then Return
                                   If Not acted Then
                                       acted = True
                                       act(top)
                                   ElseIf clock.Elapsed.TotalSeconds > 10 Then
                                       top.Close()
                                   End If
                               End Sub
        timer.Start()
        Return timer
    End Function

    ''' <summary>Presses a message box's button.</summary>
    Protected Shared Sub Press(box As Form, answer As String)
        box.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = answer).PerformClick()
    End Sub

    ''' <summary>Clicks a control that has no PerformClick, such as a label or a panel.</summary>
    Protected Shared Sub Click(target As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {EventArgs.Empty})
    End Sub

    ''' <summary>Tells whether a form was closed by Application.Exit, that is whether it ended the program.</summary>
    Protected Shared Function EndsProgram(form As Form, act As Action) As Boolean
        Dim reason As CloseReason = CloseReason.None
        AddHandler form.FormClosing, Sub(sender, e) reason = e.CloseReason
        act()
        Return reason = CloseReason.ApplicationExitCall
    End Function
End Class
