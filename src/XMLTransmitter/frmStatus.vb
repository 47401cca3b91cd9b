''' <summary>
''' A small window for a status text. frmMain creates one in a field (f, in frmMain.vb) and uses
''' nothing of it.
''' </summary>
Public Class frmStatus
    Inherits Form

    Friend lblStatus As New Label

    Public Sub New()
        lblStatus.Dock = DockStyle.Fill
        lblStatus.TextAlign = ContentAlignment.MiddleCenter
        Me.Controls.Add(lblStatus)
        Me.Text = "Status"
        Me.ClientSize = New Size(300, 80)
    End Sub
End Class
