''' <summary>
''' The keys frmMain handles itself (frmMain_KeyDown): Enter reads the port from the URL.
''' </summary>
Public Class frmHotKeys
    Inherits LORVATRO.UI.frmUI

    ''' <summary>
    ''' The list is a fixed single row built in code. Close or Escape (through CancelButton)
    ''' dismisses the form.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.ClientSize = New Size(402, 129)
        Dim list As New ListView
        list.View = View.Details
        list.Columns.Add("Key", 80)
        list.Columns.Add("Action", 300)
        ' The action text must match frmMain_KeyDown's Enter handling.
        list.Items.Add(New ListViewItem(New String() {"Enter", "Take the port from the URL into the Port field"}))
        list.SetBounds(6, 12, 390, 80)
        Dim btnClose As New Button
        btnClose.Text = "Close"
        btnClose.DialogResult = DialogResult.Cancel
        btnClose.SetBounds(321, 100, 75, 23)
        Me.Controls.AddRange(New Control() {list, btnClose})
        Me.CancelButton = btnClose
        Me.Caption = "Hot Keys"
    End Sub
End Class
