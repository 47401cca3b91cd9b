' Stand-in for the maker's licensing service, which is not part of this build: the base of the four
' licence forms here. It shows the form's fields and an action button whose click only shows a
' message that refuses the action. Nothing here writes a licence, reg.dat, registration.xml or an
' option; ShowDialog never returns OK.
Public Class frmStandIn
    Inherits Form

    Private pRefusal As String
    Private pTop As Integer = 12
    Private btnAction As New Button
    Private btnCancel As New Button

    Protected Sub New(ByVal title As String, ByVal action As String, ByVal refusal As String)
        pRefusal = refusal
        Me.Text = title
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterParent
        btnAction.Text = action
        btnCancel.Text = "Cancel"
        btnCancel.DialogResult = DialogResult.Cancel
        AddHandler btnAction.Click, AddressOf btnAction_Click
        Me.Controls.AddRange(New Control() {btnAction, btnCancel})
        Me.AcceptButton = btnAction
        Me.CancelButton = btnCancel
        PlaceButtons()
    End Sub

    ''' <summary>Adds a labelled text field below the last one; read-only when it only shows a value.</summary>
    Protected Function AddField(ByVal caption As String, ByVal value As String, Optional ByVal multiline As Boolean = False) As TextBox
        Dim lbl As New Label
        lbl.Text = caption
        lbl.SetBounds(12, pTop + 3, 110, 20)
        Dim txt As New TextBox
        txt.Text = value
        txt.ReadOnly = value <> ""
        txt.Multiline = multiline
        txt.SetBounds(125, pTop, 255, If(multiline, 100, 20))
        pTop += txt.Height + 8
        Me.Controls.AddRange(New Control() {lbl, txt})
        PlaceButtons()
        Return txt
    End Function

    Private Sub PlaceButtons()
        btnAction.SetBounds(224, pTop + 4, 75, 23)
        btnCancel.SetBounds(305, pTop + 4, 75, 23)
        Me.ClientSize = New Size(392, pTop + 38)
    End Sub

    Private Sub btnAction_Click(ByVal sender As Object, ByVal e As EventArgs)
        MessageBox.Show(pRefusal, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub
End Class
