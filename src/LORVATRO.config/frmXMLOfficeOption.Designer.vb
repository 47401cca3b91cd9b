<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXMLOfficeOption
    Inherits LORVATRO.UI.frmUI

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnSave = New LORVATRO.UI.EPObutton()
        Me.btnCancel = New LORVATRO.UI.EPObutton()
        Me.savetxtfireHost = New LORVATRO.UI.EPOtextbox()
        Me.savetxtproxyPass = New LORVATRO.UI.EPOtextbox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.saveChboxUseFireWall = New LORVATRO.UI.EPOcheckbox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.savetxtproxyUser = New LORVATRO.UI.EPOtextbox()
        Me.pictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnSave.Caption = "Save"
        Me.btnSave.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnSave.ColorBack = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = Nothing
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnSave.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnSave.Info = Nothing
        Me.btnSave.Location = New System.Drawing.Point(431, 149)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Ratio = 25
        Me.btnSave.RectangleTextBox = False
        Me.btnSave.Size = New System.Drawing.Size(65, 23)
        Me.btnSave.TabIndex = 22
        Me.btnSave.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnSave.UseBackColorSame = False
        Me.btnSave.UseRectangle = True
        Me.btnSave.useResolution = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnCancel.Caption = "Cancel"
        Me.btnCancel.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnCancel.ColorBack = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Image = Nothing
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnCancel.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnCancel.Info = Nothing
        Me.btnCancel.Location = New System.Drawing.Point(363, 149)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Ratio = 25
        Me.btnCancel.RectangleTextBox = False
        Me.btnCancel.Size = New System.Drawing.Size(65, 23)
        Me.btnCancel.TabIndex = 23
        Me.btnCancel.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnCancel.UseBackColorSame = False
        Me.btnCancel.UseRectangle = True
        Me.btnCancel.useResolution = False
        '
        'savetxtfireHost
        '
        Me.savetxtfireHost.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.savetxtfireHost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.savetxtfireHost.CanBeBlank = True
        Me.savetxtfireHost.Caption = ""
        Me.savetxtfireHost.Color = System.Drawing.Color.White
        Me.savetxtfireHost.IsEmail = False
        Me.savetxtfireHost.Location = New System.Drawing.Point(87, 75)
        Me.savetxtfireHost.Multiline = False
        Me.savetxtfireHost.Name = "savetxtfireHost"
        Me.savetxtfireHost.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.savetxtfireHost.Ratio = 20
        Me.savetxtfireHost.RectangleTextBox = False
        Me.savetxtfireHost.Size = New System.Drawing.Size(402, 40)
        Me.savetxtfireHost.TabIndex = 28
        Me.savetxtfireHost.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.savetxtfireHost.useResolution = False
        Me.savetxtfireHost.Value = ""
        '
        'savetxtproxyPass
        '
        Me.savetxtproxyPass.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.savetxtproxyPass.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.savetxtproxyPass.CanBeBlank = True
        Me.savetxtproxyPass.Caption = ""
        Me.savetxtproxyPass.Color = System.Drawing.Color.White
        Me.savetxtproxyPass.IsEmail = False
        Me.savetxtproxyPass.Location = New System.Drawing.Point(87, 146)
        Me.savetxtproxyPass.Multiline = False
        Me.savetxtproxyPass.Name = "savetxtproxyPass"
        Me.savetxtproxyPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.savetxtproxyPass.Ratio = 40
        Me.savetxtproxyPass.RectangleTextBox = False
        Me.savetxtproxyPass.Size = New System.Drawing.Size(164, 20)
        Me.savetxtproxyPass.TabIndex = 33
        Me.savetxtproxyPass.Tag = "Decrypt"
        Me.savetxtproxyPass.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.savetxtproxyPass.useResolution = False
        Me.savetxtproxyPass.Value = ""
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label9.Location = New System.Drawing.Point(16, 146)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(63, 20)
        Me.Label9.TabIndex = 32
        Me.Label9.Text = "Password:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'saveChboxUseFireWall
        '
        Me.saveChboxUseFireWall.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.saveChboxUseFireWall.Caption = "Use proxy server"
        Me.saveChboxUseFireWall.Checked = False
        Me.saveChboxUseFireWall.Location = New System.Drawing.Point(12, 36)
        Me.saveChboxUseFireWall.Name = "saveChboxUseFireWall"
        Me.saveChboxUseFireWall.Size = New System.Drawing.Size(230, 24)
        Me.saveChboxUseFireWall.TabIndex = 27
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Location = New System.Drawing.Point(19, 76)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 20)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "Host:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.Location = New System.Drawing.Point(13, 120)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 20)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "Username:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'savetxtproxyUser
        '
        Me.savetxtproxyUser.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.savetxtproxyUser.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.savetxtproxyUser.CanBeBlank = True
        Me.savetxtproxyUser.Caption = ""
        Me.savetxtproxyUser.Color = System.Drawing.Color.White
        Me.savetxtproxyUser.IsEmail = False
        Me.savetxtproxyUser.Location = New System.Drawing.Point(87, 120)
        Me.savetxtproxyUser.Multiline = False
        Me.savetxtproxyUser.Name = "savetxtproxyUser"
        Me.savetxtproxyUser.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.savetxtproxyUser.Ratio = 40
        Me.savetxtproxyUser.RectangleTextBox = False
        Me.savetxtproxyUser.Size = New System.Drawing.Size(164, 20)
        Me.savetxtproxyUser.TabIndex = 31
        Me.savetxtproxyUser.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.savetxtproxyUser.useResolution = False
        Me.savetxtproxyUser.Value = ""
        '
        'pictureBox1
        '
        Me.pictureBox1.Image = My.Resources.Resources.logoLORVATROConsulting1
        Me.pictureBox1.Location = New System.Drawing.Point(411, 26)
        Me.pictureBox1.Name = "pictureBox1"
        Me.pictureBox1.Size = New System.Drawing.Size(88, 43)
        Me.pictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictureBox1.TabIndex = 103
        Me.pictureBox1.TabStop = False
        '
        'frmXMLOfficeOption
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Caption = "Options"
        Me.ClientSize = New System.Drawing.Size(502, 177)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.savetxtfireHost)
        Me.Controls.Add(Me.savetxtproxyUser)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.savetxtproxyPass)
        Me.Controls.Add(Me.pictureBox1)
        Me.Controls.Add(Me.saveChboxUseFireWall)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Name = "frmXMLOfficeOption"
        Me.Ratio = 4
        Me.Text = "Options"
        Me.Controls.SetChildIndex(Me.btnSave, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.saveChboxUseFireWall, 0)
        Me.Controls.SetChildIndex(Me.pictureBox1, 0)
        Me.Controls.SetChildIndex(Me.savetxtproxyPass, 0)
        Me.Controls.SetChildIndex(Me.Label7, 0)
        Me.Controls.SetChildIndex(Me.savetxtproxyUser, 0)
        Me.Controls.SetChildIndex(Me.savetxtfireHost, 0)
        Me.Controls.SetChildIndex(Me.Label8, 0)
        Me.Controls.SetChildIndex(Me.Label9, 0)
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSave As LORVATRO.UI.EPObutton
    Friend WithEvents btnCancel As LORVATRO.UI.EPObutton
    Friend WithEvents savetxtfireHost As LORVATRO.UI.EPOtextbox
    Friend WithEvents savetxtproxyPass As LORVATRO.UI.EPOtextbox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents saveChboxUseFireWall As LORVATRO.UI.EPOcheckbox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents savetxtproxyUser As LORVATRO.UI.EPOtextbox
    Friend WithEvents pictureBox1 As System.Windows.Forms.PictureBox
End Class
