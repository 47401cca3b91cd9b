' Persists the form's settings and last configuration when it closes, sends saved request files to
' the entered URL and manages the send and received tab pages and header grids. On closing, the
' options and a zipped copy of the configuration are written first. The Finally block then removes
' log files, temporary config files and temp directories, and exits the application whatever
' happened earlier. Sending reads each request file, converts text content and passes it, with the
' shared header list aLORVATRO_H, to a ProtocolThread running on its own thread. Replies come back
' through GetThreadCompleted. The send and received header grids are bound to the ArrayLists
' aLORVATRO_H and aLORVATRO_R and sized by half-width formulas.
Imports LORVATRO.UI.ClassSharedFunctions

Imports System.Xml

Imports System.Threading
Imports System.Net.Sockets
Imports System.IO
Imports LORVATRO.Var.SharedVariables
Imports LORVATRO.Var
Imports EPOOSSL
Imports EPOXMLProtocolModuleSSL
Imports LORVATRO.UI

Partial Public Class frmMain : Inherits LORVATRO.UI.frmUImain


#Region "New code"

    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            'Options
            LORVATRO.config.options.saveValue("savetxtlastURL", txtURL.Text, WorkingDirectory)
            ' Each option is written through saveValue into WorkingDirectory. The password goes
            ' through makeCode with Encode before it is stored, so it is not saved as typed.
            LORVATRO.config.options.saveValue("savetxtPort", numPort.Value, WorkingDirectory)
            LORVATRO.config.options.saveValue("savetxtPassword", LORVATRO.Secure.myCode.makeCode(txtPassword.Text, LORVATRO.Secure.myCode.enm.Encode), WorkingDirectory)
            LORVATRO.config.options.saveValue("savetxtLogin", txtUsername.Text, WorkingDirectory)
            Try
                ' If converting Mode to a string throws, HTTP_POST_GET is stored instead and the
                ' error is logged, so the remaining saves still run.
                LORVATRO.config.options.saveValue("saveMode", CStr(Mode), WorkingDirectory)
            Catch
                LORVATRO.config.options.saveValue("saveMode", CStr(eMode.HTTP_POST_GET), WorkingDirectory)
                AddInfoText(Err.Description, Now, Now, "Alert")
            End Try
            Dim config As LORVATRO.Storage.Configuration
            Dim fileConfig As String = WorkingDirectory & "config\config_last.xml"
            Dim zipConfig As String = WorkingDirectory & "config\config_last.zip"
            ' The XML must be written before the zip step, because StoreConfigurationIntoZipFile
            ' is given that same file path to pack.
            SaveConfiguration(fileConfig, False)
            config = New LORVATRO.Storage.Configuration
            config.StoreConfigurationIntoZipFile(zipConfig, fileConfig)

        Catch
            LORVATRO.UI.MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.Asterisk)
        Finally
            Dim sFile As String
            Dim dir As String
            Try
                ' Files are deleted one by one, each in its own Try, so one locked file does not
                ' stop the rest. Directory.Delete below is non-recursive and only succeeds once
                ' the folder is empty; its failure is ignored.
                dir = WorkingDirectory & "XML\" & LogDirectory
                For Each sFile In Directory.GetFiles(dir)
                    Try
                        File.Delete(sFile)
                    Catch
                    End Try
                Next
            Catch ex As Exception
            End Try
            Try
                Directory.Delete(dir)
            Catch ex As Exception
            End Try
            Try
                dir = WorkingDirectory & "\config\"
                For Each sFile In Directory.GetFiles(dir)
                    Try
                        ' Only files named OPTIONS or CONFIG_LAST, compared case-insensitively and
                        ' with any extension, survive. For example, config_last.zip and
                        ' options.xml are kept, while config_1.xml is removed.
                        If Path.GetFileNameWithoutExtension(sFile).ToUpper <> "OPTIONS" And Path.GetFileNameWithoutExtension(sFile).ToUpper <> "CONFIG_LAST" Then
                            File.Delete(sFile)
                        End If
                    Catch
                    End Try
                Next
            Catch ex As Exception
            End Try

            'Delete TempPath directories
            Try
                ' The entries in aTempPath are deleted in order with non-recursive
                ' Directory.Delete. The first exception ends the whole loop, so later entries stay
                ' on disk.
                For i As Integer = 0 To aTempPath.Count - 1
                    Directory.Delete(CStr(aTempPath(i)))
                Next
            Catch ex As Exception
            End Try

            ' This runs in Finally, so the application exits even when saving the settings or the
            ' configuration failed. Exit raises Closing again, so this handler is removed first.
            RemoveHandler Me.Closing, AddressOf frmMain_Closing
            System.Windows.Forms.Application.Exit()
        End Try
    End Sub

    Private Sub SendFile(ByVal filePath As String, ByVal j As Integer, ByVal createTabs As Boolean, ByVal bStore As Boolean)
        Dim MyREAD As StreamReader = Nothing
        Dim retData As String
        Dim bIsText As Boolean

        ' OpenStatus drives the busy picture. DoEvents lets it repaint before the file is read on
        ' the UI thread.
        OpenStatus = True
        PictureBox1.Visible = OpenStatus
        System.Windows.Forms.Application.DoEvents()

        If Not File.Exists(filePath) Then
            ' A missing file only logs a message and clears the busy flag; nothing is sent.
            AddInfoText(filePath & " not exists", Date.Now, Date.Now, CStr(False))
            OpenStatus = False
        Else
            If bStore Then
                ' When bStore is set, the configuration is saved with this file attached before
                ' the send starts.
                SaveConfigurationWithFileAtachment(filePath)
            End If
            Try
                MyREAD = New StreamReader(filePath)
                retData = MyREAD.ReadToEnd
                MyREAD.Close()

                ' Only files detected as text are passed through ConvertToHTML_. bIsText also goes
                ' to the thread, so it knows which form the content is in.
                bIsText = LORVATRO.Var.Utils.FindFileTypeIsText(filePath)
                If bIsText Then
                    retData = ConvertToHTML_(retData)
                End If

                Dim x As Boolean = True
                Dim CertificateFile As String = Nothing
                ' A certificate file is passed only when the URL starts with lowercase "https";
                ' for other URLs it stays Nothing.
                If txtURL.Caption.StartsWith("https") Then CertificateFile = txtCertificate.FileName
                ' The thread receives the current header list, the content, pMethod and the
                ' callback. SendFile returns right after Start, so any result arrives later
                ' through GetThreadCompleted, not here.
                Dim P As New ProtocolThread(Me, txtUsername.Caption, txtPassword.Caption, txtURL.Caption, CInt(numTimeout.Caption), useFireWall, CertificateFile, aLORVATRO_H, Now, x, retData, pMethod, bIsText, filePath, Nothing, AddressOf GetThreadCompleted)
                Dim th As New Thread(AddressOf P.BeginProcessingPOST)
                th.Name = txtURL.Caption
                th.Start()
            Catch
                ' If the read failed, the reader is closed here. The error is then shown, logged
                ' and the busy flag cleared.
                If MyREAD IsNot Nothing Then MyREAD.Close()
                LORVATRO.UI.MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.Exclamation)
                AddInfoText(Err.Description, Now, Now, "Alert")
                OpenStatus = False
            End Try
        End If
    End Sub


    Private Sub Send(ByVal all As Boolean, ByVal createTabs As Boolean, ByVal bStore As Boolean)
        Dim file As String

        Dim EditBoxClosed As Boolean = True
        Try
            ' Received headers from the previous exchange are cleared before any new request is
            ' started.
            aLORVATRO_R.Clear()
            txtURL.Text = txtURL.Text.Trim
            If all Then
                Dim uBound As Integer = (tabControlSend.TabPages.Count - 1)
                ' The loop starts at 1, so tab page 0 is never sent, and SendFile gets j - 1 as
                ' its index. prBarValue is the rounded share per tab; for example, 4 pages give
                ' 25.
                For j As Integer = 1 To uBound
                    prBarValue = CInt(Math.Round(100 / tabControlSend.TabPages.Count, 0))

                    Dim TC As TagControlClass
                    TC = CType(tabControlSend.TabPages(j).Tag, TagControlClass)
                    ' A tab without a Tag holds no saved request and is skipped.
                    If TC Is Nothing Then Continue For

                    file = TC.FileName
                    ' Each call starts its own thread without waiting, so requests from all tabs
                    ' run at the same time.
                    SendFile(file, j - 1, createTabs, bStore)
                Next
            Else
                prBarValue = 100

                Dim TC As TagControlClass
                TC = CType(tabControlSend.SelectedTab.Tag, TagControlClass)

                ' A tab without a Tag has never been saved, so the single send stops with a
                ' prompt.
                If TC Is Nothing Then
                    LORVATRO.UI.MessageBox.Show("Please save request first!", msgboxLORVATRO.dlg.Asterisk)
                    Return
                End If

                file = TC.FileName
                If file Is Nothing Then
                    LORVATRO.UI.MessageBox.Show("Please select a file to send.", msgboxLORVATRO.dlg.Asterisk)
                    Return
                End If

                SendFile(file, 0, createTabs, bStore)
            End If
            If Not EditBoxClosed Then txtURL.Text = txtURL.Text.Remove(txtURL.Text.Length - 1, 1)
        Catch ex As Exception
            LORVATRO.UI.MessageBox.Show(ex.Message, msgboxLORVATRO.dlg.Asterisk)
        End Try
    End Sub

    Private Sub CloseReceived()
        Try
            For j As Integer = (tabControlReceived.TabCount - 1) To 0 Step -1
                Try
                    ' This reads as (Not name = "received_tab__0") Or j > 0, so every page except
                    ' one named received_tab__0 at index 0 is disposed. The loop counts down
                    ' because disposing a page removes it and shifts the later indices.
                    If Not tabControlReceived.TabPages(j).Name = "received_tab__0" Or j > 0 Then
                        tabControlReceived.TabPages(j).Dispose()
                    End If
                Catch
                    Diagnostics.Debug.WriteLine(Err.Description)
                    AddInfoText(Err.Description, Now, Now, "Alert")
                End Try
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CloseSend()
        Try
            For j As Integer = (tabControlSend.TabCount - 1) To 0 Step -1
                Try
                    ' Same rule for the send tabs: only a page named tab__0 at index 0 is kept.
                    ' For example, with three pages, indices 2 and 1 are disposed.
                    If Not tabControlSend.TabPages(j).Name = "tab__0" Or j > 0 Then
                        tabControlSend.TabPages(j).Dispose()
                    End If
                Catch
                    Diagnostics.Debug.WriteLine(Err.Description)
                    AddInfoText(Err.Description, Now, Now, "Alert")
                End Try
            Next
        Catch ex As Exception
        End Try
    End Sub

    'Set up a received header

    Private Sub MakeHeaders_R(ByVal rank As Integer, ByVal myName As String, ByVal myValue As String)
        ' rank must be a valid index of Lorvatro_H.
        Lorvatro_H(rank) = New EPOXMLProtocolModuleSSL.HTTPheaders
        Lorvatro_H(rank).Name = myName
        Lorvatro_H(rank).Value = myValue

        ' The same object is stored in Lorvatro_H(rank) and added to aLORVATRO_R. Calling again
        ' with the same rank replaces the array slot, but the list keeps both objects.
        aLORVATRO_R.Add(Lorvatro_H(rank))
    End Sub

    Private Sub MakeHeaders_R_clear()
        Try
            aLORVATRO_R.Clear()
            ' DataSource is set to Nothing first so the grid rebinds to the same list object and
            ' shows its now-empty contents.
            rtxtReceivedHttpHeader.DataSource = Nothing
            rtxtReceivedHttpHeader.DataSource = aLORVATRO_R

        Catch
            Diagnostics.Debug.WriteLine(Err.Description)
            AddInfoText(Err.Description, Now, Now, "Alert")
        End Try
    End Sub

    Private Sub MakeHeaders_R_Look()
        Try
            Dim toSubstract As Integer = 11
            rtxtReceivedHttpHeader.DataSource = Nothing
            rtxtReceivedHttpHeader.DataSource = aLORVATRO_R

            Dim ColumnStyleRM As DataGridTextBoxColumn
            ' The shared EPOgrid.Style must be found under the name "ArrayList", because both
            ' column lookups below index the styles by that name.
            If Not rtxtReceivedHttpHeader.TableStyles.Contains("ArrayList") Then
                rtxtReceivedHttpHeader.TableStyles.Clear()
                rtxtReceivedHttpHeader.TableStyles.Add(LORVATRO.UI.EPOgrid.Style)
            End If

            ColumnStyleRM = CType(rtxtReceivedHttpHeader.TableStyles("ArrayList").GridColumnStyles(0), DataGridTextBoxColumn)
            If Not ColumnStyleRM Is Nothing Then
                ColumnStyleRM.HeaderText = "Name"
                If rtxtReceivedHttpHeader.VisibleScrollbar Then
                    ' The Name column gets half the width minus 11 and minus 100, and the Value
                    ' column gets half minus 11 plus 100. For a 600-pixel grid that gives 189 and
                    ' 389.
                    ColumnStyleRM.Width = CInt((rtxtReceivedHttpHeader.Width / 2) - toSubstract - 100)
                Else
                    ColumnStyleRM.Width = CInt((rtxtReceivedHttpHeader.Width / 2) - toSubstract - 100)
                End If
            End If

            ColumnStyleRM = CType(rtxtReceivedHttpHeader.TableStyles("ArrayList").GridColumnStyles(1), DataGridTextBoxColumn)
            If Not ColumnStyleRM Is Nothing Then
                ColumnStyleRM.HeaderText = "Value"
                If rtxtReceivedHttpHeader.VisibleScrollbar Then
                    ColumnStyleRM.Width = CInt((rtxtReceivedHttpHeader.Width / 2) - toSubstract + 100)
                Else
                    ColumnStyleRM.Width = CInt((rtxtReceivedHttpHeader.Width / 2) - toSubstract + 100)
                End If
            End If
            rtxtReceivedHttpHeader.Visible = True

        Catch
            Diagnostics.Debug.WriteLine(Err.Description)
            AddInfoText(Err.Description, Now, Now, "Alert")
        End Try
    End Sub

    'Set up all send headers
    Private Function MakeHeaders() As ArrayList
        Dim toSubstract As Integer = 11
        Dim ColumnStyleRM As DataGridTextBoxColumn

        ' An empty list is seeded with ContentType text/xml. This uses slot 1 of Lorvatro_H, so
        ' that array needs at least two elements.
        If aLORVATRO_H.Count = 0 Then
            ' Slot 1 of Lorvatro_H holds the default header object, which is shared with the list.
            Lorvatro_H(1) = New EPOXMLProtocolModuleSSL.HTTPheaders
            Lorvatro_H(1).Name = "ContentType"
            Lorvatro_H(1).Value = "text/xml"

            aLORVATRO_H.Add(Lorvatro_H(1))
        End If

        rtxtSendHttpHeader.DataSource = aLORVATRO_H
        ' Unlike the received grid, existing table styles are kept; the style is only added when
        ' none named "ArrayList" exists.
        If Not rtxtSendHttpHeader.TableStyles.Contains("ArrayList") Then rtxtSendHttpHeader.TableStyles.Add(LORVATRO.UI.EPOgrid.Style)
        ColumnStyleRM = CType(rtxtSendHttpHeader.TableStyles("ArrayList").GridColumnStyles(0), DataGridTextBoxColumn)
        If Not ColumnStyleRM Is Nothing Then
            ColumnStyleRM.HeaderText = "Name"
            If rtxtSendHttpHeader.VisibleScrollbar Then
                ' With a scrollbar, 11 pixels are taken from each column. For a 500-pixel grid
                ' that gives 139 and 339, or 150 and 350 without a scrollbar.
                ColumnStyleRM.Width = CInt((rtxtSendHttpHeader.Width / 2) - toSubstract - 100)
            Else
                ColumnStyleRM.Width = CInt((rtxtSendHttpHeader.Width / 2) - 100)
            End If
        End If

        ColumnStyleRM = CType(rtxtSendHttpHeader.TableStyles("ArrayList").GridColumnStyles(1), DataGridTextBoxColumn)
        If Not ColumnStyleRM Is Nothing Then
            ColumnStyleRM.HeaderText = "Value"
            If rtxtSendHttpHeader.VisibleScrollbar Then
                ColumnStyleRM.Width = CInt((rtxtSendHttpHeader.Width / 2) - toSubstract + 100)
            Else
                ColumnStyleRM.Width = CInt((rtxtSendHttpHeader.Width / 2) + 100)
            End If
        End If

        rtxtSendHttpHeader.Refresh()
        ' The same list object the grid is bound to is returned, so changes made by the caller
        ' show up in the grid.
        Return aLORVATRO_H
    End Function

    Private Sub AddHeader(ByVal name As String, ByVal value As String)
        Dim found As Boolean = False
        ' Every entry whose name matches is updated, because the loop does not stop at the first
        ' match. A new header is appended only when none matched.
        For i As Integer = 0 To aLORVATRO_H.Count - 1
            Dim e As EPOXMLProtocolModuleSSL.HTTPheaders

            e = CType(aLORVATRO_H(i), EPOXMLProtocolModuleSSL.HTTPheaders)
            If e.Name = name Then
                e.Value = value
                found = True
            End If
        Next

        If Not found Then
            Dim header As New EPOXMLProtocolModuleSSL.HTTPheaders
            header.Name = name
            header.Value = value
            aLORVATRO_H.Add(header)
        End If
        ' The grid is rebound through Nothing so an appended or changed header appears.
        rtxtSendHttpHeader.DataSource = Nothing
        rtxtSendHttpHeader.DataSource = aLORVATRO_H
    End Sub

    'Go to status code page
    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        ' The status code form is shown modally and blocks this form until it closes.
        Dim StatusCode As New frmStatusCode
        StatusCode.ShowDialog()
    End Sub

