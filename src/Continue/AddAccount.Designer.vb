Namespace [Continue]
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddAccount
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddAccount))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.txtBxUsrNm = New System.Windows.Forms.TextBox()
        Me.txtBxPass = New System.Windows.Forms.TextBox()
        Me.bttnLogin = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.bttnClose = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblClick = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.panError = New System.Windows.Forms.Panel()
        Me.lblError = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.chkBxContinu = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.panEULA = New System.Windows.Forms.Panel()
        Me.bttnAccept = New System.Windows.Forms.Button()
        Me.bttnDecline = New System.Windows.Forms.Button()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panError.SuspendLayout()
        Me.panEULA.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(489, 512)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(600, 26)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(128, 128)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'txtBxUsrNm
        '
        Me.txtBxUsrNm.Location = New System.Drawing.Point(554, 215)
        Me.txtBxUsrNm.Name = "txtBxUsrNm"
        Me.txtBxUsrNm.Size = New System.Drawing.Size(218, 21)
        Me.txtBxUsrNm.TabIndex = 2
        '
        'txtBxPass
        '
        Me.txtBxPass.Location = New System.Drawing.Point(554, 275)
        Me.txtBxPass.Name = "txtBxPass"
        Me.txtBxPass.Size = New System.Drawing.Size(218, 21)
        Me.txtBxPass.TabIndex = 3
        Me.txtBxPass.UseSystemPasswordChar = True
        '
        'bttnLogin
        '
        Me.bttnLogin.BackColor = System.Drawing.Color.FromArgb(CType(CType(86, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.bttnLogin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bttnLogin.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bttnLogin.ForeColor = System.Drawing.Color.White
        Me.bttnLogin.Location = New System.Drawing.Point(693, 342)
        Me.bttnLogin.Name = "bttnLogin"
        Me.bttnLogin.Size = New System.Drawing.Size(79, 33)
        Me.bttnLogin.TabIndex = 4
        Me.bttnLogin.Text = "Login"
        Me.bttnLogin.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(551, 199)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 14)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Username"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(551, 259)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 14)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Password"
        '
        'bttnClose
        '
        Me.bttnClose.BackColor = System.Drawing.Color.White
        Me.bttnClose.FlatAppearance.BorderSize = 0
        Me.bttnClose.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Tomato
        Me.bttnClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.MistyRose
        Me.bttnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bttnClose.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bttnClose.ForeColor = System.Drawing.Color.DimGray
        Me.bttnClose.Location = New System.Drawing.Point(775, 0)
        Me.bttnClose.Name = "bttnClose"
        Me.bttnClose.Size = New System.Drawing.Size(38, 30)
        Me.bttnClose.TabIndex = 7
        Me.bttnClose.Text = "X"
        Me.bttnClose.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(569, 391)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(115, 15)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Don't have a login ?"
        '
        'lblClick
        '
        Me.lblClick.AutoSize = True
        Me.lblClick.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClick.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblClick.Location = New System.Drawing.Point(690, 391)
        Me.lblClick.Name = "lblClick"
        Me.lblClick.Size = New System.Drawing.Size(61, 15)
        Me.lblClick.TabIndex = 9
        Me.lblClick.Text = "Click here"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(617, 489)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(108, 15)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "© 2016 Dorsatix."
        '
        'panError
        '
        Me.panError.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.panError.Controls.Add(Me.lblError)
        Me.panError.Location = New System.Drawing.Point(551, 160)
        Me.panError.Name = "panError"
        Me.panError.Size = New System.Drawing.Size(221, 36)
        Me.panError.TabIndex = 11
        Me.panError.Visible = False
        '
        'lblError
        '
        Me.lblError.BackColor = System.Drawing.Color.OliveDrab
        Me.lblError.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblError.ForeColor = System.Drawing.Color.White
        Me.lblError.Location = New System.Drawing.Point(0, 0)
        Me.lblError.Name = "lblError"
        Me.lblError.Size = New System.Drawing.Size(221, 36)
        Me.lblError.TabIndex = 0
        Me.lblError.Text = "Successfully logged in"
        Me.lblError.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer1
        '
        Me.Timer1.Interval = 700
        '
        'chkBxContinu
        '
        Me.chkBxContinu.AutoSize = True
        Me.chkBxContinu.Location = New System.Drawing.Point(554, 302)
        Me.chkBxContinu.Name = "chkBxContinu"
        Me.chkBxContinu.Size = New System.Drawing.Size(200, 17)
        Me.chkBxContinu.TabIndex = 12
        Me.chkBxContinu.Text = "Enable this device for continu feature"
        Me.chkBxContinu.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Gray
        Me.Label7.Location = New System.Drawing.Point(12, 465)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(246, 39)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "This is a alpha version of Project blue fish" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "any unauthoriz" & _
    "ed distribution is strictly prohibited." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Copyright (C) 2016 Arvinso" & _
    "ft. All Rights Reserved."
        Me.Label7.Visible = False
        '
        'panEULA
        '
        Me.panEULA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panEULA.Controls.Add(Me.bttnAccept)
        Me.panEULA.Controls.Add(Me.bttnDecline)
        Me.panEULA.Controls.Add(Me.RichTextBox1)
        Me.panEULA.Controls.Add(Me.Label8)
        Me.panEULA.Location = New System.Drawing.Point(24, 12)
        Me.panEULA.Name = "panEULA"
        Me.panEULA.Size = New System.Drawing.Size(770, 487)
        Me.panEULA.TabIndex = 14
        '
        'bttnAccept
        '
        Me.bttnAccept.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.bttnAccept.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.bttnAccept.FlatAppearance.BorderSize = 0
        Me.bttnAccept.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.bttnAccept.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bttnAccept.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bttnAccept.ForeColor = System.Drawing.Color.White
        Me.bttnAccept.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bttnAccept.Location = New System.Drawing.Point(616, 446)
        Me.bttnAccept.Name = "bttnAccept"
        Me.bttnAccept.Size = New System.Drawing.Size(120, 20)
        Me.bttnAccept.TabIndex = 15
        Me.bttnAccept.Text = "Hey I Accept"
        Me.bttnAccept.UseVisualStyleBackColor = False
        '
        'bttnDecline
        '
        Me.bttnDecline.BackColor = System.Drawing.Color.LightCoral
        Me.bttnDecline.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.bttnDecline.FlatAppearance.BorderSize = 0
        Me.bttnDecline.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.bttnDecline.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bttnDecline.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bttnDecline.ForeColor = System.Drawing.Color.White
        Me.bttnDecline.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bttnDecline.Location = New System.Drawing.Point(448, 446)
        Me.bttnDecline.Name = "bttnDecline"
        Me.bttnDecline.Size = New System.Drawing.Size(161, 20)
        Me.bttnDecline.TabIndex = 14
        Me.bttnDecline.Text = "I Don't Accept"
        Me.bttnDecline.UseVisualStyleBackColor = False
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.Color.White
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(18, 46)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(736, 385)
        Me.RichTextBox1.TabIndex = 1
        Me.RichTextBox1.Text = resources.GetString("RichTextBox1.Text")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(15, 14)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(158, 15)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "End User License Agreement"
        '
        'AddAccount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(812, 511)
        Me.ControlBox = False
        Me.Controls.Add(Me.panEULA)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.chkBxContinu)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblClick)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.bttnClose)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.bttnLogin)
        Me.Controls.Add(Me.txtBxPass)
        Me.Controls.Add(Me.txtBxUsrNm)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.panError)
        Me.Font = New System.Drawing.Font("Calibri", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "AddAccount"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panError.ResumeLayout(False)
        Me.panEULA.ResumeLayout(False)
        Me.panEULA.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents txtBxUsrNm As System.Windows.Forms.TextBox
    Friend WithEvents txtBxPass As System.Windows.Forms.TextBox
    Friend WithEvents bttnLogin As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents bttnClose As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblClick As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents panError As System.Windows.Forms.Panel
    Friend WithEvents lblError As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents chkBxContinu As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents panEULA As System.Windows.Forms.Panel
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents bttnAccept As System.Windows.Forms.Button
    Friend WithEvents bttnDecline As System.Windows.Forms.Button
End Class
End Namespace
