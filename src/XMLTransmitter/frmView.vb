''' <summary>
''' Shows or hides frmMain's panels: one check box a frmMain.viewType (Log, Headers, Left, Right),
''' checked when the panel shows. Each change raises the Shared event UpdateView with the type and
''' True for a hidden panel, as frmMain.UpdateView collapses the panel on True.
''' </summary>
Public Class frmView
    Inherits LORVATRO.UI.frmUI

    Public Shared Event UpdateView(ByVal e As frmMain.viewType, ByVal state As Boolean)

    Public Sub New(ByVal log As Boolean, ByVal headers As Boolean, ByVal left As Boolean, ByVal right As Boolean)
        MyBase.New()
        Me.ClientSize = New Size(180, 142)
        Dim shown() As Boolean = {log, headers, left, right}
        For Each view As frmMain.viewType In [Enum].GetValues(GetType(frmMain.viewType))
            Dim chk As New CheckBox
            chk.Text = view.ToString
            chk.Tag = view
            chk.Checked = shown(view)
            chk.SetBounds(12, 12 + 24 * view, 150, 20)
            AddHandler chk.CheckedChanged, AddressOf chk_CheckedChanged
            Me.Controls.Add(chk)
        Next
        Dim btnClose As New Button
        btnClose.Text = "Close"
        btnClose.SetBounds(93, 112, 75, 23)
        AddHandler btnClose.Click, AddressOf btnClose_Click
        Me.Controls.Add(btnClose)
        Me.Caption = "Display"
    End Sub

    Private Sub chk_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent UpdateView(sender.Tag, Not sender.Checked)
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.Close()
    End Sub
End Class
