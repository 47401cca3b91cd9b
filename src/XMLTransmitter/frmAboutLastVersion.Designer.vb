<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmAboutLastVersion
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
    Friend WithEvents btnClose As LORVATRO.UI.EPObutton
    Friend WithEvents txtLastVersion As System.Windows.Forms.TextBox
    Friend WithEvents lblDownload As System.Windows.Forms.LinkLabel
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()

        Me.btnClose = New LORVATRO.UI.EPObutton()
        Me.txtLastVersion = New System.Windows.Forms.TextBox()
        Me.lblDownload = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnClose.Caption = "Close"
        Me.btnClose.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnClose.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = Nothing
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnClose.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnClose.Info = Nothing
        Me.btnClose.Location = New System.Drawing.Point(120, 135)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Ratio = 25
        Me.btnClose.RectangleTextBox = False
        Me.btnClose.Size = New System.Drawing.Size(60, 23)
        Me.btnClose.TabIndex = 48
        Me.btnClose.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnClose.UseBackColorSame = False
        Me.btnClose.UseRectangle = True
        Me.btnClose.useResolution = False
        '
        'txtLastVersion
        '
        Me.txtLastVersion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtLastVersion.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.txtLastVersion.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLastVersion.Location = New System.Drawing.Point(6, 27)
        Me.txtLastVersion.Multiline = True
        Me.txtLastVersion.Name = "txtLastVersion"
        Me.txtLastVersion.Size = New System.Drawing.Size(286, 76)
        Me.txtLastVersion.TabIndex = 49
        '
        'lblDownload
        '
        Me.lblDownload.AutoSize = True
        Me.lblDownload.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.lblDownload.Location = New System.Drawing.Point(8, 111)
        Me.lblDownload.Name = "lblDownload"
        Me.lblDownload.Size = New System.Drawing.Size(282, 13)
        Me.lblDownload.TabIndex = 50
        Me.lblDownload.TabStop = True
        Me.lblDownload.Text = "http://www.vendor.example/down/XMLTransmitter.msi"
        '
        'frmAboutLastVersion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Caption = "Last Version"
        Me.ClientSize = New System.Drawing.Size(299, 162)
        Me.Controls.Add(Me.txtLastVersion)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblDownload)
        Me.Name = "frmAboutLastVersion"
        Me.Text = "Last Version"
        Me.Controls.SetChildIndex(Me.lblDownload, 0)
        Me.Controls.SetChildIndex(Me.btnClose, 0)
        Me.Controls.SetChildIndex(Me.txtLastVersion, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
