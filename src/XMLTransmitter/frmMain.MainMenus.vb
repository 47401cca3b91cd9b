' The event handlers in this partial form class connect the main menu, the right-click menus, the
' toolbar and some controls to form-wide routines such as CloseSend, CloseReceived, ClearInfo,
' clearProgress, ModifyH, OpenConfiguration and the licence dialogs. Several handlers only forward
' to another handler and pass Nothing for both sender and event args, so those targets must not
' read either argument. Shared state includes the send and received tab controls, whose selected
' tab is expected to hold an EPOrichtextBoxXML2 as its first control, and the header lists that
' are bound as DataSource to the header grids. Configuration loading copies a Configuration table
' and an optional HEADERS table into the connection controls. Responses can be written to a
' per-user folder and then opened by an external program or in a WebBrowser tab, and most errors
' are either swallowed or logged through AddInfoText with the "Alert" category.
Imports EPOXMLProtocolModuleSSL
Imports LORVATRO.UI
Imports System.IO

Partial Public Class frmMain
    Inherits LORVATRO.UI.frmUImain

#Region " Property"

#End Region

#Region " Controls "

    Private Sub txtURL_OnTextChangedLORVATRO(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim uri As String = RepairURI(txtURL.Caption) ' FULL URI
            Dim u As New Uri(uri)
            numPort.Value = u.Port

            If u.Scheme = "https" Then
                CertificateVisible(True)
            Else
                CertificateVisible(False)
            End If


            ' Parses the raw caption a second time. When that parse succeeds, its port replaces
            ' the one taken from the repaired URI. When it throws, for example for text with no
            ' scheme, the port from the repaired URI is kept.
            Try
                Dim rr As New Uri(txtURL.Caption)
                Dim myURI As New UriBuilder(rr)

                numPort.Value = myURI.Port
            Catch : End Try

            ' Runs only if the first parse succeeded. An unparsable URL leaves the panel as it
            ' was, because the outer Catch skips this line.
            Me.SplitContainer2.Panel2Collapsed = False
        Catch : End Try

    End Sub

    Private Sub numPort_OnTextChangedLORVATRO(ByVal sender As Object, ByVal e As System.EventArgs) Handles numPort.OnTextChangedLORVATRO

    End Sub
    Private Sub lblHeaders_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblHeaders.LinkClicked
        ModifyH()
    End Sub
    Private Sub txtDescriptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub comProtocol1_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs)
        tabControlSend.Refresh()
    End Sub
    Private Sub comMethod_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles comMethod.DropDownClosed
        tabControlSend.Refresh()
    End Sub
    Private Sub MenuItem12_Click_1(ByVal sender As Object, ByVal e As System.EventArgs)
        SendActivateKey()
    End Sub
    Private Sub MenuItem11_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ActivateSoft()
    End Sub

    ''' <summary>
    ''' Shows the registration dialog, built from the shared application name, email, licence name,
    ''' version numbers and working directory (the working directory is passed twice). The dialog
    ''' result is not checked, so SetMyNAME refreshes the displayed name even when the dialog is
    ''' cancelled.
    ''' </summary>
    Private Sub SendActivateKey()
        Dim myKey As DialogResult
        Dim frmRequestKey As New LORVATRO.Licence.frmRegistration(LORVATRO.Var.SharedVariables.ApplicationName, LORVATRO.Var.SharedVariables.WorkingDirectory, LORVATRO.Var.SharedVariables.email, LORVATRO.Var.SharedVariables.LicenceName, LORVATRO.Var.SharedVariables.VersionMajor, LORVATRO.Var.SharedVariables.VersionMinor, LORVATRO.Var.SharedVariables.WorkingDirectory)

        myKey = frmRequestKey.ShowDialog
        SetMyNAME()
    End Sub
    ''' <summary>
    ''' Same pattern as SendActivateKey, but with the activation-code dialog. SetMyNAME runs after
    ''' the dialog closes, whatever the outcome.
    ''' </summary>
    Private Sub ActivateSoft()
        Dim frmActivateCode As New LORVATRO.Licence.frmActivateCode(LORVATRO.Var.SharedVariables.LicenceName, LORVATRO.Var.SharedVariables.WorkingDirectory, LORVATRO.Var.SharedVariables.VersionMajor, LORVATRO.Var.SharedVariables.VersionMinor, LORVATRO.Var.SharedVariables.ApplicationName)

        frmActivateCode.ShowDialog()
        SetMyNAME()
    End Sub

