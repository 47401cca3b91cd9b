' Holds the main form's handlers for loading, editing request and response tabs, importing WSDL
' templates, adjusting the URL port and writing the whole session to a configuration file.
' SaveConfiguration is the core: it builds a DataSet named Store with one Configuration row, then
' HEADERS and OPTIONS tables, and writes it as XML. Each request and response tab is also saved to
' its own file during that pass, and the table records those paths. The shared header list
' aLORVATRO_H is edited here by the text-change, WSDL import and save paths. Each edit is followed
' by rebinding it to rtxtSendHttpHeader.
Imports System.ComponentModel
Imports System.IO
Imports System.Xml
Imports LORVATRO.XMLfunc
Imports LORVATRO.UI
Imports LORVATRO.UI.SharedClassClasses
Imports LORVATRO.options
Imports LORVATRO.Storage
Imports Var
Imports LORVATRO.WS2
Imports EPOXMLProtocolModuleSSL


Partial Public Class frmMain
    Inherits LORVATRO.UI.frmUImain


#Region " Windows Form Designer generated code "


#End Region

#Region "LOAD"


    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The left panel is shown only in the freeware build. The response viewer choice and
        ' program label are locked in the shareware build.
        SplitContainerMain.Panel1Collapsed = Not SharedVariables.Freeware

        ComboBoxOpenResponseIn.Enabled = Not SharedVariables.Shareware
        EpOlabelProgram.Enabled = Not SharedVariables.Shareware

        ' An empty timeout caption falls back to 10 so later reads of the timeout have a value.
        If numTimeout.Caption = "" Or numTimeout.Caption Is Nothing Then
            numTimeout.Caption = "10"
        End If

        ' Pending window messages are processed before the splitter is sized and frmStart is
        ' closed.
        Application.DoEvents()

        SplitContainerMain.SplitterDistance = SplitContainerMain.Panel1MinSize

        frmStart.Close()

        ' pLastTab remembers a working tab. If tab__0 is selected, the second page is used
        ' instead, and only when one exists.
        If tabControlSend.SelectedTab.Name <> tab__0.Name Then
            pLastTab = tabControlSend.SelectedTab
        Else
            If tabControlSend.TabPages.Count > 1 Then
                pLastTab = tabControlSend.TabPages(1)
            End If

        End If

    End Sub


    Private Sub StatusClosed(ByVal trust As String)
    End Sub


#End Region

#Region "HEADER"


    Private Sub MakeHeaders_R_Blank()
        ' Resets the received-headers list to a single blank name/value row.
        aLORVATRO_R.Clear()

        Dim Temp As HTTPheaders

        Temp = New HTTPheaders
        Temp.Name = ""
        Temp.Value = ""

        aLORVATRO_R.Add(Temp)

        ' The grid is bound to the same list object, so the DataSource is cleared first to force
        ' it to pick up the changed contents.
        rtxtReceivedHttpHeader.DataSource = Nothing
        rtxtReceivedHttpHeader.DataSource = aLORVATRO_R

        MakeHeaders_R_Look()

    End Sub

#End Region


