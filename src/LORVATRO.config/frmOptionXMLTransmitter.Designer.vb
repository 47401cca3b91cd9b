<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptionXMLTransmitter
    Inherits LORVATRO.UI.frmUI

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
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
        Me.savetxtproxyUser = New LORVATRO.UI.EPOtextbox
        Me.Label8 = New System.Windows.Forms.Label
        Me.savetxtfireHost = New LORVATRO.UI.EPOtextbox
        Me.Label7 = New System.Windows.Forms.Label
        Me.saveChboxUseFireWall = New LORVATRO.UI.EPOcheckbox
        Me.Label9 = New System.Windows.Forms.Label
        Me.savetxtproxyPass = New LORVATRO.UI.EPOtextbox
        Me.savetxtPort = New LORVATRO.UI.EPOtextbox
        Me.savetxtConfigLabel = New System.Windows.Forms.Label
        Me.savetxtConfig = New LORVATRO.UI.LORVATROFind
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnSave = New LORVATRO.UI.EPObutton
        Me.btnClose = New LORVATRO.UI.EPObutton
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.LorvatroTabControl1 = New LORVATRO.UI.LORVATROTabControl
        Me.tabGeneral = New System.Windows.Forms.TabPage
        Me.Label5 = New System.Windows.Forms.Label
        Me.saveTxtXMLeditor = New LORVATRO.UI.LORVATROFind
        Me.saveChboxUseRegister = New LORVATRO.UI.EPOcheckbox
        Me.Label2 = New System.Windows.Forms.Label
        Me.saveChboxValidateXML = New LORVATRO.UI.EPOcheckbox
        Me.Label4 = New System.Windows.Forms.Label
        Me.saveChboxOpenSource = New LORVATRO.UI.EPOcheckbox
        Me.Label3 = New System.Windows.Forms.Label
        Me.savetxtXML = New LORVATRO.UI.LORVATROFind
        Me.savetxtXMLLabel = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.savenumTimeOut = New LORVATRO.UI.EPOtextbox
        Me.tabConfig = New System.Windows.Forms.TabPage
        Me.tabExternalPrograms = New System.Windows.Forms.TabPage
        Me.ComboBoxInternalPrograms = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.btnAddExternalProgram = New LORVATRO.UI.EPObutton
        Me.btnDelete = New LORVATRO.UI.EPObutton
        Me.ListBoxexternalPrograms = New System.Windows.Forms.ListBox
        Me.TxtExternaleditor = New LORVATRO.UI.LORVATROFind
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LorvatroTabControl1.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.tabConfig.SuspendLayout()
        Me.tabExternalPrograms.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'savetxtproxyUser
        '
        Me.savetxtproxyUser.BackColor = System.Drawing.Color.FromArgb(203, 219, 234)
        Me.savetxtproxyUser.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.savetxtproxyUser.CanBeBlank = True
        Me.savetxtproxyUser.Caption = ""
        Me.savetxtproxyUser.Color = System.Drawing.Color.White
        Me.savetxtproxyUser.IsEmail = False
        Me.savetxtproxyUser.Location = New System.Drawing.Point(106, 87)
        Me.savetxtproxyUser.Multiline = False
        Me.savetxtproxyUser.Name = "savetxtproxyUser"
        Me.savetxtproxyUser.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.savetxtproxyUser.Ratio = 40
        Me.savetxtproxyUser.RectangleTextBox = False
        Me.savetxtproxyUser.Size = New System.Drawing.Size(240, 20)
        Me.savetxtproxyUser.TabIndex = 7
        Me.savetxtproxyUser.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.savetxtproxyUser.useResolution = False
        Me.savetxtproxyUser.Value = ""
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label8.Location = New System.Drawing.Point(18, 87)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 20)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Username:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'savetxtfireHost
        '
        Me.savetxtfireHost.BackColor = System.Drawing.Color.FromArgb(203, 219, 234)
        Me.savetxtfireHost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.savetxtfireHost.CanBeBlank = True
        Me.savetxtfireHost.Caption = ""
        Me.savetxtfireHost.Color = System.Drawing.Color.White
        Me.savetxtfireHost.IsEmail = False
        Me.savetxtfireHost.Location = New System.Drawing.Point(106, 63)
        Me.savetxtfireHost.Multiline = False
        Me.savetxtfireHost.Name = "savetxtfireHost"
        Me.savetxtfireHost.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.savetxtfireHost.Ratio = 40
        Me.savetxtfireHost.RectangleTextBox = False
        Me.savetxtfireHost.Size = New System.Drawing.Size(574, 20)
        Me.savetxtfireHost.TabIndex = 6
        Me.savetxtfireHost.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.savetxtfireHost.useResolution = False
        Me.savetxtfireHost.Value = ""
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label7.Location = New System.Drawing.Point(18, 63)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 20)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Host:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'saveChboxUseFireWall
        '
        Me.saveChboxUseFireWall.BackColor = System.Drawing.Color.FromArgb(203, 219, 234)
        Me.saveChboxUseFireWall.Caption = "Use proxy server"
        Me.saveChboxUseFireWall.Checked = False
        Me.saveChboxUseFireWall.Location = New System.Drawing.Point(106, 33)
        Me.saveChboxUseFireWall.Name = "saveChboxUseFireWall"
        Me.saveChboxUseFireWall.Size = New System.Drawing.Size(240, 24)
        Me.saveChboxUseFireWall.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label9.Location = New System.Drawing.Point(18, 111)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 20)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Password:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'savetxtproxyPass
        '
        Me.savetxtproxyPass.BackColor = System.Drawing.Color.FromArgb(203, 219, 234)
        Me.savetxtproxyPass.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.savetxtproxyPass.CanBeBlank = True
        Me.savetxtproxyPass.Caption = ""
        Me.savetxtproxyPass.Color = System.Drawing.Color.White
        Me.savetxtproxyPass.IsEmail = False
        Me.savetxtproxyPass.Location = New System.Drawing.Point(106, 111)
        Me.savetxtproxyPass.Multiline = False
        Me.savetxtproxyPass.Name = "savetxtproxyPass"
        Me.savetxtproxyPass.PasswordChar = "*"c
        Me.savetxtproxyPass.Ratio = 40
        Me.savetxtproxyPass.RectangleTextBox = False
        Me.savetxtproxyPass.Size = New System.Drawing.Size(240, 20)
        Me.savetxtproxyPass.TabIndex = 8
        Me.savetxtproxyPass.Tag = "Decrypt"
        Me.savetxtproxyPass.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.savetxtproxyPass.useResolution = False
        Me.savetxtproxyPass.Value = ""
        '
        'savetxtPort
        '
        Me.savetxtPort.BackColor = System.Drawing.Color.FromArgb(203, 219, 234)
        Me.savetxtPort.CanBeBlank = True
        Me.savetxtPort.Caption = ""
        Me.savetxtPort.Color = System.Drawing.Color.White
        Me.savetxtPort.IsEmail = False
        Me.savetxtPort.Location = New System.Drawing.Point(318, 71)
        Me.savetxtPort.Multiline = False
        Me.savetxtPort.Name = "savetxtPort"
        Me.savetxtPort.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.savetxtPort.Ratio = 40
        Me.savetxtPort.RectangleTextBox = False
        Me.savetxtPort.Size = New System.Drawing.Size(72, 20)
        Me.savetxtPort.TabIndex = 5
        Me.savetxtPort.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.savetxtPort.useResolution = False
        Me.savetxtPort.Value = ""
        '
        'savetxtConfigLabel
        '
        Me.savetxtConfigLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.savetxtConfigLabel.Location = New System.Drawing.Point(28, 16)
        Me.savetxtConfigLabel.Name = "savetxtConfigLabel"
        Me.savetxtConfigLabel.Size = New System.Drawing.Size(286, 23)
        Me.savetxtConfigLabel.TabIndex = 18
        Me.savetxtConfigLabel.Text = "Default save/open directory for configuration files:"
        Me.savetxtConfigLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'savetxtConfig
        '
        Me.savetxtConfig.BackColor = System.Drawing.Color.FromArgb(203, 219, 234)
        Me.savetxtConfig.Caption = Nothing
        Me.savetxtConfig.DefaultExt = "*.xml"
        Me.savetxtConfig.FileName = ""
        Me.savetxtConfig.InitDir = Nothing
        Me.savetxtConfig.Location = New System.Drawing.Point(319, 19)
        Me.savetxtConfig.Name = "savetxtConfig"
        Me.savetxtConfig.Ratio = 50
        Me.savetxtConfig.RectangleTextBox = False
        Me.savetxtConfig.Size = New System.Drawing.Size(480, 22)
        Me.savetxtConfig.TabIndex = 0
        Me.savetxtConfig.Type = LORVATRO.UI.LORVATROFind.eAction.Folder
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(203, 219, 234)
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label6.Location = New System.Drawing.Point(267, 69)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 23)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Port:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.BackColor = System.Drawing.Color.FromArgb(203, 219, 234)
        Me.btnSave.Caption = "Save"
        Me.btnSave.Color = System.Drawing.Color.FromArgb(203, 219, 234)
        Me.btnSave.ColorBack = System.Drawing.SystemColors.Control
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = Nothing
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnSave.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnSave.Info = Nothing
        Me.btnSave.Location = New System.Drawing.Point(771, 420)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Ratio = 25
        Me.btnSave.RectangleTextBox = False
        Me.btnSave.Size = New System.Drawing.Size(60, 23)
        Me.btnSave.TabIndex = 0
        Me.btnSave.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnSave.UseBackColorSame = True
        Me.btnSave.UseRectangle = True
        Me.btnSave.useResolution = False
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.Color.FromArgb(203, 219, 234)
        Me.btnClose.Caption = "Close"
        Me.btnClose.Color = System.Drawing.Color.FromArgb(203, 219, 234)
        Me.btnClose.ColorBack = System.Drawing.Color.FromArgb(215, 215, 215)
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = Nothing
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnClose.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnClose.Info = Nothing
        Me.btnClose.Location = New System.Drawing.Point(708, 420)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Ratio = 25
        Me.btnClose.RectangleTextBox = False
        Me.btnClose.Size = New System.Drawing.Size(60, 23)
        Me.btnClose.TabIndex = 1
        Me.btnClose.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnClose.UseBackColorSame = True
        Me.btnClose.UseRectangle = True
        Me.btnClose.useResolution = False
        '
        'LorvatroTabControl1
        '
        Me.LorvatroTabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LorvatroTabControl1.Controls.Add(Me.tabGeneral)
        Me.LorvatroTabControl1.Controls.Add(Me.tabConfig)
        Me.LorvatroTabControl1.Controls.Add(Me.tabExternalPrograms)
        Me.LorvatroTabControl1.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.LorvatroTabControl1.Location = New System.Drawing.Point(6, 27)
        Me.LorvatroTabControl1.Name = "LorvatroTabControl1"
        Me.LorvatroTabControl1.Padding = New System.Drawing.Point(8, 4)
        Me.LorvatroTabControl1.SelectedIndex = 0
        Me.LorvatroTabControl1.Size = New System.Drawing.Size(827, 387)
        Me.LorvatroTabControl1.TabIndex = 14
        '
        'tabGeneral
        '
        Me.tabGeneral.BackColor = System.Drawing.Color.FromArgb(203, 219, 234)
        Me.tabGeneral.Controls.Add(Me.GroupBox1)
        Me.tabGeneral.Controls.Add(Me.saveChboxValidateXML)
        Me.tabGeneral.Controls.Add(Me.Label4)
        Me.tabGeneral.Controls.Add(Me.saveChboxOpenSource)
        Me.tabGeneral.Controls.Add(Me.Label3)
        Me.tabGeneral.Controls.Add(Me.savetxtXML)
        Me.tabGeneral.Controls.Add(Me.savetxtXMLLabel)
        Me.tabGeneral.Controls.Add(Me.Label11)
        Me.tabGeneral.Controls.Add(Me.savenumTimeOut)
        Me.tabGeneral.Controls.Add(Me.savetxtPort)
        Me.tabGeneral.Controls.Add(Me.savetxtConfigLabel)
        Me.tabGeneral.Controls.Add(Me.savetxtConfig)
        Me.tabGeneral.Controls.Add(Me.Label6)
        Me.tabGeneral.Location = New System.Drawing.Point(4, 24)
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGeneral.Size = New System.Drawing.Size(819, 359)
        Me.tabGeneral.TabIndex = 0
        Me.tabGeneral.Text = "General"
        Me.tabGeneral.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label5.Location = New System.Drawing.Point(58, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(250, 26)
        Me.Label5.TabIndex = 43
        Me.Label5.Text = "Allow full qualified path for the XML editor"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'saveTxtXMLeditor
        '
        Me.saveTxtXMLeditor.BackColor = System.Drawing.Color.FromArgb(203, 219, 234)
        Me.saveTxtXMLeditor.Caption = Nothing
        Me.saveTxtXMLeditor.DefaultExt = "*.exe"
        Me.saveTxtXMLeditor.FileName = ""
        Me.saveTxtXMLeditor.InitDir = Nothing
        Me.saveTxtXMLeditor.Location = New System.Drawing.Point(312, 49)
        Me.saveTxtXMLeditor.Name = "saveTxtXMLeditor"
        Me.saveTxtXMLeditor.Ratio = 50
        Me.saveTxtXMLeditor.RectangleTextBox = False
        Me.saveTxtXMLeditor.Size = New System.Drawing.Size(481, 22)
        Me.saveTxtXMLeditor.TabIndex = 40
        Me.saveTxtXMLeditor.Type = LORVATRO.UI.LORVATROFind.eAction.File
        '
        'saveChboxUseRegister
        '
        Me.saveChboxUseRegister.BackColor = System.Drawing.Color.FromArgb(203, 219, 234)
        Me.saveChboxUseRegister.Caption = ""
        Me.saveChboxUseRegister.Checked = False
        Me.saveChboxUseRegister.Location = New System.Drawing.Point(312, 19)
        Me.saveChboxUseRegister.Name = "saveChboxUseRegister"
        Me.saveChboxUseRegister.Size = New System.Drawing.Size(71, 24)
        Me.saveChboxUseRegister.TabIndex = 41
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(228, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 20)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "XML editor:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'saveChboxValidateXML
        '
        Me.saveChboxValidateXML.BackColor = System.Drawing.Color.FromArgb(203, 219, 234)
        Me.saveChboxValidateXML.Caption = ""
        Me.saveChboxValidateXML.Checked = False
        Me.saveChboxValidateXML.Location = New System.Drawing.Point(318, 151)
        Me.saveChboxValidateXML.Name = "saveChboxValidateXML"
        Me.saveChboxValidateXML.Size = New System.Drawing.Size(72, 24)
        Me.saveChboxValidateXML.TabIndex = 39
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(90, 151)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(225, 26)
        Me.Label4.TabIndex = 38
        Me.Label4.Text = "Validate XML automatically"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'saveChboxOpenSource
        '
        Me.saveChboxOpenSource.BackColor = System.Drawing.Color.FromArgb(203, 219, 234)
        Me.saveChboxOpenSource.Caption = ""
        Me.saveChboxOpenSource.Checked = False
        Me.saveChboxOpenSource.Location = New System.Drawing.Point(319, 124)
        Me.saveChboxOpenSource.Name = "saveChboxOpenSource"
        Me.saveChboxOpenSource.Size = New System.Drawing.Size(72, 24)
        Me.saveChboxOpenSource.TabIndex = 37
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 122)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(309, 26)
        Me.Label3.TabIndex = 36
        Me.Label3.Text = "Show response always in the XML Transmitter"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'savetxtXML
        '
        Me.savetxtXML.BackColor = System.Drawing.Color.FromArgb(203, 219, 234)
        Me.savetxtXML.Caption = Nothing
        Me.savetxtXML.DefaultExt = "*.xml"
        Me.savetxtXML.FileName = ""
        Me.savetxtXML.InitDir = Nothing
        Me.savetxtXML.Location = New System.Drawing.Point(319, 45)
        Me.savetxtXML.Name = "savetxtXML"
        Me.savetxtXML.Ratio = 50
        Me.savetxtXML.RectangleTextBox = False
        Me.savetxtXML.Size = New System.Drawing.Size(480, 22)
        Me.savetxtXML.TabIndex = 34
        Me.savetxtXML.Type = LORVATRO.UI.LORVATROFind.eAction.Folder
        '
        'savetxtXMLLabel
        '
        Me.savetxtXMLLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.savetxtXMLLabel.Location = New System.Drawing.Point(5, 41)
        Me.savetxtXMLLabel.Name = "savetxtXMLLabel"
        Me.savetxtXMLLabel.Size = New System.Drawing.Size(309, 26)
        Me.savetxtXMLLabel.TabIndex = 35
        Me.savetxtXMLLabel.Text = "Default save/open directory for request,response messages:"
        Me.savetxtXMLLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(203, 219, 234)
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label11.Location = New System.Drawing.Point(267, 96)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(48, 23)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = "Timeout:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'savenumTimeOut
        '
        Me.savenumTimeOut.BackColor = System.Drawing.Color.FromArgb(203, 219, 234)
        Me.savenumTimeOut.CanBeBlank = True
        Me.savenumTimeOut.Caption = "10"
        Me.savenumTimeOut.Color = System.Drawing.Color.White
        Me.savenumTimeOut.IsEmail = False
        Me.savenumTimeOut.Location = New System.Drawing.Point(318, 95)
        Me.savenumTimeOut.Multiline = False
        Me.savenumTimeOut.Name = "savenumTimeOut"
        Me.savenumTimeOut.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.savenumTimeOut.Ratio = 40
        Me.savenumTimeOut.RectangleTextBox = False
        Me.savenumTimeOut.Size = New System.Drawing.Size(72, 20)
        Me.savenumTimeOut.TabIndex = 32
        Me.savenumTimeOut.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.savenumTimeOut.useResolution = False
        Me.savenumTimeOut.Value = "10"
        '
        'tabConfig
        '
        Me.tabConfig.BackColor = System.Drawing.Color.FromArgb(203, 219, 234)
        Me.tabConfig.Controls.Add(Me.savetxtfireHost)
        Me.tabConfig.Controls.Add(Me.savetxtproxyPass)
        Me.tabConfig.Controls.Add(Me.Label9)
        Me.tabConfig.Controls.Add(Me.saveChboxUseFireWall)
        Me.tabConfig.Controls.Add(Me.Label7)
        Me.tabConfig.Controls.Add(Me.Label8)
        Me.tabConfig.Controls.Add(Me.savetxtproxyUser)
        Me.tabConfig.Location = New System.Drawing.Point(4, 24)
        Me.tabConfig.Name = "tabConfig"
        Me.tabConfig.Padding = New System.Windows.Forms.Padding(3)
        Me.tabConfig.Size = New System.Drawing.Size(819, 359)
        Me.tabConfig.TabIndex = 1
        Me.tabConfig.Text = "Proxy"
        Me.tabConfig.UseVisualStyleBackColor = True
        '
        'tabExternalPrograms
        '
        Me.tabExternalPrograms.BackColor = System.Drawing.Color.FromArgb(203, 219, 234)
        Me.tabExternalPrograms.Controls.Add(Me.ComboBoxInternalPrograms)
        Me.tabExternalPrograms.Controls.Add(Me.Label10)
        Me.tabExternalPrograms.Controls.Add(Me.btnAddExternalProgram)
        Me.tabExternalPrograms.Controls.Add(Me.btnDelete)
        Me.tabExternalPrograms.Controls.Add(Me.ListBoxexternalPrograms)
        Me.tabExternalPrograms.Controls.Add(Me.TxtExternaleditor)
        Me.tabExternalPrograms.Controls.Add(Me.Label1)
        Me.tabExternalPrograms.Location = New System.Drawing.Point(4, 24)
        Me.tabExternalPrograms.Name = "tabExternalPrograms"
        Me.tabExternalPrograms.Size = New System.Drawing.Size(819, 359)
        Me.tabExternalPrograms.TabIndex = 2
        Me.tabExternalPrograms.Text = "Add external program"
        Me.tabExternalPrograms.UseVisualStyleBackColor = True
        '
        'ComboBoxInternalPrograms
        '
        Me.ComboBoxInternalPrograms.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxInternalPrograms.FormattingEnabled = True
        Me.ComboBoxInternalPrograms.Items.AddRange(New Object() {"", "excel", "notepad"})
        Me.ComboBoxInternalPrograms.Location = New System.Drawing.Point(262, 40)
        Me.ComboBoxInternalPrograms.Name = "ComboBoxInternalPrograms"
        Me.ComboBoxInternalPrograms.Size = New System.Drawing.Size(206, 21)
        Me.ComboBoxInternalPrograms.TabIndex = 21
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label10.Location = New System.Drawing.Point(32, 40)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(224, 22)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Select standard program for response"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnAddExternalProgram
        '
        Me.btnAddExternalProgram.BackColor = System.Drawing.Color.FromArgb(203, 219, 234)
        Me.btnAddExternalProgram.Caption = "Add external program"
        Me.btnAddExternalProgram.Color = System.Drawing.Color.FromArgb(203, 219, 234)
        Me.btnAddExternalProgram.ColorBack = System.Drawing.Color.FromArgb(203, 219, 234)
        Me.btnAddExternalProgram.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddExternalProgram.Image = Nothing
        Me.btnAddExternalProgram.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnAddExternalProgram.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnAddExternalProgram.Info = "Add external program into configuration file"
        Me.btnAddExternalProgram.Location = New System.Drawing.Point(262, 70)
        Me.btnAddExternalProgram.Name = "btnAddExternalProgram"
        Me.btnAddExternalProgram.Ratio = 25
        Me.btnAddExternalProgram.RectangleTextBox = False
        Me.btnAddExternalProgram.Size = New System.Drawing.Size(157, 30)
        Me.btnAddExternalProgram.TabIndex = 19
        Me.btnAddExternalProgram.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnAddExternalProgram.UseBackColorSame = False
        Me.btnAddExternalProgram.UseRectangle = True
        Me.btnAddExternalProgram.useResolution = False
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.BackColor = System.Drawing.Color.FromArgb(203, 219, 234)
        Me.btnDelete.Caption = "Delete"
        Me.btnDelete.Color = System.Drawing.Color.FromArgb(203, 219, 234)
        Me.btnDelete.ColorBack = System.Drawing.Color.FromArgb(215, 215, 215)
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Image = Nothing
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnDelete.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnDelete.Info = Nothing
        Me.btnDelete.Location = New System.Drawing.Point(262, 309)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Ratio = 25
        Me.btnDelete.RectangleTextBox = False
        Me.btnDelete.Size = New System.Drawing.Size(60, 23)
        Me.btnDelete.TabIndex = 18
        Me.btnDelete.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnDelete.UseBackColorSame = True
        Me.btnDelete.UseRectangle = True
        Me.btnDelete.useResolution = False
        '
        'ListBoxexternalPrograms
        '
        Me.ListBoxexternalPrograms.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListBoxexternalPrograms.FormattingEnabled = True
        Me.ListBoxexternalPrograms.Location = New System.Drawing.Point(262, 106)
        Me.ListBoxexternalPrograms.Name = "ListBoxexternalPrograms"
        Me.ListBoxexternalPrograms.Size = New System.Drawing.Size(470, 197)
        Me.ListBoxexternalPrograms.TabIndex = 16
        '
        'TxtExternaleditor
        '
        Me.TxtExternaleditor.BackColor = System.Drawing.Color.FromArgb(203, 219, 234)
        Me.TxtExternaleditor.Caption = Nothing
        Me.TxtExternaleditor.DefaultExt = "*.exe"
        Me.TxtExternaleditor.FileName = ""
        Me.TxtExternaleditor.InitDir = Nothing
        Me.TxtExternaleditor.Location = New System.Drawing.Point(262, 13)
        Me.TxtExternaleditor.Name = "TxtExternaleditor"
        Me.TxtExternaleditor.Ratio = 50
        Me.TxtExternaleditor.RectangleTextBox = False
        Me.TxtExternaleditor.Size = New System.Drawing.Size(470, 22)
        Me.TxtExternaleditor.TabIndex = 14
        Me.TxtExternaleditor.Type = LORVATRO.UI.LORVATROFind.eAction.File
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(247, 22)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Select external program for response:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.saveChboxUseRegister)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.saveTxtXMLeditor)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 181)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(807, 98)
        Me.GroupBox1.TabIndex = 44
        Me.GroupBox1.TabStop = False
        '
        'frmOptionXMLTransmitter
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(222, 222, 222)
        Me.Caption = "Validate XML automatically"
        Me.ClientSize = New System.Drawing.Size(839, 451)
        Me.Controls.Add(Me.LorvatroTabControl1)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnClose)
        Me.Name = "frmOptionXMLTransmitter"
        Me.Ratio = 5
        Me.Text = "Validate XML automatically"
        Me.Controls.SetChildIndex(Me.btnClose, 0)
        Me.Controls.SetChildIndex(Me.btnSave, 0)
        Me.Controls.SetChildIndex(Me.LorvatroTabControl1, 0)
        Me.LorvatroTabControl1.ResumeLayout(False)
        Me.tabGeneral.ResumeLayout(False)
        Me.tabConfig.ResumeLayout(False)
        Me.tabExternalPrograms.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnSave As LORVATRO.UI.EPObutton
    Friend WithEvents btnClose As LORVATRO.UI.EPObutton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents savetxtproxyUser As LORVATRO.UI.EPOtextbox
    Friend WithEvents saveChboxUseFireWall As LORVATRO.UI.EPOcheckbox
    Friend WithEvents savetxtproxyPass As LORVATRO.UI.EPOtextbox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents savetxtfireHost As LORVATRO.UI.EPOtextbox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents savetxtConfig As LORVATRO.UI.LORVATROFind
    Friend WithEvents savetxtConfigLabel As System.Windows.Forms.Label
    Friend WithEvents LorvatroTabControl1 As LORVATRO.UI.LORVATROTabControl
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents tabConfig As System.Windows.Forms.TabPage
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents savenumTimeOut As LORVATRO.UI.EPOtextbox
    Friend WithEvents savetxtXML As LORVATRO.UI.LORVATROFind
    Friend WithEvents savetxtXMLLabel As System.Windows.Forms.Label
    Friend WithEvents tabExternalPrograms As System.Windows.Forms.TabPage
    Friend WithEvents TxtExternaleditor As LORVATRO.UI.LORVATROFind
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnDelete As LORVATRO.UI.EPObutton
    Friend WithEvents ListBoxexternalPrograms As System.Windows.Forms.ListBox
    Friend WithEvents saveChboxOpenSource As LORVATRO.UI.EPOcheckbox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents saveChboxValidateXML As LORVATRO.UI.EPOcheckbox
    Friend WithEvents btnAddExternalProgram As LORVATRO.UI.EPObutton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxInternalPrograms As System.Windows.Forms.ComboBox
    Friend WithEvents saveTxtXMLeditor As LORVATRO.UI.LORVATROFind
    Friend WithEvents saveChboxUseRegister As LORVATRO.UI.EPOcheckbox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents savetxtPort As LORVATRO.UI.EPOtextbox
End Class