#End Region

    Private Sub btnMore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMore.myClick
        ' The repeat count is reset to 1 on every toggle. The ">>" state hides the repeat controls
        ' and fills the port from the URL.
        numRepeat.Value = CStr(1)
        If btnMore.Caption = ">>" Then
            btnMore.Caption = "<<"
            FindPort()
            lblRepeat.Visible = False
            numRepeat.Visible = False
        ElseIf btnMore.Caption = "<<" Then
            btnMore.Caption = ">>"
            lblRepeat.Visible = True
            numRepeat.Visible = True
        End If
    End Sub



    Private Sub FindPort()
        Try
            Dim uri As New Uri(txtURL.Text)
            numPort.Value = CStr(uri.Port)
        Catch
            AddInfoText(Err.Description, Now, Now, "Alert")
        End Try
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim file As String = DLGsave(frmMain.dlgType.xml, Nothing, Nothing)
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim file As String = DLGopen(frmMain.dlgType.xml, Nothing)
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim sPathForConfiguration As String
        Try
            ' Doubled backslashes in LocalSetting are collapsed to single ones, and the result is
            ' written back to the field.
            LocalSetting = LocalSetting.Replace("\\", "\")
            sPathForConfiguration = LORVATRO.config.options.returnValue("savetxtConfig", LocalSetting)
        Catch
            sPathForConfiguration = ""
        End Try

        ' If the stored "savetxtConfig" path is missing or unreadable, the folder last used in
        ' this dialog is offered instead.
        If sPathForConfiguration.Length = 0 Then sPathForConfiguration = OpenConfigurationFileDialogLastPath

        Dim sFile As String = DLGopenConfig(frmMain.dlgType.xml, sPathForConfiguration)
        ' Nothing means the dialog was cancelled, so no configuration is loaded.
        If sFile Is Nothing Then Exit Sub

        ' The chosen file's folder is remembered as the next fallback start folder.
        OpenConfigurationFileDialogLastPath = System.IO.Path.GetDirectoryName(sFile)
        OpenConfiguration(sFile)
    End Sub

    Private Sub CertificateVisible(ByVal show As Boolean)
        ' The certificate label and file box are shown or hidden together.
        lblCertificate.Visible = show
        txtCertificate.Visible = show
    End Sub

End Class