#Region "Menu Open XML List"


    Private Sub rtxtSend_XSLTChangedLORVATRO(ByVal State As Boolean)
        ' A true state paints the style sheet button red. Otherwise it gets the default light blue
        ' colour.
        If State Then
            btnStyleSheet.Color = Color.Red
        Else
            btnStyleSheet.Color = Color.FromArgb(203, 219, 234)

        End If

        btnStyleSheet.Refresh()
    End Sub


    Private Sub rtxtSend_TextChanged(ByVal e As System.EventArgs, ByVal newText As String)
        ' Skips the Directory tab and any tab whose title already ends with an asterisk, so the
        ' dirty marker is added once per tab.
        If Not (tabControlSend.SelectedTab.Text.Trim = "Directory" OrElse (tabControlSend.SelectedTab.Text.EndsWith("*"))) Then
            ' The change flag lets one call pass without marking the tab dirty: it is set back to
            ' True at the end of every call. Code that loads text can set it to False first so the
            ' load does not count as an edit.
            If change Then
                Dim SelectedTabPage As TabPage
                SelectedTabPage = tabControlSend.SelectedTab
                SelectedTabPage.Text = SelectedTabPage.Text & "*"

                btnSaveSend.Enabled = True

                Dim Temp As HTTPheaders
                Dim i As Integer
                Try
                    Dim contentLengthFound As Boolean
                    contentLengthFound = False
                    For i = 0 To aLORVATRO_H.Count - 1 Step 1
                        Temp = aLORVATRO_H(i)

                        ' The ContentLength header gets the character count of the new text, for
                        ' example "abc" gives 3. This happens only on the edit that adds the
                        ' asterisk, because later edits skip this block.
                        If Temp.Name = "ContentLength" Then
                            contentLengthFound = True
                            Temp.Value = newText.Length
                        End If

                        ' HTTPheaders items are written back by index so the list holds the
                        ' updated item.
                        aLORVATRO_H(i) = Temp
                    Next

                    rtxtSendHttpHeader.DataSource = Nothing
                    rtxtSendHttpHeader.DataSource = aLORVATRO_H

                Catch ex As Exception
                    MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.Err)
                End Try
            End If
        End If
        change = True
    End Sub


#End Region

