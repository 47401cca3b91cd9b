Imports Var.SharedVariables
Imports LORVATRO.UI.MessageBox
Imports LORVATRO.UI.SharedClassClasses
Imports LORVATRO.Storage.Configuration
Imports XMLTransmitter.clsConfiguration
Imports LORVATRO.XML
Imports LORVATRO.Scripting.WSDL
Imports System.Reflection
Imports System.Threading
Imports System.Net.Sockets
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports XMLTransmitter.LORVATROObjects
Imports System.IO.Path
Imports XMLTransmitter.GlobalSharedClasses
Imports System.DateTime
Imports XMLTransmitter.clsShared
Imports LORVATRO.Licence
Imports LORVATRO.Var.SharedVariables.enm_textboxes
Imports LORVATRO.UI.SharedClassClasses.XMLEPOTab
Imports LORVATRO.UI.XMLEditorClass
Imports LORVATRO.UI.XSDeditorClass

Partial Public Class frmMain
    Inherits LORVATRO.UI.frmUImain


    'Open Config method is the method which loads the configuration file into the application
    'Clearly it calls several other methods etc.
    Private Sub OpenConfiguration(ByVal fileXML As String)
        'The rich text box, the tab page and the tab class are shared by both loops below
        Dim rtxtSend As LORVATRO.UI.EPOrichtextBoxXML2
        ' TabPage, tab_class and rtxtSend are declared outside the column loops so that the
        ' objects created at a "tab_N" column are still in scope for that tab's attribute columns
        ' and its "End" column.
        Dim TabPage As LORVATRO.UI.EPOtabPage
        Dim tab_class As XMLEPOTab
        Dim i As Integer
        ' Any exception not caught by an inner Try lands in the final Catch, which shows the
        ' message and leaves whatever was loaded up to that point on screen.
        Try
            'This small routine opens a config file.
            'NEW  version 3.8.13 Zips the file if saved as a zip.
            'If the file to be loaded is a zip, it opens it to a temp folder
            'without deleting the config file.
            'This isn't a good idea because saving it as a zip will actually save it as a zip
            'but without deleting the original file so the original ZIP file always wins...
            'If a file is to be saved as a zip, we save it as a file and then zip it to a zip
            'This guarantees the change will be saved...

            'OK first of all check it config is a zip
            If (Path.GetExtension(fileXML).ToUpper = ".ZIP") Then
                'We extract the file in the temp directory - a sub-directory of the temp directory
                'This should be a temp subdirectory name - for example it could be /temp/config
                Dim sTempDirectory As String = System.IO.Path.GetTempPath + Path.GetFileNameWithoutExtension(fileXML)
                'We save 'sTempDirectory' to a variable so at the end of the application run we delete it.
                'Otherwise we can't unzip another file because the original files will remain & we will over write
                'if the files exist - thus compromise the file.
                aTempPath.Add(sTempDirectory)

                ' The extraction folder is the temp path plus the zip name without extension, e.g.
                ' "orders.zip" becomes "<temp>\orders". GetTempPath ends with a separator, so
                ' plain concatenation works.
                If (System.IO.Directory.Exists(sTempDirectory) = False) Then System.IO.Directory.CreateDirectory(sTempDirectory)
                Dim t As New LORVATRO.Storage.Configuration
                With t
                    Dim fn As New ArrayList()
                    .LoadConfiguration(fileXML, fn, sTempDirectory, fileXML)
                End With
            End If

            'Open the config string 
            'But first clear what might be left this clears all text in the tool at the 
            'time. As an option the method should be changed to ask you if you really want 
            'to clear the data.
            OpenPrograms(fileXML)

            'First clear all received tabs
            CloseReceived()

            'Takes the config file name/path and puts it in the textbox
            txtConfigurationFile.Text = fileXML


            'Now let's open the configuration file.
            'The best it to create a dataset and close it.
            'The dataset will contain the variables as tables. Very good.
            Dim dataset1 As DataSet
            'Lets rehash the headers and the config file.
            Dim dt As System.Data.DataTable
            Dim dc1 As System.Data.DataColumn
            Dim row1 As System.Data.DataRow
            Dim FileName As String
            Dim timeout As String, OpenWith As String

            'any style sheet loaded ?
            Dim bStylesheet As Boolean = False

            'Need to dispose of all tabs because we are about to reload them
            'In their former glory.
            'How: basically iterate through the tabs and dispose of them all. easy.
            For Each oldTab As System.Windows.Forms.TabPage In New ArrayList(tabControlSend.TabPages)
                Try
                    ' tab__0 is the permanent first send tab. It is never disposed, only given a
                    ' new Tag further down; every other send tab is rebuilt from the file.
                    If oldTab.Name <> tab__0.Name Then
                        oldTab.Dispose()
                    End If
                Catch ex As Exception
                    Debug.WriteLine(Err.Description)
                    AddInfoText(Err.Description, Now, Now, "Alert")
                End Try
            Next

            'Now open the file  
            'The best it to create a dataset and close it.
            'The dataset will contain the variables as tables. Very good.
            Try
                'Call the get tale method/function which gets all the tables 
                'in the configuration...
                dataset1 = GetTable(fileXML)
            Catch
                'The most likely problem is that the configuration no is not set correctly
                'it could even be that the file is corrupt
                'ofcourse, if it is not a configuration file then it will definitely not work
                'Also note, if the current file is a config file then obviously, there will
                'be no issue
                LORVATRO.UI.MessageBox.Show("File " & fileXML & " was not loaded." & vbCrLf & Err.Description, LORVATRO.UI.msgboxLORVATRO.dlg.OK)
                ' By this point the previous send tabs have already been disposed, so returning
                ' here leaves only tab__0.
                Exit Sub
            End Try

            'This new code should ensure backward compatibility
            dt = dataset1.Tables("Configuration")
            If dt Is Nothing Then
                Dim d As New LORVATRO.UI.msgboxLORVATRO(LORVATRO.UI.msgboxLORVATRO.dlg.OK, "Not a configuration file!", ApplicationName, "", "")
                Exit Sub
            End If
            'just for convenience
            'WEIRD - it cant find LOGIN, PASSWORD, URL
            'well does the VB compiler do a global to-upper case.
            'apparently not but the documentation doesnt state the full implications of the compiler switches
            'but the answer is obviously no, compiler doesnt convert everything to upper case somehow
            With dt
                ' Only the first row of the Configuration table is read. A table with no rows
                ' throws here and ends up in the outer Catch.
                row1 = .Rows(0)
                'Check that the table has at least.There could also be metadata but we assume user
                'hasn't entered metadata.
                If .Columns.Contains("Login") = False Then
                    LORVATRO.UI.MessageBox.Show("No valid config file." & vbCrLf & "Login field is missing." & vbCrLf & Err.Description, LORVATRO.UI.msgboxLORVATRO.dlg.OK)
                    Exit Sub
                End If
                'Take one row at a time & create
                txtUsername.Text = row1.Item(UCase("Login"))
                ' The password is stored encrypted in the file and is decrypted before it is
                ' shown.
                txtPassword.Text = LORVATRO.Secure.myCode.makeCode(row1.Item(UCase("Password")), LORVATRO.Secure.myCode.enm.Decrypt)
                txtURL.Text = row1.Item(UCase("URL"))

                Try
                    ' The column name is spelled "Certifikate" and must match the saved file. A
                    ' missing column just blanks the certificate.
                    txtCertificate.FileName = row1.Item(UCase("Certifikate"))
                Catch ex As Exception
                    txtCertificate.FileName = ""
                    AddInfoText(Err.Description, Now, Now, "Alert")
                End Try
                Try
                    OpenWith = row1.Item(UCase("OpenWith"))
                    ' A saved OpenWith value is accepted only if it is an existing file path or
                    ' exactly "notepad" or "excel"; anything else selects the first entry.
                    ' FindString is a case-insensitive prefix match.
                    If (System.IO.File.Exists(OpenWith) Or OpenWith = "notepad" Or OpenWith = "excel") Then
                        If Me.ComboBoxOpenResponseIn.FindString(OpenWith) > -1 Then
                            ComboBoxOpenResponseIn.SelectedItem = OpenWith
                        Else
                            ComboBoxOpenResponseIn.Items.Add(OpenWith)
                            ComboBoxOpenResponseIn.SelectedIndex = ComboBoxOpenResponseIn.Items.Count - 1
                        End If
                    Else
                        ComboBoxOpenResponseIn.SelectedIndex = 0
                    End If

                Catch ex1 As Exception
                    Try
                        ' Setting index 0 throws when the combo box is empty, so that error is
                        ' deliberately ignored.
                        ComboBoxOpenResponseIn.SelectedIndex = 0
                    Catch ex2 As Exception
                    End Try
                End Try

                timeout = row1.Item(UCase("Timeout"))
                ' An empty Timeout defaults to 10 seconds. A value outside numTimeout's
                ' Minimum..Maximum, or a non-numeric value, throws and aborts the load through the
                ' outer Catch. The same applies to Port.
                If timeout = "" Then timeout = 10
                numTimeout.Value = CInt(timeout)
                numPort.Value = CInt(row1.Item(UCase("Port")))

                Try
                    ' A Mode value that cannot be converted to eMode falls back to HTTP_POST_GET
                    ' instead of aborting the load.
                    Mode = CType(row1.Item("Mode"), eMode)
                Catch ex As Exception
                    Mode = eMode.HTTP_POST_GET
                    AddInfoText(Err.Description, Now, Now, "Alert")
                End Try

                'Now lets start to read all the columns. Each TAB, configXML file, XSL-file, 
                'saveXML file etc in its own column and row
                'This Variable iterates from 0 because all the tabs are indexed from zero.
                i = 0
                'Start putting each column on a new tab.
                For Each dc1 In .Columns
                    Try
                        ' This comparison is case-sensitive, unlike the UCase lookups used for
                        ' reading values.
                        If dc1.ToString = "tab__0" Then
                            ' if filename cant be opened, try change to relative path
                            Dim tg As New TagControlClass
                            tab__0.Tag = CStr(row1.Item(UCase("tab__0")))
                            ' "*AppDIR*" is a placeholder for the working directory, so saved
                            ' paths can be relative to the application. The replacement is
                            ' case-sensitive.
                            tab__0.Tag = tab__0.Tag.replace("*AppDIR*", WorkingDirectory)
                            tg.FileName = tab__0.Tag
                            tg.FileNameConfig = fileXML
                            FileName = System.IO.Path.GetFileNameWithoutExtension(tab__0.Tag)
                            tg.DisplayName = FileName
                            tab__0.Tag = tg
                            txtConfigurationFile.Text = fileXML
                            txtCurrentFile.Text = tg.FileName
                            ' fileXML stays the configuration path, so every tab's FileNameConfig
                            ' names the configuration.
                        End If
                        'to protect against wildcards in fieldnames
                        Dim previousI As Integer = 0
                        Try
                            ' Only a column named exactly "tab_N" yields a number. For
                            ' "tab_3FileNameXSL", or for "tab__0" (which gives "_0"), ToInt32
                            ' throws and i keeps its current value. For "tab_3", i becomes 3.
                            If dc1.ToString.ToUpper.StartsWith("TAB_") Then
                                previousI = i
                                Dim itext As String = dc1.ToString
                                itext = itext.Substring(itext.IndexOf("_") + 1)
                                i = Convert.ToInt32(itext)
                            End If
                        Catch ex As Exception
                            i = previousI
                        End Try
                        ' Columns have to come in file order: "tab_N", then its attribute columns,
                        ' then "tab_NEnd". Each attribute column is matched against the current i
                        ' only.
                        If dc1.ToString = "tab_" + i.ToString Then
                            'Good so far.
                            'We have the tab filename and so on.
                            'Now lets loaded data for each saved file into the stream.

                            bStylesheet = False

                            'instantiate a new tab_class for the new tab
                            tab_class = New XMLEPOTab
                            TabPage = New LORVATRO.UI.EPOtabPage
                            ' Send tabs are named "tab_N", matching the column that created them.
                            TabPage.Name = "tab_" + CType(i, String)
                            Dim tg As New TagControlClass
                            'This is simple, I need to change the tag to value and store the 
                            'rest in a tag class. simples! It can done in the load tab event
                            TabPage.Tag = CStr(row1.Item(UCase("tab_" + CType(i, String))))
                            'Update the config with the latest / current working directory
                            TabPage.Tag = TabPage.Tag.replace("*AppDIR*", WorkingDirectory)
                            tg.FileName = TabPage.Tag
                            tg.FileNameConfig = fileXML
                            FileName = System.IO.Path.GetFileNameWithoutExtension(TabPage.Tag)
                            tg.DisplayName = FileName
                            TabPage.Tag = tg
                            txtConfigurationFile.Text = fileXML
                            txtCurrentFile.Text = tg.FileName
                            ' Captions are cut to 15 characters plus "...", so
                            ' "PurchaseOrderRequest" shows as " PurchaseOrderRe...".
                            If FileName.Length > 15 Then FileName = FileName.Substring(0, 15) + "..."
                            TabPage.Text = " " + FileName
                            tabControlSend.TabPages.Add(TabPage)

                            'Once the Tab set of controls have been added, then add the 
                            'rtx to each.
                            'This will have to be updated to loading the XML in a loop or something
                            'because there can only be one tab open & filled
                            rtxtSend = New LORVATRO.UI.EPOrichtextBoxXML2
                            rtxtSend.CollapsePanels()
                            rtxtSend.rtx.BorderStyle = BorderStyle.None
                            rtxtSend.Dock = DockStyle.Fill
                            rtxtSend.Location = New System.Drawing.Point(0, 0)
                            rtxtSend.Name = "rtxtSend" + CStr(i)
                            rtxtSend.Size = New System.Drawing.Size(312, 190)
                            rtxtSend.TabIndex = i + 1
                            rtxtSend.Text = ""
                            rtxtSend.Ratio = 3

                            '****************************************************************
                            '* event subscriptions for both the XML editor and the rich text box
                            '****************************************************************

                            rtxtSend.FileNameCaption = Trim(TabPage.Text) & ".xml"
                            rtxtSend.CollapsePanels()
                            TabPage.Controls.Add(rtxtSend)
                            TabPage.Location = New System.Drawing.Point(4, 22)

                            '****************************************************************
                            ' subscribe to the text changed events which comes from the rtx and the XML editor 
                            AddHandler LORVATRO.UI.EPOrichtextBoxXML2.TextChangedLORVATRO, AddressOf Me.rtxtSend_TextChanged
                            'Me works because it's instatiated at start up
                            'see if there's and xsl file
                            'if there is then open it
                            AddHandler LORVATRO.UI.EPOrichtextBoxXML2.XSLTChangedLORVATRO, AddressOf Me.rtxtSend_XSLTChangedLORVATRO

                            AddHandler LORVATRO.UI.EPOrichtextBoxXML2.OpenXMLEditorEvent, AddressOf OpenXMLEditor
                            '****************************************************************

                            Try
                                'work out a better way of dealing with an error message to the user
                                'with regards to opening say a config file with bad links to XSL files etc
                                rtxtSend.LoadSTREAM1(tg.FileName)

                            Catch
                                AddInfoText(Err.Description, System.DateTime.Now, System.DateTime.Now, CStr(False))
                            End Try


                            ' * Now, what should I tab_1, tab_2 and so on be considered?. I think that they should 
                            ' be paired by their respected tabs, each tab has it's own xml, xsl, Filename & Filenamexml.
                        ElseIf dc1.ToString = "tab_" + i.ToString + "FileNameXML" Then
                            ' tab_class is the XMLEPOTab created at the latest "tab_N" column. If
                            ' an attribute column appears before any tab column, this throws into
                            ' the Catch below.
                            tab_class.FileNameXML = row1.Item(UCase("tab_" + i.ToString + "FileNameXML"))

                        ElseIf dc1.ToString = "tab_" + i.ToString + "FileNameXMLConfig" Then
                            'Beta5 applicable
                            Dim TagData As TagControlClass
                            Dim FileNameXMLConfig As String
                            FileNameXMLConfig = row1.Item(UCase("tab_" + i.ToString + "FileNameXMLConfig"))
                            If FileNameXMLConfig Is Nothing Then FileNameXMLConfig = ""
                            ' TabPage.Tag already holds the TagControlClass set when the tab was
                            ' created; only its FileNameConfig is replaced.
                            TagData = CType(TabPage.Tag, TagControlClass)
                            TagData.FileNameConfig = FileNameXMLConfig
                            TabPage.Tag = TagData
                        ElseIf dc1.ToString = "tab_" + i.ToString + "FileNameXSL" Then
                            tab_class.FileNameXSL = row1.Item(UCase("tab_" + i.ToString + "FileNameXSL"))

                        ElseIf dc1.ToString = "tab_" + i.ToString + "UseXSL" Then
                            ' The value must read as a Boolean string such as "True" or "False";
                            ' other text throws into the Catch below.
                            tab_class.UseXSL = CType(CStr(row1.Item(UCase("tab_" + i.ToString + "UseXSL"))), Boolean)
                            If tab_class.UseXSL = True Then
                                bStylesheet = True
                                ' The red button shows that at least one send tab uses a
                                ' stylesheet.
                                btnStyleSheet.BackColor = Color.Red
                            End If


                        ElseIf dc1.ToString = "tab_" + i.ToString + "FileNameSend" Then
                            tab_class.FileNameSend = row1.Item(UCase("tab_" + i.ToString + "FileNameSend"))

                            'The only thing left is to increment the loop variable. 
                        ElseIf dc1.ToString = "tab_" + i.ToString + "End" Then
                            ' The collected stylesheet settings reach the editor only when UseXSL
                            ' was true; otherwise tab_class is simply replaced at the next tab.
                            If (bStylesheet = True) Then
                                rtxtSend.XMLEPOTabSet(tab_class)
                            End If
                            ' Advancing i here makes the following columns match "tab_<N+1>..."
                            ' even before that tab's own column resets i.
                            i = i + 1
                            bStylesheet = False 'stylesheet False again for next time
                        End If
                    Catch ex As Exception
                        'Nothing wrong should happen.
                        AddInfoText(Err.Description, Now, Now, "Alert")
                        Debug.WriteLine(Err.Description)
                        ' After an error i moves to the next tab unless a stylesheet was already
                        ' flagged, so the remaining columns of the failing tab no longer match.
                        If bStylesheet = False Then i = i + 1
                    End Try
                    ' Beta3 applicable
                Next


                'put stuff into received tab contols now but with modified strings in FOR loop

                'Start putting each column on a new tab.
                i = 0 'reset i
                For Each dc1 In .Columns
                    Try
                        ' Received columns are compared upper-cased, so any casing of
                        ' "received_tab__0" matches.
                        If dc1.ToString.ToUpper = "RECEIVED_TAB__0" Then

                            ' if filename cant be opened, try change to relative path
                            Dim tg As New TagControlClass
                            received_tab__0.Tag = CStr(row1.Item(UCase("RECEIVED_TAB__0")))
                            received_tab__0.Tag = received_tab__0.Tag.replace("*AppDIR*", WorkingDirectory)
                            tg.FileName = received_tab__0.Tag
                            tg.FileNameConfig = fileXML
                            FileName = System.IO.Path.GetFileNameWithoutExtension(received_tab__0.Tag)
                            tg.DisplayName = FileName
                            received_tab__0.Tag = tg
                            txtConfigurationFile.Text = fileXML
                            txtCurrentFile.Text = tg.FileName
                            ' As on the send side, fileXML now holds the tab__0 document path.
                            fileXML = tg.FileName 'stuff will break after this!!!
                        End If

                        'to protect against wildcards in fieldnames
                        Dim previousI As Integer = 0
                        Try


                            If dc1.ToString.ToUpper.StartsWith("RECEIVED_TAB_") Then
                                previousI = i
                                Dim itext As String = dc1.ToString
                                ' 13 is the length of "RECEIVED_TAB_": "Received_tab_2" gives "2",
                                ' while "RECEIVED_TAB__0" gives "_0", which fails and keeps i.
                                itext = itext.Substring(itext.ToUpper.IndexOf("RECEIVED_TAB_") + 13)
                                i = Convert.ToInt32(itext)
                            End If
                        Catch ex As Exception
                            i = previousI
                        End Try
                        If dc1.ToString.ToUpper = "RECEIVED_TAB_" + i.ToString Then
                            'Good so far.
                            'We have the tab filename and so on.
                            'Now lets loaded data for each saved file into the stream.

                            bStylesheet = False

                            'instantiate a new tab_class for the new tab
                            tab_class = New XMLEPOTab
                            TabPage = New LORVATRO.UI.EPOtabPage
                            ' Received pages use the same "tab_N" names as send pages but live in
                            ' tabControlReceived.
                            TabPage.Name = "tab_" + CType(i, String)
                            TabPage.Tag = CStr(row1.Item(UCase("RECEIVED_TAB_" + CType(i, String))))
                            TabPage.Tag = TabPage.Tag.replace("*AppDIR*", WorkingDirectory)
                            FileName = System.IO.Path.GetFileNameWithoutExtension(TabPage.Tag)
                            ' fileXML is set before the tag is built, so each received tab's
                            ' FileNameConfig equals its own document path.
                            fileXML = TabPage.Tag
                            Dim tg As New TagControlClass
                            tg.FileName = TabPage.Tag
                            tg.FileNameConfig = fileXML
                            TabPage.Tag = tg
                            If FileName.Length > 15 Then FileName = FileName.Substring(0, 15) + "..."
                            TabPage.Text = " " + FileName
                            tabControlReceived.TabPages.Add(TabPage)
                            'Once the Tab set of controls have been added, then add the 
                            'rtx to each.
                            'This will have to be updated to loading the XML in a loop or something
                            'because there can only be one tab open & filled
                            'Load the rtx fields..
                            rtxtSend = New LORVATRO.UI.EPOrichtextBoxXML2
                            rtxtSend.CollapsePanels()
                            rtxtSend.rtx.BorderStyle = BorderStyle.None
                            rtxtSend.Dock = DockStyle.Fill
                            rtxtSend.Location = New System.Drawing.Point(0, 0)
                            rtxtSend.Name = "rtxtReceived" + CStr(i)
                            rtxtSend.Size = New System.Drawing.Size(312, 190)
                            rtxtSend.TabIndex = i + 1
                            rtxtSend.Text = ""
                            rtxtSend.Ratio = 3

                            TabPage.Controls.Add(rtxtSend)
                            TabPage.Location = New System.Drawing.Point(4, 22)
                            rtxtSend.FileNameCaption = TabPage.Text.Trim & ".xml"

                            '****************************************************************
                            '* event subscriptions for both the XML editor and the rich text box
                            '****************************************************************


                            '****************************************************************
                            ' subscribe to the text changed events which comes from the rtx and the XML editor 
                            AddHandler LORVATRO.UI.EPOrichtextBoxXML2.TextChangedLORVATRO, AddressOf Me.rtxtSend_TextChanged
                            'Me works because it's instatiated at start up
                            'see if there's and xsl file
                            'if there is then open it
                            AddHandler LORVATRO.UI.EPOrichtextBoxXML2.XSLTChangedLORVATRO, AddressOf Me.rtxtSend_XSLTChangedLORVATRO

                            AddHandler LORVATRO.UI.EPOrichtextBoxXML2.OpenXMLEditorEvent, AddressOf OpenXMLEditor
                            '****************************************************************


                            Try
                                'work out a better way of dealing with an error message to the user
                                'with regards to opening say a config file with bad links to XSL files etc
                                rtxtSend.LoadSTREAM1(fileXML)

                            Catch
                                AddInfoText(Err.Description, System.DateTime.Now, System.DateTime.Now, CStr(False))
                            End Try
                            ' * Now, what should I tab_1, tab_2 and so on be considered?. I think that they should 
                            ' be paired by their respected tabs, each tab has it's own xml, xsl, Filename & Filenamexml.
                        ElseIf dc1.ToString.ToUpper = "RECEIVED_TAB_" + i.ToString() + "FILENAMEXML" Then
                            tab_class.FileNameXML = row1.Item(UCase("RECEIVED_TAB_" + i.ToString() + "FILENAMEXML"))
                        ElseIf dc1.ToString.ToUpper = "RECEIVED_TAB_" + i.ToString + "FILENAMEXSL" Then
                            tab_class.FileNameXSL = row1.Item(UCase("RECEIVED_TAB_" + i.ToString() + "FILENAMEXSL"))
                        ElseIf dc1.ToString.ToUpper = "RECEIVED_TAB_" + i.ToString + "USEXSL" Then
                            tab_class.UseXSL = CType(CStr(row1.Item(UCase("RECEIVED_TAB_" + i.ToString() + "USEXSL"))), Boolean)
                            If tab_class.UseXSL = True Then
                                bStylesheet = True
                                btnStyleSheetReceived.BackColor = Color.Red
                            End If

                        ElseIf dc1.ToString.ToUpper = "RECEIVED_TAB_" + i.ToString + "FILENAMESEND" Then
                            tab_class.FileNameSend = row1.Item(UCase("Received_tab_" + i.ToString() + "FILENAMESEND"))
                            'The only thing left is to increment the loop variable. 
                        ElseIf dc1.ToString.ToUpper = "RECEIVED_TAB_" + i.ToString + "END" Then
                            ' The stylesheet is applied only when UseXSL was true for this
                            ' received tab.
                            If bStylesheet = True Then rtxtSend.XMLEPOTabSet(tab_class)
                            i = i + 1
                            bStylesheet = False 'stylesheet False again for next time
                        End If
                    Catch ex As Exception
                        'Nothing wrong should happen.

                        Debug.WriteLine(Err.Description)
                        AddInfoText(Err.Description, Now, Now, "Alert")
                        If bStylesheet = False Then i = i + 1
                    End Try
                Next
            End With

            'put shared http headers into relevant textbox, but only if they exist
            If dataset1.Tables.Contains("HEADERS") Then
                Dim dtHeaders As System.Data.DataTable
                Dim rHeader As System.Data.DataRow

                'make new datatabale object for each configuration open, make sure
                'that it doesnt lose scope when users final object goes out of scope
                dtHeaders = dataset1.Tables("HEADERS")

                'the next line fooled me into thinking long and hard whether
                'the rtxtSendHttpHeader object was 100% grid control
                '[dont like invisible messy code]
                CType(rtxtSendHttpHeader, DataGrid).DataSource = Nothing
                'clear old collection
                aLORVATRO_H.Clear()

                ' i is reused here as the header row index; the tab loops are finished.
                For i = 0 To dtHeaders.Rows.Count - 1
                    rHeader = dtHeaders.Rows(i)

                    'add each row to the LORVATRO_H (collection)
                    Try
                        ' Each header row needs Name and Value columns. A row that fails is
                        ' skipped and reported; the other rows are still added.
                        Dim temp As New EPOXMLProtocolModuleSSL.HTTPheaders
                        temp.Name = rHeader.Item("Name")
                        temp.Value = rHeader.Item("Value")
                        aLORVATRO_H.Add(temp)
                    Catch
                        AddInfoText(Err.Description, Now, Now, "Alert")
                    End Try

                Next i

                'attach the collection object to the textbox, the datagrid is special
                'it cant inherit from a plain textbox 
                CType(rtxtSendHttpHeader, DataGrid).DataSource = aLORVATRO_H
            End If

            'set the first tab as the main tab
            Try
                ' Index 0 is the fixed tab__0, so index 1 is the first tab loaded from the file.
                ' With no loaded tabs the selection stays unchanged.
                If Me.tabControlSend.TabCount > 1 Then tabControlSend.SelectedIndex = 1
                If Me.tabControlReceived.TabCount > 1 Then tabControlReceived.SelectedIndex = 1
            Catch
                AddInfoText(Err.Description, Now, Now, "Alert")
            End Try

            'set up the webservice tag for the current tab
            Try
                Dim tg As TagControlClass
                ' The selected tab's Tag must be a TagControlClass; anything else throws and is
                ' only reported.
                tg = CType(tabControlSend.SelectedTab.Tag, TagControlClass)
                If tg.FileNameConfig <> "" Then LoadFromConfigurationFile(tg.FileNameConfig)
            Catch
                'The most likely problem is that the configuration no is not set correctly
                'it could even be that the file is corrupt
                AddInfoText(Err.Description, Now, Now, "Alert")

            End Try

        Catch e As Exception
            ' A failure here leaves the form partly loaded: fields and tabs set before the
            ' exception stay as they are.
            LORVATRO.UI.MessageBox.Show(e.Message, LORVATRO.UI.msgboxLORVATRO.dlg.OK)
        End Try
    End Sub

End Class