#End Region

#Region " MAIN FORM Tool Bar"

#Region " Timeout "
    Private Sub numTimeout_OnTextChangedLORVATRO(ByVal sender As Object, ByVal e As System.EventArgs) Handles numTimeout.OnTextChangedLORVATRO
        Try

            ' Convert.ToInt32 throws for text that is not a number, and the Catch then resets the
            ' value to 10 and logs it. A value above 15032 is capped to 15032.
            If Convert.ToInt32(numTimeout.Value) > 15032 Then
                MessageBox.Show("Maximum allowed timeout is: 15032", LORVATRO.UI.msgboxLORVATRO.dlg.ALERT)
                numTimeout.Caption = 15032
            End If
        Catch

            ' Any failure, including a non-numeric entry, resets the caption to the default of 10
            ' and writes the error text to the info log.
            numTimeout.Caption = 10
            AddInfoText(Err.Description, Now, Now, "Alert")
        End Try
    End Sub
#End Region

#Region " BUTTON IMPORT WSDL "
    Private Sub btnImportWSDL_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImportWSDL.Load

    End Sub

#End Region

#End Region

#Region " MAIN MDI Menus"

#Region " Clear"

    Private Sub ClientSideToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClientSideToolStripMenuItem.Click
        CloseSend()
        clearProgress()
    End Sub
    Private Sub ServerSideToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ServerSideToolStripMenuItem.Click

        CloseReceived()
        rtxtReceivedHttpHeader.DataSource = Nothing
        clearProgress()
    End Sub
    Private Sub LogFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogFileToolStripMenuItem.Click
        ClearInfo()
        clearProgress()
    End Sub

    ''' <summary>
    ''' Clears the send side, the info log and the received side, empties the three aLORVATRO lists
    ''' and unbinds both header grids. Any exception ends the sequence silently, so the steps after
    ''' the failing one are not run.
    ''' </summary>
    Private Sub AllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllToolStripMenuItem.Click
        Try

            CloseSend()
            ClearInfo()
            CloseReceived()
            aLORVATRO_I.Clear()
            aLORVATRO_H.Clear()
            aLORVATRO_R.Clear()
            rtxtReceivedHttpHeader.DataSource = Nothing
            rtxtSendHttpHeader.DataSource = Nothing
            clearProgress()
        Catch exp As Exception

        End Try
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The tab named like tab__0 is never removed. Any other selected tab is disposed, and
        ' disposing a WinForms control also removes it from its parent's collection.
        If tabControlSend.SelectedTab.Name <> tab__0.Name Then
            tabControlSend.SelectedTab.Dispose()
        End If
    End Sub

#End Region

#Region " ADD /REMOVE"

    Private Sub MenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)

    End Sub
    Private Sub AddXMLFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddXMLFileToolStripMenuItem.Click

        OpenFile(Nothing, False)

    End Sub

    Private Sub RemoveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveToolStripMenuItem.Click
        If tabControlSend.SelectedTab.Name <> tab__0.Name Then
            tabControlSend.SelectedTab.Dispose()

        End If

    End Sub

#End Region

#Region " OPEN / SAVE "

    Private Sub OpenConfigurationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenConfigurationToolStripMenuItem.Click
        OpenConfigurationFileDialog()
    End Sub

    ''' <summary>
    ''' Picks the start folder in this order: the "savetxtConfig" setting first, then the last
    ''' folder used in this dialog. An error reading the setting counts as no setting.
    ''' </summary>
    Private Sub OpenConfigurationFileDialog()
        Dim fileName As String
        Dim whereSave As String

        Try
            whereSave = LORVATRO.config.options.returnValue("savetxtConfig", LocalSetting)

        Catch : whereSave = ""
        End Try

        ' If there is no defined folder then used last cecked 
        If whereSave.Length = 0 Then whereSave = OpenConfigurationFileDialogLastPath

        ' Nothing means the user cancelled. In that case the remembered folder is left unchanged
        ' and no configuration is opened.
        fileName = DLGopenConfig(dlgType.xml, whereSave)
        If fileName Is Nothing Then Exit Sub

        ' Save last locations
        OpenConfigurationFileDialogLastPath = Path.GetDirectoryName(fileName)
        ' Remembers only the folder, so after picking C:\cfg\a.xml the next dialog opens in
        ' C:\cfg.
        OpenConfiguration(fileName)
    End Sub
    Private Sub SaveConfigurationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveConfigurationToolStripMenuItem.Click
        ' Forwards to MenuItem9_Click with Nothing for both arguments.
        MenuItem9_Click(Nothing, Nothing)
    End Sub

#End Region

#Region "Send / Receive"

    Private Sub POSTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles POSTToolStripMenuItem.Click
        ' The three Send/Receive items forward to the existing POST, POST-all and GET handlers
        ' with Nothing arguments.
        menuPost_Click(Nothing, Nothing)
    End Sub
    Private Sub POSTAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles POSTAllToolStripMenuItem.Click
        menuPostAll_Click(Nothing, Nothing)
    End Sub
    Private Sub GETToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GETToolStripMenuItem.Click
        ToolStripMenuItem17_Click(Nothing, Nothing)
    End Sub
#End Region

#Region "Edit"
    Private Sub ModifySendHeadersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModifySendHeadersToolStripMenuItem.Click
        ModifyH()
    End Sub

#End Region

#Region " Tools"

    Private Sub ImportWSDLFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportWSDLFileToolStripMenuItem.Click
        ImportWSDLfile("", True)
    End Sub

    Private Sub BlankPageOnLeftSideToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlankPageOnLeftSideToolStripMenuItem.Click
        ' The left-side and right-side blank-page items differ only in this first argument: True
        ' for left, False for right.
        createBlankPage(True, "", Nothing, False, True, "")
    End Sub

    Private Sub BlankPageOnRightSideToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlankPageOnRightSideToolStripMenuItem.Click
        createBlankPage(False, "", Nothing, False, True, "")
    End Sub

    Private Sub SaveProgramLogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveProgramLogToolStripMenuItem.Click
        Dim fileName As String
        Dim whereSave As String

        Dim res As String
        Dim i As Integer

        Dim info As XMLTransmitter.cnet.LORVATROInfo
        res = ""

        Try
            ' When the "savetxtLog" setting cannot be read, Nothing is passed as the folder for
            ' the save dialog.
            whereSave = LORVATRO.config.options.returnValue("savetxtLog", LocalSetting)

        Catch : whereSave = Nothing
        End Try

        ' The default name includes the long date string of the current culture, so it can contain
        ' spaces or commas.
        fileName = DLGsave(dlgType.txt, whereSave, "log_program_" & Now.ToLongDateString & ".txt")
        If fileName Is Nothing Then Exit Sub

        info = New XMLTransmitter.cnet.LORVATROInfo ' Inngection of Info
        res = ""
        ' Builds one line per log row as Text, then SubItems 0 to 5, joined by ";" and ended with
        ' CRLF. In a ListView, SubItems(0) holds the item's own text, so each line begins with
        ' that value twice. Every row must have at least six subitems.
        For i = 0 To lstInfo.Items.Count - 1
            res = res & lstInfo.Items(i).Text

            res = res & ";" & lstInfo.Items(i).SubItems(0).Text
            res = res & ";" & lstInfo.Items(i).SubItems(1).Text
            res = res & ";" & lstInfo.Items(i).SubItems(2).Text
            res = res & ";" & lstInfo.Items(i).SubItems(3).Text
            res = res & ";" & lstInfo.Items(i).SubItems(4).Text
            res = res & ";" & lstInfo.Items(i).SubItems(5).Text
            res = res & vbCrLf
        Next

        Try
            ' StreamWriter(path) creates the file or overwrites it. Errors while writing are
            ' logged rather than shown.
            Dim strmWriter As New StreamWriter(fileName)
            strmWriter.Write(res)

            strmWriter.Close()

        Catch
            AddInfoText(Err.Description, Now, Now, "Alert")
        End Try

    End Sub

#Region " Open xml  editor"
    ''' <summary>
    ''' A Nothing file name exits quietly. The name "clear", compared case-insensitively, marks a
    ''' tab with no loaded file and brings up an alert instead.
    ''' </summary>
    Private Sub OpenXMLEditor(ByVal FileName As String, ByVal ComponentName As String)
        Dim XMLEditor As String = Nothing

        Try
            XMLEditor = LORVATRO.config.options.returnValue("saveTxtXMLeditor", LocalSetting)
            If FileName Is Nothing Then Exit Sub

            If UCase(FileName) = UCase("clear") Then
                MessageBox.Show("No file was loaded.", LORVATRO.UI.msgboxLORVATRO.dlg.ALERT)
                Exit Sub
            End If

            ' When the "saveChboxUseRegister" setting is true, the configured editor is started
            ' with the file path in quotes so that paths with spaces stay one argument. Otherwise
            ' the file opens through its shell association.
            If LORVATRO.config.options.returnValue("saveChboxUseRegister", LocalSetting) Then
                Process.Start(XMLEditor, """" & FileName & """")
            Else
                Process.Start(FileName)
            End If
        Catch
            ' Any earlier failure, including a failure to read the settings or to start the
            ' editor, falls back to opening the file by association. If that also fails, a warning
            ' message-box object is built with the error text.
            Try
                Process.Start(FileName)
            Catch
                Dim frmError As New LORVATRO.UI.msgboxLORVATRO(LORVATRO.UI.msgboxLORVATRO.dlg.WARNING, Err.Description, LORVATRO.Var.SharedVariables.ApplicationName, "", "")

            End Try
        End Try
    End Sub
#End Region

    Private Sub OpenXMLEditorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim XMLFileName As String = Nothing

        Try
            Dim TC As TagControlClass
            ' Reads the file name from the selected send tab's Tag. A Tag that is missing or of
            ' another type raises an exception here, which is swallowed, and the method then exits
            ' without opening anything.
            TC = CType(tabControlSend.SelectedTab.Tag, TagControlClass)
            XMLFileName = TC.FileName

        Catch ex As Exception
        End Try
        If XMLFileName Is Nothing Then
            Exit Sub
        End If

        OpenXMLEditor(XMLFileName, tabControlSend.SelectedTab.Controls(0).Name)
    End Sub

#Region " Exit "
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        CloseApp()
    End Sub
#End Region

#Region " Settings "

    Private Sub DefaultSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultSettingsToolStripMenuItem.Click
        Dim choice As MsgBoxResult

        ' The options dialog gets the inverse of the Shareware flag.
        Dim Options As New LORVATRO.config.frmOptionXMLTransmitter(Not LORVATRO.Var.SharedVariables.Shareware)
        choice = Options.ShowDialog()

        ' DialogResult.OK and MsgBoxResult.Ok share the value 1, so this comparison matches an OK
        ' close. OpenPrograms then reloads with the new settings.
        If choice = MsgBoxResult.Ok Then
            OpenPrograms()
        End If

    End Sub

#End Region

#Region " Tools "
    Private Sub ViewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewToolStripMenuItem.Click
        btnView_Click(Nothing, Nothing)
    End Sub

    Private Sub TemplatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TemplatesToolStripMenuItem.Click
        OpenTemplate()
    End Sub

#End Region

#Region " Help "

    Private Sub HTTPStatusCodeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HTTPStatusCodeToolStripMenuItem.Click
        Dim frmHTTPStatus As New frmStatusCode

        frmHTTPStatus.ShowDialog()
    End Sub

#Region " Send Feedback "
    Private Sub SendFeedbackToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendFeedbackToolStripMenuItem.Click
        Dim frmFeedback As New LORVATRO.Licence.frmFeedBack("feedback@example.com", LORVATRO.Var.SharedVariables.WorkingDirectory)

        frmFeedback.ShowDialog()
    End Sub

#End Region
#End Region

#Region " License "

    ' license agrements...
    Private Sub LicenseAgreementToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LicenseAgreementToolStripMenuItem.Click
        Try
            ' The file name is appended directly to ApplicationDir, so that path must end with a
            ' separator. The PDF opens in the program registered for it, and any error appears as
            ' a critical message.
            System.Diagnostics.Process.Start(LORVATRO.Var.SharedVariables.ApplicationDir & "License.pdf")
        Catch
            MessageBox.Show(Err.Description, LORVATRO.UI.msgboxLORVATRO.dlg.CRITICAL)
        End Try

    End Sub

    Private Sub EnterLicenseCodeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnterLicenseCodeToolStripMenuItem.Click
        Dim myKey As MsgBoxResult
        Dim frmRequestKey As New LORVATRO.Licence.frmRegistrationCode(LORVATRO.Var.SharedVariables.LicenceName, LORVATRO.Var.SharedVariables.WorkingDirectory, LORVATRO.Var.SharedVariables.VersionMajor, LORVATRO.Var.SharedVariables.VersionMinor, LORVATRO.Var.SharedVariables.ApplicationName)

        myKey = frmRequestKey.ShowDialog
        ' Only an OK close continues to the registration dialog. SendActivateKey already calls
        ' SetMyNAME, so on this path the name is refreshed twice.
        If myKey = MsgBoxResult.Ok Then
            SendActivateKey()
            SetMyNAME()
        End If

    End Sub

    Private Sub RequestActivationCodeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RequestActivationCodeToolStripMenuItem.Click
        SendActivateKey()
    End Sub

    Private Sub EnterActivationCodeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnterActivationCodeToolStripMenuItem.Click
        ActivateSoft()
    End Sub
#End Region

#Region " Help "
    Private Sub HelpToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem1.Click
        Try
            ' Same approach as the licence PDF: a file in ApplicationDir is opened by association,
            ' and errors appear as a critical message.
            System.Diagnostics.Process.Start(LORVATRO.Var.SharedVariables.ApplicationDir & "XML_Transmitter.pdf")
        Catch
            MessageBox.Show(Err.Description, LORVATRO.UI.msgboxLORVATRO.dlg.CRITICAL)
        End Try
    End Sub
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Dim frmAbout As New frmAbout2(LORVATRO.Var.SharedVariables.HomePage, LORVATRO.Var.SharedVariables.email)

        frmAbout.ShowDialog()
    End Sub
#End Region

#End Region

#End Region

#Region " MAIN RIGHT Click Menus"

#Region " Clear "
    Private Sub ClientSideToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClientSideToolStripMenuItem1.Click
        CloseSend()
        clearProgress()
    End Sub

    Private Sub ClearToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearToolStripMenuItem.Click

    End Sub

    Private Sub ServeSideToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ServeSideToolStripMenuItem.Click
        CloseReceived()
        rtxtReceivedHttpHeader.DataSource = Nothing
        clearProgress()
    End Sub

    Private Sub LogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogToolStripMenuItem.Click
        ClearInfo()
        clearProgress()
    End Sub

    ''' <summary>
    ''' Unlike the main-menu "All" item, this one leaves the three aLORVATRO lists and the send
    ''' header grid untouched. It also runs without a Try block.
    ''' </summary>
    Private Sub AllToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllToolStripMenuItem1.Click
        CloseSend()
        ClearInfo()
        CloseReceived()
        rtxtReceivedHttpHeader.DataSource = Nothing
        clearProgress()
    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Toggles XSLT display on the first control of the selected send tab and colours the button
    ''' red while XSLT is on, or back to the light blue (203, 219, 234) when off. If that control is
    ''' not an EPOrichtextBoxXML2, the implicit conversion throws and the error is logged.
    ''' </summary>
    Private Sub btnStyleSheet_myClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStyleSheet.myClick
        Try
            Dim rtbx As EPOrichtextBoxXML2

            rtbx = tabControlSend.SelectedTab.Controls(0)
            rtbx.XSLT = Not rtbx.XSLT

            If rtbx.XSLT Then
                btnStyleSheet.Color = Color.Red

            Else
                btnStyleSheet.Color = Color.FromArgb(203, 219, 234)

            End If


        Catch
            AddInfoText(Err.Description, Now, Now, "Alert")

        End Try
    End Sub

    ''' <summary>
    ''' Same toggle for the received tab. The button colour is not changed here.
    ''' </summary>
    Private Sub EpObutton1_myClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStyleSheetReceived.myClick
        Try
            Dim rtbx As EPOrichtextBoxXML2

            rtbx = tabControlReceived.SelectedTab.Controls(0)
            rtbx.XSLT = Not rtbx.XSLT


        Catch
            AddInfoText(Err.Description, Now, Now, "Alert")

        End Try
    End Sub

    ''' <summary>
    ''' Menu equivalent of the received-side toggle. It acts on tabControlReceived.
    ''' </summary>
    Private Sub ShowHideXSLTToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowHideXSLTToolStripMenuItem1.Click
        Try
            Dim rtbx As EPOrichtextBoxXML2

            rtbx = tabControlReceived.SelectedTab.Controls(0)
            rtbx.XSLT = Not rtbx.XSLT

        Catch
            AddInfoText(Err.Description, Now, Now, "Alert")

        End Try
    End Sub

    ''' <summary>
    ''' Menu equivalent of the send-side toggle. It leaves btnStyleSheet's colour as it is.
    ''' </summary>
    Private Sub ShowHideXSLTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowHideXSLTToolStripMenuItem.Click
        Try

            Dim rtbx As EPOrichtextBoxXML2

            rtbx = tabControlSend.SelectedTab.Controls(0)
            rtbx.XSLT = Not rtbx.XSLT

        Catch
            AddInfoText(Err.Description, Now, Now, "Alert")

        End Try
    End Sub

    ''' <summary>
    ''' Chooses the client XSD display from the XML type of the newly selected send tab: True only
    ''' for RPC. Tabs whose first control is not an EPOrichtextBoxXML2 throw on the cast and are
    ''' ignored.
    ''' </summary>
    Private Sub tabControlSend_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabControlSend.SelectedIndexChanged
        Try
            ' Send
            Dim rText As EPOrichtextBoxXML2 = CType(tabControlSend.TabPages(tabControlSend.SelectedIndex).Controls(0), EPOrichtextBoxXML2)

            If rText.eXMLType = LORVATRO.UI.xmlType.RPC Then
                ShowClientXSD(True)
            Else
                ShowClientXSD(False)
            End If

        Catch ex As Exception
        End Try

    End Sub
    Private Sub ShowClientXSD(ByVal Display As Boolean)

    End Sub

    Private Sub ShowServerXSD(ByVal Display As Boolean)

    End Sub

