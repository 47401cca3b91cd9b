' A dialog that shows licence text in richResult and writes it to a file. The constructor takes
' the default path. OK saves to that path and closes with an OK result. Save As calls the
' parameterless Save1 and keeps the path it returns, so callers can read fileName after the dialog
' closes.
Imports System.Windows.Forms
Imports LORVATRO.O.SS


Partial Public Class frmLicenceCode
    Inherits UI.frmUI

    Public Sub New(ByVal InFileName As String)
        MyBase.New()
        pfileName = InFileName

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public pfileName As String
    Public fileName As String

    Private Sub btnClose_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.myClick
        Try
            ' Set before saving, so fileName keeps this path even when Save1 throws and the error
            ' box appears.
            fileName = pfileName
            richResult.Save1(pfileName)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch
            UI.MessageBox.Show(Err.Description, UI.msgboxLORVATRO.dlg.error)
        End Try

    End Sub

    Private Sub btnSaveAs_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAs.myClick
        Try
            Dim infile As String = richResult.Save1
            If infile.Length > 0 Then UI.MessageBox.Show(infile & " was saved.", UI.msgboxLORVATRO.dlg.error)


            ' Assigned even when the returned path is empty, which clears any earlier value.
            fileName = infile

        Catch

        End Try
    End Sub

    Private Sub btnCancel_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.myClick
        Me.Close()
    End Sub

    Private Sub frmLicenceCode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        richResult.rtx.DetectUrls = False
        richResult.rtx2.DetectUrls = False
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Only rtx is rewritten in place; rtx2 keeps its text.
        richResult.rtx.Text = html.ConvertToHTML_back(richResult.rtx.Text, True)
    End Sub
End Class
