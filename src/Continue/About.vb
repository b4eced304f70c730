' Closes the About window when its panel is clicked; the panel's paint handler draws nothing
' extra.
Namespace [Continue]
Public Class About

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub Panel1_Click(sender As Object, e As EventArgs) Handles Panel1.Click
        Me.Close()
    End Sub
End Class
End Namespace
