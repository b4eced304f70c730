Namespace [Continue]
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mainfrm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.bttnSettings = New System.Windows.Forms.Button()
        Me.bttnAbout = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'bttnSettings
        '
        Me.bttnSettings.Location = New System.Drawing.Point(12, 12)
        Me.bttnSettings.Name = "bttnSettings"
        Me.bttnSettings.Size = New System.Drawing.Size(79, 33)
        Me.bttnSettings.TabIndex = 0
        Me.bttnSettings.Text = "Settings"
        Me.bttnSettings.UseVisualStyleBackColor = True
        '
        'bttnAbout
        '
        Me.bttnAbout.Location = New System.Drawing.Point(97, 12)
        Me.bttnAbout.Name = "bttnAbout"
        Me.bttnAbout.Size = New System.Drawing.Size(79, 33)
        Me.bttnAbout.TabIndex = 1
        Me.bttnAbout.Text = "About"
        Me.bttnAbout.UseVisualStyleBackColor = True
        '
        'mainfrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(812, 511)
        Me.Controls.Add(Me.bttnAbout)
        Me.Controls.Add(Me.bttnSettings)
        Me.Name = "mainfrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Continue"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents bttnSettings As System.Windows.Forms.Button
    Friend WithEvents bttnAbout As System.Windows.Forms.Button
End Class
End Namespace
