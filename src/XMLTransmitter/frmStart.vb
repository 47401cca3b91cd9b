''' <summary>
''' The splash frmMain shows and refreshes before its InitializeComponent and closes at the end of
''' its Load: the program's name in a small window without a title bar, in the middle of the screen.
''' </summary>
Public Class frmStart
    Inherits Form

    Public Sub New()
        Dim lbl As New Label
        lbl.Dock = DockStyle.Fill
        lbl.TextAlign = ContentAlignment.MiddleCenter
        lbl.Font = New Font("Arial", 14.0!, FontStyle.Bold)
        lbl.Text = LORVATRO.Var.SharedVariables.ApplicationName & vbCrLf & "Loading..."
        Me.Controls.Add(lbl)
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        Me.ControlBox = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ShowInTaskbar = False
        Me.ClientSize = New Size(360, 140)
    End Sub
End Class
