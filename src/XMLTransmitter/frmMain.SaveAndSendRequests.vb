' Saves and sends requests for the main form and shows the replies. Request text lives in editor
' tabs of tabControlSend. SaveRequest writes tabs whose title ends with "*" either to their own
' file or to a newly generated one, and the Post button runs it through PostAction before calling
' Send. GetFunction starts a background thread around a ProtocolThread whose callback is
' GetThreadCompleted. That callback, like PostThreadCompleted, adds a received tab, logs the call,
' advances the progress bar and hides the busy picture that GetFunction showed. The other handlers
' resize the panes while bResize is set, export the info list, set the window title from licence
' settings and keep the URL history.
Imports System.Text
Imports System.Threading
Imports System.Xml
Partial Public Class frmMain
    Inherits LORVATRO.UI.frmUImain
    ''' <summary>
    ''' Writes the selected send tab's editor to myFileName, disposes that tab, reopens the file
    ''' through OpenFile and selects the last tab page. Any error is shown in a message box and
    ''' leaves the remaining steps undone.
    ''' </summary>
    Private Sub SaveRequestAS(ByVal myFileName As String)
        Try
            Dim rtx3 As LORVATRO.UI.EPOrichtextBoxXML2
            ' Controls(0) of every send tab is taken to be the XML editor, and the assignment
            ' converts it without a check.
            rtx3 = tabControlSend.SelectedTab.Controls(0)
            rtx3.SaveSTREAM1(myFileName)
            tabControlSend.SelectedTab.Dispose()
            OpenFile(myFileName, False)
            tabControlSend.SelectedTab = tabControlSend.TabPages(tabControlSend.TabPages.Count - 1)
            btnSaveSend.Enabled = False
        Catch
            LORVATRO.UI.MessageBox.Show(Err.Description, LORVATRO.UI.msgboxLORVATRO.dlg.ATTENTION)
        End Try
    End Sub
    ''' <summary>
    ''' Saves the send tabs, skipping tab__0, and clears the dirty mark from their titles.
    ''' onlyChanged chooses between dirty tabs and all tabs. An error on one tab's setup is
    ''' swallowed and the loop moves on. A failed write logs the error and leaves the whole method,
    ''' so later tabs stay unsaved and btnSaveSend stays enabled.
    ''' </summary>
    Private Sub SaveRequest(Optional ByVal myFileName As String = Nothing, Optional onlyChanged As Boolean = True)
        'Save the action
        Try
            Dim newTab As Boolean
            Dim FileName As String
            Dim i As Integer = 0
            Dim TabText As String
            Dim tagCls As TagControlClass
            Dim NewFileName As String
            Dim rtx3 As LORVATRO.UI.EPOrichtextBoxXML2
            For i = 0 To tabControlSend.TabPages.Count - 1
                If tabControlSend.TabPages(i).Name <> tab__0.Name Then
                    Try
                        newTab = False
                        TabText = tabControlSend.TabPages(i).Text
                        tagCls = New TagControlClass()
                        Try
                            ' A Tag that is not a TagControlClass makes CType throw, and a Nothing
                            ' Tag makes the next line throw. Both cases land in the catch and are
                            ' treated as an unsaved tab.
                            tagCls = CType(tabControlSend.TabPages(i).Tag, TagControlClass)
                            FileName = tagCls.FileName
                        Catch
                            FileName = "CLEAR"
                        End Try
                        If UCase(FileName) = "CLEAR" Then
                            ' The new path is WorkingDirectory & "XML\" & LogDirectory &
                            ' "\Request_<guid>.xml". The GUID keeps every generated name distinct.
                            NewFileName = "Request_" & Guid.NewGuid.ToString
                            NewFileName = "XML\" & LogDirectory & "\" & NewFileName & ".xml"
                            NewFileName = Var.SharedVariables.WorkingDirectory & NewFileName
                            ' A Nothing Tag left tagCls Nothing; the tab gets a new one.
                            If tagCls Is Nothing Then tagCls = New TagControlClass()
                            tabControlSend.TabPages(i).Tag = tagCls
                            FileName = NewFileName
                        End If
                        ' Only tabs whose title ends with "*" are written, unless onlyChanged is
                        ' False, which forces every tab except tab__0 to be saved.
                        If (TabText.EndsWith("*") Or Not onlyChanged) Then
                            Try
                                rtx3 = tabControlSend.TabPages(i).Controls(0)
                                rtx3.SaveSTREAM1(FileName)
                                ' A title of exactly "XML*" marks a tab with no file name yet. It
                                ' is renamed after the file, and the path is stored in the tag so
                                ' the next save reuses it.
                                If TabText = "XML*" Then
                                    TabText = System.IO.Path.GetFileNameWithoutExtension(FileName)
                                    ' For example, "Request_" plus a 36-character GUID is 44
                                    ' characters, so the title becomes the first 15 characters
                                    ' followed by "...".
                                    If TabText.Length > 15 Then
                                        TabText = TabText.Substring(0, 15) & "..."
                                    End If
                                    tabControlSend.TabPages(i).Text = TabText
                                    tagCls.FileName = FileName
                                    tabControlSend.TabPages(i).Tag = tagCls
                                Else
                                    ' Any other title just loses its last character, the "*" that
                                    ' marks unsaved edits.
                                    TabText = TabText.Substring(0, TabText.Length - 1)
                                    tabControlSend.TabPages(i).Text = TabText
                                End If
                                If newTab Then
                                    tabControlSend.TabPages.Remove(tabControlSend.TabPages(i))
                                    OpenFile(FileName, False)
                                End If
                            Catch
                                AddInfoText(Err.Description, Now, Now, "false")
                                Exit Sub
                            End Try
                        End If
                    Catch ex As Exception
                    End Try
                End If
            Next
            ' Reached only when no write failed, so the save button is disabled once everything is
            ' on disk.
            btnSaveSend.Enabled = False
        Catch ex As Exception

        End Try
    End Sub
    Private Sub btnSaveSend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveSend.myClick
        SaveRequest()
    End Sub

    Private Sub btnSaveConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveConfig.myClick
        MenuItem9_Click(Nothing, Nothing)
    End Sub


    ''' <summary>
    ''' Loads an XML file into a new DataSet. A Nothing path throws instead of returning an empty
    ''' set.
    ''' </summary>
    Friend Shared Function GetTable(ByVal f As String) As DataSet
        If Not f Is Nothing Then
            Dim ds As New DataSet()
            ' Read from the file's bytes: ReadXml(path) goes through a URI, which under Mono turns a
            ' backslash in the file name into a folder.
            ds.ReadXml(New IO.MemoryStream(IO.File.ReadAllBytes(f)))

            Return ds

        Else
            Throw New Exception("No valid file.")
        End If
    End Function
    ''' <summary>
    ''' Turns SourceData into bytes with inCharSet, converts them to outCharSet and decodes them
    ''' again. Characters the target encoding cannot hold come back as that encoding's replacement
    ''' character.
    ''' </summary>
    Function EncodeString(ByRef SourceData As String, ByVal inCharSet As String, ByVal outCharSet As String) As String
        Dim DestinationData As String
        Dim TempByteSourceData As Byte()
        Dim TempByteDestinationData As Byte()
        Dim outEncoding As Encoding = Encoding.GetEncoding(outCharSet)
        Dim inEncoding As Encoding = Encoding.GetEncoding(inCharSet)
        TempByteSourceData = inEncoding.GetBytes(SourceData)
        TempByteDestinationData = Encoding.Convert(inEncoding, outEncoding, TempByteSourceData)
        Dim Chars() As Char = outEncoding.GetChars(TempByteDestinationData)
        DestinationData = Nothing
        Dim intCount As Integer
        For intCount = 0 To Chars.Length - 1
            ' A NUL character is dropped here. DestinationData starts as Nothing, so empty input,
            ' or input where no character is kept, returns Nothing rather than an empty string.
            If AscW(Chars(intCount)) > 0 Then
                DestinationData = DestinationData & Chars(intCount)
            End If
        Next intCount
        Return DestinationData
    End Function
    ''' <summary>
    ''' Callback given to ProtocolThread by GetFunction. When OpenNewCard is set, it shows the reply
    ''' in a new received tab if requested, stores the response headers and logs the call. The reply
    ''' then goes to OpenInExternalProgram either way.
    ''' </summary>
    Private Sub GetThreadCompleted(ByVal getText As String, ByVal getTextcount As Integer, ByVal pCharSet As String, ByVal pLORVATRO_R As ArrayList, ByVal pLORVATRO_H As ArrayList, ByVal strThreadName As String, ByVal StartDate As Date, ByVal NewTab As Boolean, ByVal HttpText As String)
        If OpenNewCard Then
            If (NewTab) Then
                CreateNewReceivedTab(getText, HttpText, Nothing)
            End If
            aLORVATRO_R = pLORVATRO_R
            MakeHeaders_R_Look()
            AddInfoText(txtURL.Caption, StartDate, Now, "Completed")
        End If
        OpenInExternalProgram(getText)
        ' Each finished call adds prBarValue, capped at Maximum. With 3 repeats prBarValue is 33,
        ' so the bar reaches 99 rather than 100.
        If prBar.Value + prBarValue < prBar.Maximum Then
            prBar.Value = prBar.Value + prBarValue
        Else
            prBar.Value = prBar.Maximum
        End If
        ' Clears the busy flag that GetFunction raised, hides its picture and lets the form
        ' repaint.
        Var.SharedVariables.OpenStatus = False
        Me.PictureBox1.Visible = Var.SharedVariables.OpenStatus
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Same flow as GetThreadCompleted, except that the received tab is built inline. It is named
    ''' after FileName, which is also kept in the tab's Tag.
    ''' </summary>
    Private Sub PostThreadCompleted(ByVal getText As String, ByVal getTextcount As Integer, ByVal pCharSet As String, ByVal pLORVATRO_R As ArrayList, ByVal pLORVATRO_H As ArrayList, ByVal strThreadName As String, ByVal StartDate As Date, ByVal FileName As String)
        If OpenNewCard Then
            aLORVATRO_R = pLORVATRO_R
            MakeHeaders_R_Look()
            Dim myDate As Date = Now
            Dim TabText As String
            Dim dbfile As String
            Dim rtx2 As LORVATRO.UI.EPOrichtextBoxXML2
            Dim newTab1 As Boolean = False
            Dim count As Integer = tabControlReceived.TabCount
            Dim c As New LORVATRO.UI.EPOtabPage
            c.Name = "tab_" + CStr(count)
            c.Tag = FileName
            ' The title is the file name without folder or extension, cut to 15 characters plus
            ' "...".
            TabText = System.IO.Path.GetFileNameWithoutExtension(c.Tag)
            dbfile = c.Tag
            If TabText.Length > 15 Then
                TabText = TabText.Substring(0, 15) & "..."
            End If
            c.Text = " " & TabText
            tabControlReceived.TabPages.Add(c)
            rtx2 = New LORVATRO.UI.EPOrichtextBoxXML2
            rtx2.CollapsePanels()
            rtx2.rtx.BorderStyle = BorderStyle.None
            rtx2.Dock = DockStyle.Fill
            rtx2.Location = New System.Drawing.Point(0, 0)
            rtx2.Name = "rtxtReceived" + CStr(count)
            rtx2.Size = New System.Drawing.Size(312, 190)
            rtx2.TabIndex = count + 1
            rtx2.rtx.Text = getText
            c.Controls.Add(rtx2)
            c.Location = New System.Drawing.Point(4, 22)
            tabControlReceived.SelectedTab = c
            rtx2.FormatXML1(True)
            AddInfoText(txtURL.Caption, StartDate, Now, "Completed")
        End If
        OpenInExternalProgram(getText)
        If prBar.Value + prBarValue < prBar.Maximum Then
            prBar.Value = prBar.Value + prBarValue
        Else
            prBar.Value = prBar.Maximum
        End If
        Var.SharedVariables.OpenStatus = False
        Me.PictureBox1.Visible = Var.SharedVariables.OpenStatus
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Adds a received tab holding text and the HTTP response, then selects it. When NameTab is
    ''' Nothing, the title comes from the text's &lt;title&gt; element.
    ''' </summary>
    Private Sub CreateNewReceivedTab(ByVal text As String, ByVal httpText As String, ByVal NameTab As String)
        Dim count As Integer = tabControlReceived.TabPages.Count
        Dim c As New LORVATRO.UI.EPOtabPage
        c.Name = "received_tab_" + CStr(count)

        Dim start1 As Integer
        Dim end1 As Integer
        Dim TabText As String = ""
        If NameTab Is Nothing Then
            ' The index search runs on an upper-cased copy, so any case of the tag matches. For
            ' "<html><title>Hi</title>", start1 is 6 + 7 = 13 and end1 is 15, which gives "Hi".
            start1 = text.ToUpper.IndexOf("<TITLE>") + 7
            end1 = text.ToUpper.IndexOf("</TITLE>")
            Try
                ' Without both tags end1 is -1 and the length is negative, so Substring throws and
                ' the tab's own name is used instead.
                TabText = text.Substring(start1, end1 - start1)
            Catch
                TabText = c.Name
            End Try
            TabText = TabText.Replace(vbCr, "")
            TabText = TabText.Replace(vbLf, "")
            TabText = TabText.Replace(vbTab, "")
            TabText = TabText.Replace(vbCr, "")
        Else
            TabText = NameTab
        End If

        c.Text = " " & TabText
        tabControlReceived.TabPages.Add(c)
        Dim rtx2 As New LORVATRO.UI.EPOrichtextBoxXML2
        rtx2.CollapsePanels()
        rtx2.rtx.BorderStyle = BorderStyle.None
        rtx2.Dock = DockStyle.Fill
        rtx2.Location = New System.Drawing.Point(0, 0)
        rtx2.Name = "rtxtReceived" + CStr(count)
        rtx2.Size = New System.Drawing.Size(312, 190)
        rtx2.TabIndex = count + 1
        rtx2.HttpResponse = httpText
        rtx2.rtx.Text = text
        rtx2.Ratio = 3
        Try
            ' Text that fails to format is still shown. The failure is only logged as an alert.
            rtx2.FormatXML1(True)
        Catch
            AddInfoText(Err.Description, Now, Now, "Alert")
        End Try
        c.Controls.Add(rtx2)
        c.Location = New System.Drawing.Point(4, 22)
        tabControlReceived.SelectedTab = c
    End Sub
    ''' <summary>
    ''' Starts one request on a new thread and returns at once. The result arrives through
    ''' GetThreadCompleted.
    ''' </summary>
    Private Sub GetFunction(ByVal startDate As Date, ByVal createNewTab As Boolean)

        Var.SharedVariables.OpenStatus = True
        Me.PictureBox1.Visible = Var.SharedVariables.OpenStatus
        System.Windows.Forms.Application.DoEvents()

        Dim CertFileName As String
        Dim protocol As ProtocolThread
        ' A certificate file is passed only for URLs starting with "https".
        If txtURL.Caption.StartsWith("https") Then
            CertFileName = txtCertificate.FileName
        Else
            CertFileName = Nothing
        End If
        Dim Query As String = Nothing
        Dim ThreadGet As System.Threading.Thread
        Dim currentMethod As eMethod = pMethod
        ' A POST selection is sent as GET here, and every other method is passed through
        ' unchanged.
        If currentMethod = eMethod.ePOST Then
            currentMethod = eMethod.eGET
        End If
        protocol = New ProtocolThread(Me, txtUsername.Caption, txtPassword.Caption, txtURL.Caption, numTimeout.Caption, useFireWall, CertFileName, aLORVATRO_H, startDate, createNewTab, Nothing, currentMethod, True, Nothing, Query, AddressOf GetThreadCompleted)
        ThreadGet = New Thread(AddressOf protocol.BeginProcessingGET)
        ' Naming the thread after the URL makes concurrent repeated requests easy to tell apart.
        ThreadGet.Name = txtURL.Caption
        ThreadGet.Start()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MenuItem22_Click(Nothing, Nothing)
    End Sub

    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        Button6_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Exports the info list as a text file with one semicolon-separated line per row. A cancelled
    ''' save dialog returns Nothing and ends the method.
    ''' </summary>
    Private Sub MenuItem32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem32.Click
        Dim fileName As String
        Dim i As Integer
        Dim myStr As String = ""
        Dim savetxtLog As String
        Try
            savetxtLog = LORVATRO.config.options.returnValue("savetxtLog", LocalSetting)
        Catch
            savetxtLog = Nothing
        End Try
        fileName = DLGsave(dlgType.txt, savetxtLog, "log_program_" & Now.ToLongDateString & ".txt")
        If fileName Is Nothing Then
            Exit Sub
        End If
        Dim info As New cnet.LORVATROInfo
        myStr = ""
        ' ListView SubItems(0) is the item itself, so each line begins with the item text twice.
        ' Rows need at least six subitems, and this loop sits outside the Try.
        For i = 0 To lstInfo.Items.Count - 1
            myStr = myStr & lstInfo.Items.Item(i).Text
            myStr = myStr & ";" & lstInfo.Items.Item(i).SubItems(0).Text
            myStr = myStr & ";" & lstInfo.Items.Item(i).SubItems(1).Text
            myStr = myStr & ";" & lstInfo.Items.Item(i).SubItems(2).Text
            myStr = myStr & ";" & lstInfo.Items.Item(i).SubItems(3).Text
            myStr = myStr & ";" & lstInfo.Items.Item(i).SubItems(4).Text
            myStr = myStr & ";" & lstInfo.Items.Item(i).SubItems(5).Text
            myStr = myStr & vbCrLf
        Next i
        Try
            ' Only the write is guarded. An error there is logged in the info list instead of
            ' being shown.
            Dim myOut As New IO.StreamWriter(fileName)
            myOut.Write(myStr)
            myOut.Close()
        Catch
            AddInfoText(Err.Description, Now, Now, "Alert")

        End Try
    End Sub

    Private Sub pPassword_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    ''' <summary>
    ''' Hands the home page string to the shell, which opens it with its registered handler.
    ''' </summary>
    Private Sub picLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        System.Diagnostics.Process.Start(Var.SharedVariables.HomePage)

    End Sub

    Private Sub picLog_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    ''' <summary>
    ''' Opens the clear menu in screen coordinates, near the lower right of btnClear, by adding the
    ''' button's offsets to the form's location.
    ''' </summary>
    Private Sub btnClear_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.myClick
        Dim pC As New System.Drawing.Point
        pC.X = Me.Location.X + btnClear.Location.X + btnClear.Width - 10
        pC.Y = Me.Location.Y + btnClear.Location.Y + btnClear.Height + 30
        ContextMenuClear.Show(pC)
    End Sub
    ''' <summary>
    ''' Moves the split line to height y while resize mode (bResize) is on. Positions above
    ''' tabControlSend's top are ignored.
    ''' </summary>
    Sub myChange(ByVal X As Integer, ByVal y As Integer)
        If Not (bResize) OrElse y < tabControlSend.Location.Y Then
            Exit Sub
        End If
        Dim p5 As System.Drawing.Point = Nothing
        ' For example, with prBar at Y 500 and y = 280, lstInfo moves to 280 and gets height 220.
        p5.X = lstInfo.Location.X
        p5.Y = y
        lstInfo.Location = p5
        lstInfo.Height = prBar.Location.Y - y
        p5.Y = lstInfo.Location.Y
        ' When a header box is visible, it absorbs the height change. Otherwise the tab control
        ' above the line stretches down to y.
        If (rtxtSendHttpHeader.Visible) Then
            If rtxtSendHttpHeader.Location.Y < y Then
                rtxtSendHttpHeader.Height = (y - rtxtSendHttpHeader.Location.Y)
            Else
                ' If the header box starts below the line, its height collapses to zero rather
                ' than going negative.
                rtxtSendHttpHeader.Height = 0
            End If


        Else
            tabControlSend.Height = y - tabControlSend.Location.Y

        End If
        If rtxtReceivedHttpHeader.Visible Then
            If rtxtReceivedHttpHeader.Location.Y < y Then

                rtxtReceivedHttpHeader.Height = (y - rtxtReceivedHttpHeader.Location.Y)
            Else
                rtxtReceivedHttpHeader.Height = 0
            End If

        Else
            tabControlReceived.Height = y - tabControlReceived.Location.Y

        End If
    End Sub
    Private Sub sText_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The mouse position is relative to the control, so the control's location is added to put
        ' it in the coordinates myChange uses.
        myChange(lstInfo.Location.X + e.X, lstInfo.Location.Y + e.Y)
    End Sub

    Private Sub rtxtReceivedHttpHeader_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        myChange(rtxtReceivedHttpHeader.Location.X + e.X, rtxtReceivedHttpHeader.Location.Y + e.Y)

    End Sub
    Private Sub rtxtSendHttpHeader_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        myChange(rtxtSendHttpHeader.Location.X + e.X, rtxtSendHttpHeader.Location.Y + e.Y)

    End Sub
    ''' <summary>
    ''' A click ends resize mode, so later mouse moves no longer reach myChange.
    ''' </summary>
    Private Sub sText_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If bResize Then
            bResize = False
        End If
        Exit Sub

    End Sub
    ''' <summary>
    ''' Records the pointer position within the resize button in pResize.
    ''' </summary>
    Private Sub btnResize_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        pResize.X = e.X
        pResize.Y = e.Y
        If bResize Then
            Exit Sub
        End If

    End Sub

    Private Sub rtxtReceived_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    ''' <summary>
    ''' Saves the current configuration beside the request as WorkingDirectory &amp;
    ''' "Config\config_&lt;name&gt;.xml". For "Order.xml" that is "config_Order.xml". Any old file
    ''' of that name is deleted first.
    ''' </summary>
    Private Sub SaveConfigurationWithFileAtachment(ByVal fFileName As String)
        Dim configFile As String
        Try
            configFile = Var.SharedVariables.WorkingDirectory & "Config\config_" & System.IO.Path.GetFileNameWithoutExtension(fFileName) & ".xml"
            If System.IO.File.Exists(configFile) Then System.IO.File.Delete(configFile)
            SaveConfiguration(configFile, False)
        Catch
            AddInfoText(Err.Description, Now, Now, "Alert")
        End Try
    End Sub
    ''' <summary>
    ''' Adds the URL to the history, then posts once with saving. When repeats are confirmed, it
    ''' posts numRepeat - 1 more times without saving again.
    ''' </summary>
    Private Sub BtnPOstSelected_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPost.myClick


        Try
            StoreUri()
            Me.Cursor = Cursors.WaitCursor
            pLastUri = txtURL.Caption
            prBar.Value = 0
            If Repeat() Then
                'post now
                PostAction(False, True)
                'post again
                For I As Integer = 1 To System.Convert.ToInt16(numRepeat.Caption) - 1
                    PostAction(False, False)
                Next
            Else
                PostAction(False, True)
            End If
        Catch
            LORVATRO.UI.MessageBox.Show(Err.Description, LORVATRO.UI.msgboxLORVATRO.dlg.INFORMATION)
        Finally
            Me.Cursor = Cursors.Arrow
        End Try


    End Sub

    ''' <summary>
    ''' Marks the transfer as an upload, optionally saves the request tabs and clears the received
    ''' headers. It calls Send only in the HTTP_POST_GET and SOAP modes.
    ''' </summary>
    Private Sub PostAction(ByVal CreateTabs As Boolean, ByVal bStore As Boolean)
        Transfer = eTransfer.UPLOAD
        Dim StartDate As Date
        If bStore Then
            SaveRequest()
        End If
        MakeHeaders_R_clear()
        If Mode = eMode.HTTP_POST_GET Or Mode = eMode.SOAP Then
            StartDate = Now
            Send(False, False, bStore)
        End If
    End Sub

    ''' <summary>
    ''' Shows the registration dialog modally, then refreshes the window title so a new registration
    ''' shows at once.
    ''' </summary>
    Private Sub MenuItem30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Result As DialogResult
        Dim frmReg As New LORVATRO.Licence.frmRegistration(Var.SharedVariables.ApplicationName, Var.SharedVariables.WorkingDirectory, Var.SharedVariables.email, Var.SharedVariables.LicenceName, Var.SharedVariables.VersionMajor, Var.SharedVariables.VersionMinor, Var.SharedVariables.WorkingDirectory)
        Result = frmReg.ShowDialog()
        SetMyNAME()
    End Sub

    ''' <summary>
    ''' Builds the title suffix. The default is " - Freeware", or the activate notice when option
    ''' "R" equals 1. With the licence file present, it shows the organization from
    ''' registration.xml, or nothing when that value is blank.
    ''' </summary>
    Public Sub SetMyNAME()
        Dim RegText As String
        Dim DefaultText As String = " - Freeware"
        Dim LicenceFile As String
        Dim RegFile As String
        Try
            If CDbl(LORVATRO.config.options.returnValue("R", LocalSetting)) = 1 Then
                DefaultText = "  (Licenced, please activate)"
            End If
        Catch
            AddInfoText(Err.Description, Now, Now, "Alert")
        End Try
        Try
            RegFile = Var.SharedVariables.WorkingDirectory & "\config\registration.xml"
            LicenceFile = Var.SharedVariables.WorkingDirectoryLicence & Var.SharedVariables.ApplicationShortCut & "reg.dat"
            If System.IO.File.Exists(LicenceFile) Then
                If LORVATRO.config.options.returnValue("TxtOrganization", RegFile).Trim() <> "" Then
                    RegText = "  Registered for " & LORVATRO.config.options.returnValue("TxtOrganization", RegFile)
                Else
                    RegText = ""
                End If
            Else
                RegText = DefaultText
            End If
        Catch
            ' Any failure while reading the registration falls back to the default text.
            RegText = DefaultText
            AddInfoText(Err.Description, Now, Now, "Alert")
        End Try
        Me.Text = Var.SharedVariables.ApplicationName & RegText
    End Sub

    Private Sub MenuItem31_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem31.Click
        Try
            System.Diagnostics.Process.Start(Var.SharedVariables.ApplicationDir & "License.pdf")
        Catch
            LORVATRO.UI.MessageBox.Show(Err.Description, LORVATRO.UI.msgboxLORVATRO.dlg.ATTENTION)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the Description and URL of the first Configuration row into the ByRef arguments. It
    ''' returns False for a Nothing name, an unreadable file or a missing Description column.
    ''' </summary>
    Private Function LoadItem(ByVal FileName As String, ByRef Destination As String, ByRef Description As String) As Boolean
        Dim dsItem As New DataSet
        Dim dtItem As DataTable
        Dim rowItem As DataRow
        Try
            If Not FileName Is Nothing Then
                dsItem.ReadXml(FileName)
            Else
                Return False
            End If
        Catch
            AddInfoText(Err.Description, Now, Now, "Alert")
            Return False
        End Try
        dtItem = dsItem.Tables("Configuration")
        With dtItem
            ' The file needs at least one Configuration row, because Rows(0) is read before any
            ' check.
            rowItem = .Rows(0)
            If Not .Columns.Contains("Description") Then
                Return False
            End If
            Description = rowItem(UCase("Description"))
            Destination = rowItem(UCase("URL"))
        End With
        Return True
    End Function

    ''' <summary>
    ''' Adds the URL to the dropdown only once. Duplicates are detected through aArrayListURL by
    ''' exact, case-sensitive string match.
    ''' </summary>
    Private Sub StoreUri()
        If aArrayListURL.IndexOf(txtURL.Caption) = -1 Then
            txtURL.Items.Add(txtURL.Caption)
            aArrayListURL.Add(txtURL.Caption)
        End If
    End Sub

    ''' <summary>
    ''' Runs GETmode numRepeat times when Repeat confirms, or once otherwise. prBarValue splits the
    ''' progress bar evenly between the runs.
    ''' </summary>
    Private Sub btnGEt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGet.myClick
        Try
            Me.Cursor = Cursors.WaitCursor
            pLastUri = txtURL.Caption
            prBar.Value = 0
            If Repeat() Then
                For I As Integer = 0 To CInt(numRepeat.Value - 1)
                    ' The share is rounded to an integer, for example 100 / 7 = 14.29 gives 14, so
                    ' the bar may stop just short of 100.
                    prBarValue = CInt(Math.Round(100 / numRepeat.Value, 2))
                    GETmode(True)
                Next
            Else
                prBarValue = 100
                GETmode(True)
            End If
        Catch
            LORVATRO.UI.MessageBox.Show(Err.Description, LORVATRO.UI.msgboxLORVATRO.dlg.ATTENTION)
        Finally
            Me.Cursor = Cursors.Arrow
        End Try
    End Sub
    ''' <summary>
    ''' Treats 0 as 1 and asks for confirmation when more than one run is set. It returns True only
    ''' on Yes, and with a value of 1 nothing is returned explicitly, so the default False applies.
    ''' </summary>
    Private Function Repeat() As Boolean
        If numRepeat.Value = 0 Then
            numRepeat.Value = 1
        End If
        If numRepeat.Value > 1 Then
            Dim Result As MsgBoxResult = LORVATRO.UI.MessageBox.Show("Do you really want to repeat a selected action " & numRepeat.Value & " times?", LORVATRO.UI.msgboxLORVATRO.dlg.QUESTION_YESNO)
            If Result = MsgBoxResult.Yes Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

End Class
