''' <summary>
''' Picks a template to start from: a configuration file (fileTemplate) and, optionally, a WSDL file
''' (WSDL). On OK, OpenTemplate imports the WSDL, opens the configuration and sends its request. A
''' field left empty stays Nothing.
''' </summary>
Public Class frmTemplates
    Inherits LORVATRO.UI.frmUI

    ''' <summary>
    ''' These are set only in btnOK_Click, and only from a non-empty box. Each stays Nothing when
    ''' its box is left empty or the dialog is cancelled.
    ''' </summary>
    Public WSDL As String
    Public fileTemplate As String

    Friend txtTemplate As New TextBox
    Friend txtWSDL As New TextBox
    Friend WithEvents btnTemplate As New Button
    Friend WithEvents btnWSDL As New Button
    Friend WithEvents btnOK As New Button

    Public Sub New()
        MyBase.New()
        Me.ClientSize = New Size(412, 107)
        Dim lblTemplate As New Label
        lblTemplate.Text = "Configuration:"
        lblTemplate.SetBounds(12, 17, 90, 20)
        txtTemplate.SetBounds(105, 14, 260, 20)
        btnTemplate.Text = "..."
        btnTemplate.SetBounds(370, 13, 30, 22)
        Dim lblWSDL As New Label
        lblWSDL.Text = "WSDL (optional):"
        lblWSDL.SetBounds(12, 45, 90, 20)
        txtWSDL.SetBounds(105, 42, 260, 20)
        btnWSDL.Text = "..."
        btnWSDL.SetBounds(370, 41, 30, 22)
        btnOK.Text = "OK"
        btnOK.SetBounds(244, 76, 75, 23)
        Dim btnCancel As New Button
        btnCancel.Text = "Cancel"
        btnCancel.DialogResult = DialogResult.Cancel
        btnCancel.SetBounds(325, 76, 75, 23)
        Me.Controls.AddRange(New Control() {lblTemplate, txtTemplate, btnTemplate, lblWSDL, txtWSDL, btnWSDL, btnOK, btnCancel})
        ' Enter runs the same click handler as the OK button, so the same empty-box checks apply.
        Me.AcceptButton = btnOK
        Me.CancelButton = btnCancel
        Me.Caption = "Templates"
    End Sub

    ''' <summary>
    ''' The filter is a list of description|pattern pairs. The box changes only when the user
    ''' confirms a file, so cancelling the picker keeps the previous text.
    ''' </summary>
    Private Sub Browse(ByVal txt As TextBox, ByVal filter As String)
        Dim dlg As New OpenFileDialog
        dlg.Filter = filter
        If dlg.ShowDialog = DialogResult.OK Then txt.Text = dlg.FileName
    End Sub

    Private Sub btnTemplate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTemplate.Click
        Browse(txtTemplate, "Configuration (*.xml;*.zip)|*.xml;*.zip|All files (*.*)|*.*")
    End Sub

    Private Sub btnWSDL_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnWSDL.Click
        Browse(txtWSDL, "WSDL (*.wsdl)|*.wsdl|All files (*.*)|*.*")
    End Sub

    ''' <summary>
    ''' The paths are not checked for existence here. Setting DialogResult closes a modal dialog
    ''' with OK.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        If txtTemplate.Text <> "" Then fileTemplate = txtTemplate.Text
        If txtWSDL.Text <> "" Then WSDL = txtWSDL.Text
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
