' On load, the form reads the saved proxy settings and downloads a version text over HTTP. It
' shows that text and takes the number after "build" as the latest build. That number is compared
' with the build passed to the constructor, and the download link is enabled only when the remote
' build is higher.
Imports LORVATRO.config
Imports LORVATRO.UI
Imports LORVATRO.Var
Imports EPOXMLProtocolModuleSSL

Public Class frmAboutLastVersion
    Inherits frmUI
    ''' <summary>
    ''' Build of the running program; Load compares the remote build against it, so it must be set
    ''' before the form is shown.
    ''' </summary>
    Dim pbuild As Integer
    Public Sub New(ByVal build As Integer)
        InitializeComponent()
        pbuild = build
    End Sub
    Private Sub btnClose_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.myClick
        Me.Close()
    End Sub
    Private Sub frmAboutNewVersion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim oHttp As New HTTP
        Dim headervaluesIN As New ArrayList
        Dim headervaluesOUT As New ArrayList
        Dim useProxy As Boolean
        Dim proxyPassword, proxyUsername, firehost, strData As String
        Dim latestBuild As Integer
        ' Proxy user, password and host are read from the options in the working directory and
        ' passed to GetData together with the proxy flag.
        proxyUsername = LORVATRO.config.options.returnValue("savetxtproxyUser", Var.SharedVariables.WorkingDirectory)
        Try
            ' A flag that was never saved reads as "" and means no proxy.
            useProxy = Convert.ToBoolean(LORVATRO.config.options.returnValue("saveChboxUseFireWall", Var.SharedVariables.WorkingDirectory))
        Catch
            useProxy = False
        End Try
        proxyPassword = LORVATRO.config.options.returnValue("savetxtproxyPass", Var.SharedVariables.WorkingDirectory)
        firehost = LORVATRO.config.options.returnValue("savetxtfireHost", Var.SharedVariables.WorkingDirectory)
        strData = oHttp.GetData("http://www.vendor.example/myLastVersion.php", "", "", 10, headervaluesIN, "GET", headervaluesOUT, False, Nothing, useProxy, firehost, proxyUsername, proxyPassword)
        ' The raw reply is shown before parsing, so it stays visible even when the build cannot be
        ' read.
        txtLastVersion.Text = strData
        Try
            ' Skips "build" plus one separator character. For "Version 2.1 build 345", IndexOf
            ' gives 12 and the text from 18 is "345", so latestBuild is 345. A missing marker, a null
            ' reply or a non-numeric tail throws: the check failed, and the user is told so.
            latestBuild = strData.Substring(strData.IndexOf("build") + 6)
        Catch ex As Exception
            lblDownload.Enabled = False
            LORVATRO.UI.MessageBox.Show("The latest version could not be read.", LORVATRO.UI.msgboxLORVATRO.dlg.Warning)
            Exit Sub
        End Try
        ' Equal builds count as current: with pbuild 345 and a reply ending "build 345", the link
        ' stays disabled.
        If pbuild < latestBuild Then
            lblDownload.Enabled = True
            LORVATRO.UI.MessageBox.Show("There is a new build of the current version.", LORVATRO.UI.msgboxLORVATRO.dlg.OK)
        Else
            lblDownload.Enabled = False
            LORVATRO.UI.MessageBox.Show("You have the latest version.", LORVATRO.UI.msgboxLORVATRO.dlg.OK)
        End If
    End Sub

    Private Sub lblDownload_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblDownload.LinkClicked
        ' Opens whatever the label text holds with its default handler.
        System.Diagnostics.Process.Start(lblDownload.Text)
    End Sub
End Class
