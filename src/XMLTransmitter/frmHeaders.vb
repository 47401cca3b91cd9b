''' <summary>
''' Edits the send-header list (EPOXMLProtocolModuleSSL.HTTPheaders, Name and Value) in a grid, one
''' row a header. OK returns the edited list in aLORVATRO and raises the Shared event
''' UpdateSendHeaders with it; rows without a name are left out.
''' </summary>
Public Class frmHeaders
    Inherits LORVATRO.UI.frmUI

    ''' <summary>
    ''' The event is Shared, so a subscriber hears OK from every instance without holding a
    ''' reference to the form.
    ''' </summary>
    Public Shared Event UpdateSendHeaders(ByVal headers As ArrayList)

    ''' <summary>
    ''' Only btnOK_Click sets this, so after Cancel it stays Nothing.
    ''' </summary>
    Public aLORVATRO As ArrayList

    Friend grid As New DataGridView
    Friend WithEvents btnOK As New Button
    ''' <summary>
    ''' The Cancel button needs no handler: its DialogResult alone closes the dialog.
    ''' </summary>
    Friend btnCancel As New Button

    Public Sub New(ByVal headers As ArrayList)
        MyBase.New()
        Me.ClientSize = New Size(432, 249)
        grid.Columns.Add("Name", "Name")
        grid.Columns.Add("Value", "Value")
        grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        grid.SetBounds(6, 12, 420, 200)
        grid.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        ' The caller's list is only read. OK builds new HTTPheaders objects rather than changing
        ' these.
        For Each header As EPOXMLProtocolModuleSSL.HTTPheaders In headers
            grid.Rows.Add(header.Name, header.Value)
        Next
        btnOK.Text = "OK"
        btnOK.SetBounds(270, 220, 75, 23)
        btnCancel.Text = "Cancel"
        btnCancel.DialogResult = DialogResult.Cancel
        btnCancel.SetBounds(351, 220, 75, 23)
        btnOK.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        btnCancel.Anchor = btnOK.Anchor
        Me.Controls.AddRange(New Control() {grid, btnOK, btnCancel})
        Me.CancelButton = btnCancel
        Me.Caption = "Send Headers"
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' This commits a cell still being edited; without it, the last typed value would be lost.
        grid.EndEdit()
        aLORVATRO = New ArrayList
        For Each row As DataGridViewRow In grid.Rows
            ' Prefixing "" turns an empty (Nothing) cell into "". For example, rows
            ' ("SOAPAction","x") and ("","y") give one header, and the new-row placeholder is
            ' skipped.
            If Not row.IsNewRow AndAlso "" & row.Cells(0).Value <> "" Then
                Dim header As New EPOXMLProtocolModuleSSL.HTTPheaders
                header.Name = row.Cells(0).Value
                header.Value = "" & row.Cells(1).Value
                aLORVATRO.Add(header)
            End If
        Next
        ' Subscribers run while the form is still open. Setting DialogResult afterwards closes the
        ' modal dialog.
        RaiseEvent UpdateSendHeaders(aLORVATRO)
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