#Region " Open Config file"
    ''' <summary>
    ''' Load config file from XML file. Open Configuration
    ''' </summary>
    ''' <param name="fFileName"></param>
    ''' <remarks></remarks>
    Private Sub LoadFromConfigurationFile(ByVal fFileName As String)
        ' A Nothing argument loads nothing.
        If fFileName Is Nothing Then Exit Sub

        Dim fCFile As String

        ' When the given path does not exist, the same base name is looked up as
        ' WorkingDirectory\Config\config_<name>.xml. For a missing "D:\x\config_test.xml", this
        ' first builds "config_config_test.xml", and the Replace turns it into "config_test.xml".
        If File.Exists(fFileName) = False Then
            fCFile = LORVATRO.Var.SharedVariables.WorkingDirectory & "Config\" & "config_" & System.IO.Path.GetFileNameWithoutExtension(fFileName) & ".xml"
            fCFile = fCFile.Replace("config_config_", "config_")
        Else
            fCFile = fFileName
        End If

        ' If neither path exists, the method returns without a message.
        If File.Exists(fCFile) Then
            Dim myds As DataSet

            ' Read XML file
            Try
                myds = GetTable(fCFile)
            Catch
                AddInfoText(Err.Description, Now, Now, "Alert")
                Exit Sub
            End Try

            Dim dtConfig As DataTable
            dtConfig = myds.Tables("Configuration")
            ' A file without a Configuration table is treated as the wrong kind of file, and the
            ' method exits before any control is changed.
            If dtConfig Is Nothing Then Exit Sub ' Wrong file loaded. EXIT

            Dim datarow As DataRow
            Dim Timeout As String

            With dtConfig ' Read data from XML file
                ' Only the first row is read, so the table needs at least one row. Lookups use
                ' upper-cased names such as "LOGIN", which still match "Login" because
                ' DataColumnCollection falls back to a case-insensitive match.
                datarow = dtConfig.Rows(0)

                If Not .Columns.Contains("Login") Then Exit Sub

                txtUsername.Text = CStr(datarow(UCase("Login")))
                ' The stored password is passed through myCode.makeCode in Decode mode before it
                ' is shown.
                txtPassword.Text = LORVATRO.Secure.myCode.makeCode(CStr(datarow(UCase("Password"))), LORVATRO.Secure.myCode.enm.Decode)
                txtURL.Text = CStr(datarow(UCase("URL")))

                Try
                    ' The certificate column is optional. When it is missing or unreadable, the
                    ' file name becomes an empty string.
                    txtCertificate.FileName = CStr(datarow(UCase("Certifikate")))


                Catch
                    txtCertificate.FileName = ""
                End Try
                Try
                    ' The OpenWith column is also optional. If it cannot be read, the current
                    ' selection stays.
                    ComboBoxOpenResponseIn.SelectedItem = CStr(datarow(UCase("OpenWith")))


                Catch ex As Exception

                End Try

                ' An empty timeout becomes 10. The Port column, unlike the optional columns, has
                ' no fallback, so a missing or non-numeric port stops the load with an exception.
                Timeout = datarow(UCase("Timeout"))
                If Timeout = "" Then Timeout = 10
                numTimeout.Value = CInt(Timeout) ' Timeout
                numPort.Value = CInt(datarow(UCase("Port"))) ' Port


                Try
                    ' A missing or unconvertible Mode falls back to HTTP_POST_GET.
                    Mode = datarow("Mode") ' Mode - HTTP
                Catch
                    Mode = eMode.HTTP_POST_GET
                End Try

            End With

            Dim dv As Data.DataRow

            'SEND HEADERS
            If myds.Tables.Contains("HEADERS") Then
                Dim dtH As DataTable

                dtH = myds.Tables("HEADERS")
                ' The grid is unbound before aLORVATRO_H is cleared and refilled, then bound again
                ' afterwards so that it shows the new list.
                rtxtSendHttpHeader.DataSource = Nothing
                aLORVATRO_H.Clear()

                For i As Integer = 0 To dtH.Rows.Count - 1
                    With dtH
                        dv = .Rows(i)

                        ' A header row whose Name or Value cannot be read is logged and skipped.
                        ' The remaining rows are still added.
                        Try
                            Dim o As New HTTPheaders ' HTTP headers
                            o.Name = CStr(dv("Name"))
                            o.Value = CStr(dv("Value"))
                            aLORVATRO_H.Add(o)
                        Catch
                            AddInfoText(Err.Description, Now, Now, "Alert")

                        End Try

                    End With
                Next
                rtxtSendHttpHeader.DataSource = aLORVATRO_H

            End If
        End If
    End Sub
#End Region

#Region " Open Response in External program"

    Private Function GetWorkingDirectory() As String
        ' Files are written into AppData\LORVATROConsulting\XMLTransmitter\XML\. The trailing
        ' backslash is needed because file names are appended directly. The folder is not created
        ' here.
        Dim myDirectoryName As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        Dim myfolder As String = myDirectoryName & "\LORVATROConsulting"

        myDirectoryName = myDirectoryName & "\LORVATROConsulting\XMLTransmitter\XML\"

        Return myDirectoryName
    End Function

    ''' <summary>
    ''' The combobox choice decides the target. "XML Transmitter" keeps the response inside the
    ''' program, so no file is written and nothing is launched.
    ''' </summary>
    Private Sub OpenInExternalProgram(ByVal ResponseText As String)
        Dim fileName As String = ""
        Dim ExternalProgram As String

        ExternalProgram = CStr(ComboBoxOpenResponseIn.SelectedItem)


        If ExternalProgram = "XML Transmitter" Then
            Exit Sub ' No external program to open
        End If

        Try


            ' A new GUID names each file, so each response gets its own file in the folder and no
            ' earlier one is overwritten.
            Dim myguid As Guid = Guid.NewGuid()

            Dim guidresult As String = myguid.ToString()

            ' The extension comes from a case-insensitive content check. "<?xml version" anywhere
            ' gives .xml. Otherwise, both "<body>" and "<head>" give .html, as in
            ' "<html><head></head><body>hi</body></html>", while a tag with attributes such as
            ' "<body class=x>" does not match. Anything else gives .txt.
            If ResponseText.ToUpper.IndexOf("<?XML VERSION") > -1 Then
                fileName = GetWorkingDirectory() & guidresult & ".xml"

            ElseIf ResponseText.ToUpper().IndexOf("<BODY>") > -1 AndAlso ResponseText.ToUpper().IndexOf("<HEAD>") > -1 Then
                fileName = GetWorkingDirectory() & guidresult & ".html"

            Else
                fileName = GetWorkingDirectory() & guidresult & ".txt"

            End If

            ' The file is written before the program check below, so an empty selection still
            ' leaves a file behind. If the folder does not exist, the write throws and the outer
            ' Catch drops the whole operation silently.
            Dim strmWriter As New StreamWriter(fileName)
            strmWriter.Write(ResponseText)

            strmWriter.Close()

            ' "Web browser" shows the saved file in a new tab inside the program instead of
            ' starting an outside process.
            If ExternalProgram = "Web browser" Then
                OpenResponseInWebBrowser(fileName)
                Exit Sub
            End If

            If ExternalProgram.Length = 0 Then
                MessageBox.Show("Please select external program to open.", LORVATRO.UI.msgboxLORVATRO.dlg.CRITICAL)
            Else
                ' The selected entry is used as the executable path, and the file path is quoted
                ' so that it stays one argument.
                Process.Start(ExternalProgram, """" & fileName & """")
            End If

        Catch
        End Try

    End Sub
    ''' <summary>
    ''' A Uri built from an absolute local path is a file URI, which the WebBrowser loads directly.
    ''' Each call adds a new tab, named and titled with the current URL caption, and selects it.
    ''' </summary>
    Private Sub OpenResponseInWebBrowser(ByVal fileName As String)


        Dim tp As New TabPage()
        Dim webBrowse As New WebBrowser()
        Dim source As New Uri(fileName)

        webBrowse.Url = source
        tp.Controls.Add(webBrowse)

        tp.Controls(0).Dock = DockStyle.Fill
        tp.Name = txtURL.Caption
        tp.Text = txtURL.Caption

        tabControlReceived.TabPages.Add(tp)
        tabControlReceived.SelectedTab = tp

    End Sub

#End Region

End Class