#Region "MENU STORE CONFIGURATION"

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Dim FileName As String
        Dim sPathForConfiguration As String
        Try
            ' The start folder comes from the savetxtConfig option. A lookup that throws or
            ' returns an empty string falls back to the last folder used.
            sPathForConfiguration = LORVATRO.config.options.returnValue("savetxtConfig", LocalSetting)
        Catch
            sPathForConfiguration = ""
        End Try

        If sPathForConfiguration.Length = 0 Then
            sPathForConfiguration = OpenConfigurationFileDialogLastPath
        End If

        FileName = DLGsaveConfig(dlgType.xml, sPathForConfiguration, Nothing)
        If Not FileName Is Nothing Then

            Try
                OpenConfigurationFileDialogLastPath = System.IO.Path.GetDirectoryName(FileName)
                ' The XML is written to the chosen path even when it ends in .zip. The zip step
                ' below works from that file.
                SaveConfiguration(FileName)


                If System.IO.Path.GetExtension(FileName).ToUpper = ".ZIP" Then
                    Dim sFilePath As String
                    ' The written file is copied to a temp file named config_<name>.config. The
                    ' Replace collapses a doubled prefix, so config_A.zip gives config_A.config
                    ' rather than config_config_A.config.
                    sFilePath = System.IO.Path.GetTempPath & "config_" & System.IO.Path.GetFileNameWithoutExtension(FileName) & ".config"
                    sFilePath = sFilePath.Replace("config_config_", "config_")

                    System.IO.File.Copy(FileName, sFilePath, True)

                    Dim config As New Configuration
                    ' StoreConfigurationIntoZipFile receives the chosen .zip path and the temp
                    ' copy. The copy is then deleted, and a failed delete is ignored.
                    config.StoreConfigurationIntoZipFile(FileName, sFilePath)
                    Try
                        System.IO.File.Delete(sFilePath)
                    Catch ex As Exception

                    End Try


                End If
            Catch ex As Exception
                ' An exception rethrown by SaveConfiguration ends up here, so any failure except a
                ' WriteXml error is reported as not stored.
                MessageBox.Show("Configuration was not stored." & vbCrLf & ex.Message, msgboxLORVATRO.dlg.Err)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' fileName is ByRef. An empty name is replaced with
    ''' WorkingDirectory\Config\config_&lt;guid&gt;.xml, and the caller sees the generated path.
    ''' When info is True, a success message is shown after a successful write.
    ''' </summary>
    Public Sub SaveConfiguration(ByRef fileName As String, Optional ByVal info As Boolean = False)
        Try
            Dim x As String
            Dim ds As New DataSet
            Dim t As New DataTable
            Dim r As DataRow
            Dim tbl As DataTable
            Dim tt() As String
            Dim i As Integer
            Dim myTagClass As TagControlClass
            Dim s As String

            If fileName = "" Then
                fileName = Var.SharedVariables.WorkingDirectory & "Config\" & "config_" & Guid.NewGuid.ToString & ".xml"
            End If

            Dim tabSettings As SharedClassClasses.XMLEPOTab
            Dim rich As EPOrichtextBoxXML2

            ' The table is new, so every Columns.Contains check below is False and each block
            ' runs.
            t.TableName = "Configuration"

            ds.DataSetName = "Store"
            ds.Tables.Add(t)

            tbl = ds.Tables("Configuration")

            If Not tbl.Columns.Contains("Login") Then
                tbl.Columns.Add("Login")

                ' Row 0 is created only here. Every later block writes into tbl.Rows(0) and
                ' depends on it.
                If tbl.Rows.Count = 0 Then
                    'blank table
                    r = tbl.NewRow

                    r("Login") = txtUsername.Text
                    tbl.Rows.Add(r)
                End If
                tbl.Rows(0)("Login") = txtUsername.Text

            End If

            If Not tbl.Columns.Contains("Password") Then
                tbl.Columns.Add("Password")
                ' The password is stored as the result of makeCode with the SHA1 option, not as
                ' the text box contents.
                tbl.Rows(0)("Password") = LORVATRO.Secure.myCode.makeCode(txtPassword.Text, LORVATRO.Secure.myCode.enm.SHA1)
            End If

            If Not tbl.Columns.Contains("URL") Then
                tbl.Columns.Add("URL")
                tbl.Rows(0)("URL") = txtURL.Text
            End If

            If Not tbl.Columns.Contains("Description") Then
                tbl.Columns.Add("Description")
                tbl.Rows(0)("Description") = ""
            End If

            If Not tbl.Columns.Contains("Timeout") Then
                tbl.Columns.Add("Timeout")
                tbl.Rows(0)("Timeout") = numTimeout.Value
            End If

            If Not tbl.Columns.Contains("Port") Then
                tbl.Columns.Add("Port")
                tbl.Rows(0)("Port") = numPort.Value
            End If

            If Not tbl.Columns.Contains("Mode") Then
                tbl.Columns.Add("Mode")
                ' The mode is stored as its integer value.
                tbl.Rows(0)("Mode") = CInt(Mode)
            End If


            If Not tbl.Columns.Contains("Certifikate") Then
                tbl.Columns.Add("Certifikate")
                tbl.Rows(0)("Certifikate") = txtCertificate.FileName
            End If

            If Not tbl.Columns.Contains("OpenWith") Then
                tbl.Columns.Add("OpenWith")
                tbl.Rows(0)("OpenWith") = ComboBoxOpenResponseIn.SelectedItem
            End If


            Dim p As Integer
            Try
                ' Starts at index 1, so the first send tab is never stored. Tab p gets column
                ' tab_<p> for its file name. When the editor reports settings, it also gets
                ' tab_<p>FileNameXML, FileNameXMLConfig, FileNameXSL, UseXSL, FileNameSend and an
                ' End flag set to True, for example tab_2UseXSL.
                For p = 1 To tabControlSend.TabPages.Count - 1 Step 1
                    x = "tab_" & p
                    tbl.Columns.Add(x)

                    ' Store to DataSet Tabpage Request.
                    myTagClass = tabControlSend.TabPages(p).Tag
                    tbl.Rows(0)(x) = myTagClass.FileName

                    'Refresh FileName and FileNameConfig, if teh file was changed before run.
                    tabControlSend.TabPages(p).Tag = myTagClass
                    ' These text boxes are overwritten on every pass, so after the loop they show
                    ' the last tab's file names.
                    Me.txtConfigurationFile.Text = myTagClass.FileNameConfig
                    Me.txtCurrentFile.Text = myTagClass.FileName

                    Try
                        rich = New EPOrichtextBoxXML2
                        rich.CollapsePanels()

                        If tabControlSend.TabPages(p).Controls.Count > 0 Then


                            ' The tab's first control is taken as the editor. Its contents are
                            ' saved to the tab's file before the settings are read into the row.
                            rich = CType(tabControlSend.TabPages(p).Controls(0), EPOrichtextBoxXML2)
                            tabSettings = rich.XMLEPOTabGet

                            rich.Save1(myTagClass.FileName)

                            If Not (tabSettings Is Nothing) Then

                                tbl.Columns.Add(x & "FileNameXML")
                                tbl.Columns.Add(x & "FileNameXMLConfig")
                                tbl.Columns.Add(x & "FileNameXSL")
                                tbl.Columns.Add(x & "UseXSL")
                                tbl.Columns.Add(x & "FileNameSend")
                                tbl.Columns.Add(x & "End")

                                tbl.Rows(0)(x & "FileNameXML") = tabSettings.FileNameXML
                                tbl.Rows(0)(x & "FileNameXMLConfig") = myTagClass.FileNameConfig
                                tbl.Rows(0)(x & "FileNameXSL") = tabSettings.FileNameXSL
                                tbl.Rows(0)(x & "UseXSL") = tabSettings.UseXSL
                                tbl.Rows(0)(x & "FileNameSend") = tabSettings.FileNameSend
                                tbl.Rows(0)(x & "End") = True
                            End If

                        End If

                    Catch ex As Exception
                        ' A failure inside one tab is logged and the loop moves on to the next
                        ' tab. A failure outside this inner block, such as a duplicate column
                        ' name, ends the whole loop.
                        Debug.WriteLine(Err.Description)

                        AddInfoText(Err.Description, Now, Now, "Alert")

                    End Try

                Next p

            Catch ex As Exception

                AddInfoText(Err.Description, Now, Now, "Alert")

            End Try

            'Store to DataSet Tabpage Response.
            Dim z As Integer


            Try
                For z = 1 To tabControlReceived.TabPages.Count - 1 Step 1
                    ' Pages named TabPage and index 0 are skipped. Each other response tab z gets
                    ' column received_tab_<z>.
                    If tabControlReceived.TabPages(z).Name <> "TabPage" Then
                        s = "received_tab_" & z

                        tbl.Columns.Add(s)

                        x = "Response_" & Guid.NewGuid.ToString
                        ' The response is saved to
                        ' WorkingDirectory\XML\<LogDirectory>\Response_<guid>.xml. A file already
                        ' at that path is deleted first.
                        tt = {SharedVariables.WorkingDirectory, "XML\", LogDirectory, "\", x, ".xml"}


                        x = String.Concat(tt)
                        If System.IO.File.Exists(x) Then
                            System.IO.File.Delete(x)
                        End If

                        ' The path is recorded before the save, so a failed save still leaves the
                        ' path in the row.
                        tbl.Rows(0)(s) = x

                        Try
                            Dim receivedTabSettings As SharedClassClasses.XMLEPOTab

                            rich = New EPOrichtextBoxXML2
                            rich.CollapsePanels()


                            ' This assumes the page has at least one control. An empty page throws
                            ' here, and the error is logged by the inner Catch.
                            rich = CType(tabControlReceived.TabPages(z).Controls(0), EPOrichtextBoxXML2)
                            receivedTabSettings = rich.XMLEPOTabGet

                            rich.Save1(x)

                            ' Response tabs store the same settings as send tabs except the XML
                            ' config file name.
                            If Not (receivedTabSettings Is Nothing) Then

                                tbl.Columns.Add(s & "FileNameXML")

                                tbl.Columns.Add(s & "FileNameXSL")
                                tbl.Columns.Add(s & "UseXSL")
                                tbl.Columns.Add(s & "FileNameSend")
                                tbl.Columns.Add(s & "End")

                                tbl.Rows(0)(s & "FileNameXML") = receivedTabSettings.FileNameXML

                                tbl.Rows(0)(s & "FileNameXSL") = receivedTabSettings.FileNameXSL
                                tbl.Rows(0)(s & "UseXSL") = receivedTabSettings.UseXSL

                                tbl.Rows(0)(s & "FileNameSend") = receivedTabSettings.FileNameSend
                                tbl.Rows(0)(s & "End") = True
                            End If

                        Catch ex As Exception
                            Debug.WriteLine(Err.Description)
                            AddInfoText(Err.Description, Now, Now, "Alert")
                        End Try

                    End If

                Next z


            Catch ex As Exception

                AddInfoText(Err.Description, Now, Now, "Alert")

            End Try


            tbl = Nothing

            ' Store to DataSet HEADERS.
            Dim tblH As New DataTable
            Dim h As HTTPheaders
            tblH.TableName = "HEADERS"
            ds.Tables.Add(tblH)

            tbl = ds.Tables("HEADERS")

            ' Each header becomes one row. The Name and Value columns are created inside the loop,
            ' so an empty header list produces a HEADERS table with no columns.
            For i = 0 To aLORVATRO_H.Count - 1 Step 1
                If Not tbl.Columns.Contains("Name") Then
                    tbl.Columns.Add("Name")
                End If
                If Not tbl.Columns.Contains("Value") Then
                    tbl.Columns.Add("Value")
                End If

                h = aLORVATRO_H(i)
                r = tbl.NewRow

                r("Name") = h.Name
                r("Value") = h.Value

                tbl.Rows.Add(r)

            Next

            tbl = Nothing

            'Store to DataSet OPTIONS.
            Dim tblO As New DataTable
            Dim dtOptions As DataTable
            ' The options table is read from the working directory. Its column names are copied so
            ' the saved OPTIONS table mirrors it.
            dtOptions = LORVATRO.config.options.GetTable1(SharedVariables.WorkingDirectory)
            tblO.TableName = "OPTIONS"
            ds.Tables.Add(tblO)

            tbl = ds.Tables("OPTIONS")

            For i = 0 To dtOptions.Columns.Count - 1 Step 1
                If Not tbl.Columns.Contains(dtOptions.Columns(i).ColumnName) Then
                    tbl.Columns.Add(dtOptions.Columns(i).ColumnName)
                End If
            Next

            r = tbl.NewRow

            For i = 0 To dtOptions.Columns.Count - 1 Step 1
                ' Only the first options row is copied. An options table with no rows throws here,
                ' the outer Catch hands the error to the caller, and nothing is written.
                r(dtOptions.Columns(i).ColumnName) = dtOptions.Rows(0).Item(i)
            Next
            tbl.Rows.Add(r)

            tbl = Nothing

            ' Save to file
            Try
                ' The DataSet is written with Store as the root element and Configuration, HEADERS
                ' and OPTIONS as child elements.
                ds.WriteXml(fileName)
            Catch
                ' The failure is shown, and the configuration is not reported as saved.
                MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.Warning)
                Exit Sub
            End Try

            If info Then
                MessageBox.Show("Configuration was saved.", msgboxLORVATRO.dlg.Info)
            End If


        Catch ex As Exception
            ' Errors are rethrown unchanged so the caller decides how to report them.
            Throw
        End Try


    End Sub

#End Region

#Region "LIST_INFO"

    Private Sub ClearInfo()
        Try
            ' Any error while clearing the info list is ignored.
            lstInfo.Items.Clear()

        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "SOURCE TAB - OPEN AS TAB"

    Private Sub MenuItem3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click

    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AddFileToTab()
    End Sub

    Private Sub AddFileToTab()
        Dim x As String = ""
        Dim FileName As String
        Dim sopenConfig As String

        Try
            ' The start folder comes from the savetxtXML option, falling back to the last folder
            ' used.
            sopenConfig = LORVATRO.config.options.returnValue("savetxtXML", LocalSetting)
        Catch
            sopenConfig = ""
        End Try

        If sopenConfig.Length = 0 Then
            sopenConfig = OpenConfigurationFileDialogLastPath
        End If

        FileName = DLGopen(dlgType.xml, sopenConfig)
        If Not (FileName Is Nothing) AndAlso FileName.Length > 0 Then
            ' The chosen folder is remembered for the next open or save dialog.
            OpenConfigurationFileDialogLastPath = System.IO.Path.GetDirectoryName(FileName)

            ' A file that cannot be read is reported, and its reader is closed.
            Try
                Using sr As StreamReader = New StreamReader(FileName)
                    x = sr.ReadToEnd
                End Using
            Catch
                MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.Warning)
                Exit Sub
            End Try

            ' The whole file text becomes the content of a new page titled with the file name.
            createBlankPage(True, FileName, x, False, True, System.IO.Path.GetFileName(FileName))

        End If

    End Sub

#End Region

#Region "MENU OPEN CONFIGURATION"

    Private Sub btnOpenConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenConfig.myClick

        Try

            ' On the tab__0 page the configuration file dialog is opened. Every other tab goes
            ' through MenuItem8_Click instead.
            If tabControlSend.SelectedTab.Name = tab__0.Name Then

                OpenConfigurationFileDialog()
                Exit Sub
            End If

            MenuItem8_Click(Nothing, Nothing)

        Catch ex As Exception
            MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.Err)
        End Try

    End Sub

#End Region

#Region "HELP"

    Private Sub MenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        Try
            ' Opens the PDF in the application folder with whatever program the system associates
            ' with it.
            System.Diagnostics.Process.Start(SharedVariables.ApplicationDir & "XML_Transmitter.pdf")
        Catch ex As Exception
            MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.Err)
        End Try

    End Sub


#End Region

#Region "Open csXMLlist"


    Private Sub numPort_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer
        Dim j As Integer
        Dim StringH As String
        Dim x As String = txtURL.Text

        ' Runs only in HTTP_POST_GET or SOAP mode. URLs starting with ftp are left unchanged.
        If Me.Mode = frmMain.eMode.HTTP_POST_GET Or Me.Mode = frmMain.eMode.SOAP Then
            If txtURL.Text.StartsWith("ftp") Then
                Exit Sub
            End If

            Try
                i = x.IndexOf(":", 6)

                If i <> -1 Then
                    j = x.IndexOf("/", i)
                    If j = -1 Then
                        j = txtURL.Text.Length
                    End If

                    StringH = x.Substring(i + 1, j - i - 1)

                    txtURL.Text = x.Remove(i + 1, j - i - 1)
                    txtURL.Text = txtURL.Text.Insert(i + 1, numPort.Value)
                Else
                    Dim u As New Uri(txtURL.Text)
                    txtURL.Text = x.Replace(u.Host, u.Host & ":" & numPort.Value)

                End If

            Catch ex As Exception
                ' Errors such as a URL too short to search or an invalid Uri are logged, and the
                ' URL is left unchanged.
                AddInfoText(Err.Description, Now, Now, "Alert")
                Exit Sub

            End Try
        End If

    End Sub


    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MenuItem6_Click(Nothing, Nothing)
    End Sub

#End Region

#Region "OPEN FILE"


    Private Sub xfllb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Button2_Click(Nothing, Nothing)
    End Sub


    Private Sub LORVATROBrowserFileClick(ByVal fileName As String)
        OpenFile(fileName)
    End Sub


    Private Sub LORVATROBrowserFileOpen(ByVal fileName As String)
        ' Opens the file in the editor program set by the saveTxtXMLeditor option. The path is
        ' quoted so one with spaces stays a single argument.
        Dim p As String = LORVATRO.config.options.returnValue("saveTxtXMLeditor", Var.SharedVariables.WorkingDirectory)
        Process.Start(p, """" & fileName & """")
    End Sub


    Private Function CheckXMLSource(ByVal fileName As String) As String
        Dim s As String = ""
        Dim xmlr As XmlTextReader
        xmlr = New XmlTextReader(fileName)
        ' With no resolver, external resources referenced by the document are not fetched while it
        ' is checked.
        xmlr.XmlResolver = Nothing

        Try
            ' The loop reads the whole document only to find parse errors. The function returns an
            ' empty string for a well-formed file, or an error block with the exception source and
            ' message.
            Do While (xmlr.Read())
            Loop
        Catch ex As Exception
            s += "error--------"
            s += vbCrLf & ex.Source & vbCrLf & ex.Message & vbCrLf
            s += "--------"

        End Try
        xmlr.Close()

        Return s
    End Function


#End Region

#Region "IMPORT WSDL file"


    Private Sub ImportWSDLfile(ByVal fileName As String, ByVal bFile As Boolean)
        ' Shareware builds show the shareware notice and stop before the import dialog.
        If Var.SharedVariables.Shareware Then
            ShowShareware()
            Exit Sub
        End If


        Dim dlg As DialogResult

        Dim frm As TelreDor.frmWSDLImport
        frm = New TelreDor.frmWSDLImport(fileName, bFile)

        dlg = frm.ShowDialog()
        ' The import is abandoned if the dialog sets the shared Canceled flag or returns Cancel.
        If TelreDor.SharedVariables.Canceled = True Then
            Exit Sub
        End If

        If frm.DialogResult = DialogResult.Cancel Then
            Exit Sub
        End If

        Try
            ' The dialog's request template goes to a send page and its response template to a
            ' received page. The URL box is set from the import. If this fails, the message is
            ' shown and the header update below still runs.
            createBlankPage(True, fileName, TelreDor.SharedVariables.Request, False, True, "Request template")
            createBlankPage(False, fileName, TelreDor.SharedVariables.Response, False, True, "Response template")
            txtURL.Caption = TelreDor.SharedVariables.URL
        Catch ex As Exception
            MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.Err)
        End Try


        Try
            Dim i As Integer
            Dim soapActionFound As Boolean

            soapActionFound = False

            For i = 0 To aLORVATRO_H.Count - 1 Step 1
                Dim Temp As HTTPheaders
                Temp = aLORVATRO_H(i)

                ' Header names are matched without regard to case. An existing SOAPAction header
                ' takes the imported action, and a METHOD header is forced to POST.
                If Temp.Name.ToUpper = "SOAPACTION" Then
                    soapActionFound = True

                    Temp.Value = TelreDor.SharedVariables.Action
                End If

                If Temp.Name.ToUpper = "METHOD" Then
                    Temp.Value = "POST"
                End If

                aLORVATRO_H(i) = Temp
            Next


            ' If no SOAPAction header was found, one named soapAction is added with the imported
            ' action.
            If Not soapActionFound Then
                Dim Temp As New HTTPheaders

                Temp.Value = TelreDor.SharedVariables.Action
                Temp.Name = "soapAction"

                aLORVATRO_H.Add(Temp)

            End If


            rtxtSendHttpHeader.DataSource = Nothing
            rtxtSendHttpHeader.DataSource = aLORVATRO_H


            ' POST is selected, the request and configuration are saved, and the login fields are
            ' then cleared.
            Method = eMethod.ePOST

            SaveRequest(Nothing, False)
            UpdateConfiguration()

            txtUsername.Caption = ""
            txtPassword.Caption = ""

        Catch ex As Exception
            MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.Err)
        End Try


    End Sub


#End Region

#Region "SAVE RECEIVED"

    Private Sub btnSaveReceived_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveReceived.myClick
        Dim FileName As String
        Dim sopenConfig As String

        Try
            sopenConfig = LORVATRO.config.options.returnValue("savetxtXML", LocalSetting)
        Catch
            sopenConfig = ""
        End Try

        Dim rich As EPOrichtextBoxXML2

        If sopenConfig.Length = 0 Then
            sopenConfig = OpenConfigurationFileDialogLastPath
        End If

        ' The selected response tab's first control is taken as the editor. Its caption becomes
        ' the default file name.
        rich = CType(tabControlReceived.SelectedTab.Controls(0), EPOrichtextBoxXML2)
        FileName = DLGsave(dlgType.txt, sopenConfig, rich.FileNameCaption)
        If Not (FileName Is Nothing) AndAlso FileName.Length > 0 Then
            OpenConfigurationFileDialogLastPath = System.IO.Path.GetDirectoryName(FileName)

            Try
                ' The outcome is logged with the status text true or false instead of a dialog.
                rich.SaveSTREAM1(FileName)
                AddInfoText("Response was writen to to file :" & FileName, Now, Now, "true")
            Catch
                AddInfoText("Couldn't writen to file :" & FileName, Now, Now, "false")
            End Try

            btnSaveReceived.Enabled = True
        End If

    End Sub

#End Region

End Class
