Partial Class frmAddFavoreties
    Inherits LORVATRO.UI.frmUI

    'Form overrides dispose to clean up the component list.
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
    Friend WithEvents btnCancel As LORVATRO.UI.EPObutton
    Friend WithEvents btnOK As LORVATRO.UI.EPObutton
    Friend WithEvents txtPath As LORVATRO.UI.EPOtextbox
    Friend WithEvents rtxNote As LORVATRO.UI.EPOrichtextBoxXML2
    Friend WithEvents EpOlabel1 As LORVATRO.UI.EPOlabel
    Friend WithEvents EpOlabel2 As LORVATRO.UI.EPOlabel
    Friend WithEvents EpOlabel3 As LORVATRO.UI.EPOlabel
    Friend WithEvents txtURL As LORVATRO.UI.EPOtextbox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCancel = New LORVATRO.UI.EPObutton
        Me.btnOK = New LORVATRO.UI.EPObutton
        Me.txtPath = New LORVATRO.UI.EPOtextbox
        Me.rtxNote = New LORVATRO.UI.EPOrichtextBoxXML2
        Me.EpOlabel1 = New LORVATRO.UI.EPOlabel
        Me.EpOlabel2 = New LORVATRO.UI.EPOlabel
        Me.EpOlabel3 = New LORVATRO.UI.EPOlabel
        Me.txtURL = New LORVATRO.UI.EPOtextbox
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnCancel.Caption = "Cancel"
        Me.btnCancel.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnCancel.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Image = Nothing
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnCancel.Info = Nothing
        Me.btnCancel.Location = New System.Drawing.Point(296, 208)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Ratio = 25
        Me.btnCancel.RectangleTextBox = False
        Me.btnCancel.Size = New System.Drawing.Size(75, 24)
        Me.btnCancel.TabIndex = 54
        Me.btnCancel.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnCancel.UseBackColorSame = False
        Me.btnCancel.UseRectangle = True
        Me.btnCancel.useResolution = False
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnOK.Caption = "OK"
        Me.btnOK.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnOK.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Image = Nothing
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnOK.Info = Nothing
        Me.btnOK.Location = New System.Drawing.Point(376, 208)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Ratio = 25
        Me.btnOK.RectangleTextBox = False
        Me.btnOK.Size = New System.Drawing.Size(75, 24)
        Me.btnOK.TabIndex = 53
        Me.btnOK.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnOK.UseBackColorSame = False
        Me.btnOK.UseRectangle = True
        Me.btnOK.useResolution = False
        '
        'txtPath
        '
        Me.txtPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.txtPath.CanBeBlank = True
        Me.txtPath.Caption = ""
        Me.txtPath.Color = System.Drawing.Color.White
        Me.txtPath.IsEmail = False
        Me.txtPath.Location = New System.Drawing.Point(56, 64)
        Me.txtPath.Multiline = False
        Me.txtPath.Name = "txtPath"
        Me.txtPath.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtPath.Ratio = 60
        Me.txtPath.RectangleTextBox = False
        Me.txtPath.Size = New System.Drawing.Size(400, 20)
        Me.txtPath.TabIndex = 55
        Me.txtPath.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtPath.useResolution = False
        Me.txtPath.Value = ""
        '
        'rtxNote
        '
        Me.rtxNote.Caption = ""
        Me.rtxNote.eXMLType = LORVATRO.UI.xmlType.Null
        Me.rtxNote.FileName1 = Nothing
        Me.rtxNote.FileName2 = Nothing
        Me.rtxNote.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.rtxNote.HttpResponse = ""
        Me.rtxNote.Location = New System.Drawing.Point(8, 120)
        Me.rtxNote.Name = "rtxNote"
        Me.rtxNote.RaiseEventTextChanged = False
        Me.rtxNote.Ratio = 3
        Me.rtxNote.ShowEditor = True
        Me.rtxNote.showMenu = False
        Me.rtxNote.showUndoLeft = False
        Me.rtxNote.showUndoRight = False
        Me.rtxNote.Size = New System.Drawing.Size(448, 80)
        Me.rtxNote.StrOriginalFile = ""
        Me.rtxNote.TabIndex = 56
        Me.rtxNote.XSLT = False
        '
        'EpOlabel1
        '
        Me.EpOlabel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.EpOlabel1.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.EpOlabel1.Location = New System.Drawing.Point(8, 96)
        Me.EpOlabel1.Name = "EpOlabel1"
        Me.EpOlabel1.Size = New System.Drawing.Size(64, 23)
        Me.EpOlabel1.TabIndex = 57
        Me.EpOlabel1.Text = "Note:"
        Me.EpOlabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.EpOlabel1.useResolution = False
        '
        'EpOlabel2
        '
        Me.EpOlabel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.EpOlabel2.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.EpOlabel2.Location = New System.Drawing.Point(8, 64)
        Me.EpOlabel2.Name = "EpOlabel2"
        Me.EpOlabel2.Size = New System.Drawing.Size(40, 23)
        Me.EpOlabel2.TabIndex = 58
        Me.EpOlabel2.Text = "Path:"
        Me.EpOlabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.EpOlabel2.useResolution = False
        '
        'EpOlabel3
        '
        Me.EpOlabel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.EpOlabel3.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.EpOlabel3.Location = New System.Drawing.Point(8, 40)
        Me.EpOlabel3.Name = "EpOlabel3"
        Me.EpOlabel3.Size = New System.Drawing.Size(40, 23)
        Me.EpOlabel3.TabIndex = 60
        Me.EpOlabel3.Text = "URL:"
        Me.EpOlabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.EpOlabel3.useResolution = False
        '
        'txtURL
        '
        Me.txtURL.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.txtURL.CanBeBlank = True
        Me.txtURL.Caption = ""
        Me.txtURL.Color = System.Drawing.Color.White
        Me.txtURL.IsEmail = False
        Me.txtURL.Location = New System.Drawing.Point(56, 40)
        Me.txtURL.Multiline = False
        Me.txtURL.Name = "txtURL"
        Me.txtURL.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtURL.Ratio = 60
        Me.txtURL.RectangleTextBox = False
        Me.txtURL.Size = New System.Drawing.Size(400, 20)
        Me.txtURL.TabIndex = 59
        Me.txtURL.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtURL.useResolution = False
        Me.txtURL.Value = ""
        '
        'frmAddFavoreties
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.Caption = "Bookmark"
        Me.ClientSize = New System.Drawing.Size(464, 240)
        Me.Controls.Add(Me.EpOlabel3)
        Me.Controls.Add(Me.txtURL)
        Me.Controls.Add(Me.EpOlabel2)
        Me.Controls.Add(Me.EpOlabel1)
        Me.Controls.Add(Me.rtxNote)
        Me.Controls.Add(Me.txtPath)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Name = "frmAddFavoreties"
        Me.Text = "Bookmark"
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.txtPath, 0)
        Me.Controls.SetChildIndex(Me.rtxNote, 0)
        Me.Controls.SetChildIndex(Me.EpOlabel1, 0)
        Me.Controls.SetChildIndex(Me.EpOlabel2, 0)
        Me.Controls.SetChildIndex(Me.txtURL, 0)
        Me.Controls.SetChildIndex(Me.EpOlabel3, 0)
        Me.ResumeLayout(False)

    End Sub

End Class
