''' <summary>
''' About: the program's name and version, and links to the home page and the e-mail address the
''' caller gives.
''' </summary>
Public Class frmAbout2
    Inherits LORVATRO.UI.frmUI

    ''' <summary>
    ''' WithEvents ties this link to lnkHomePage_LinkClicked. Its Text is the caller's homePage, and
    ''' that is also the target the handler starts.
    ''' </summary>
    Friend WithEvents lnkHomePage As New LinkLabel
    Friend WithEvents lnkEmail As New LinkLabel

    ''' <summary>
    ''' The layout is built here in code. The Close button's DialogResult.Cancel, together with
    ''' CancelButton, lets both the button and Escape end a modal ShowDialog.
    ''' </summary>
    Public Sub New(ByVal homePage As String, ByVal email As String)
        MyBase.New()
        Me.ClientSize = New Size(324, 149)
        Dim lblName As New Label
        lblName.Font = New Font("Arial", 12.0!, FontStyle.Bold)
        lblName.Text = LORVATRO.Var.SharedVariables.ApplicationName
        lblName.SetBounds(12, 14, 300, 24)
        Dim lblVersion As New Label
        ' For major 2, minor 1 and build 345 this reads "Version 2.1 (build 345)".
        lblVersion.Text = "Version " & LORVATRO.Var.SharedVariables.VersionMajor() & "." & LORVATRO.Var.SharedVariables.VersionMinor() & " (build " & LORVATRO.Var.SharedVariables.Build() & ")"
        lblVersion.SetBounds(12, 42, 300, 20)
        lnkHomePage.Text = homePage
        lnkHomePage.SetBounds(12, 66, 300, 20)
        lnkEmail.Text = email
        lnkEmail.SetBounds(12, 90, 300, 20)
        Dim btnClose As New Button
        btnClose.Text = "Close"
        btnClose.DialogResult = DialogResult.Cancel
        btnClose.SetBounds(237, 118, 75, 23)
        Me.Controls.AddRange(New Control() {lblName, lblVersion, lnkHomePage, lnkEmail, btnClose})
        Me.CancelButton = btnClose
        Me.Caption = "About"
    End Sub

    Private Sub lnkHomePage_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkHomePage.LinkClicked
        System.Diagnostics.Process.Start(lnkHomePage.Text)
    End Sub

    Private Sub lnkEmail_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkEmail.LinkClicked
        ' The shown address gets "mailto:" in front, so the shell hands it to the default mail
        ' handler.
        System.Diagnostics.Process.Start("mailto:" & lnkEmail.Text)
    End Sub
End Class
