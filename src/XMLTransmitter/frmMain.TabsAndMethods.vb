' Handles the main window's menu and toolbar events for building and sending HTTP and SOAP
' requests. It opens request and response tabs, each holding a docked XML editor, and keeps the
' editable outgoing header list in step with the chosen HTTP method. It also toggles the splitter
' panes and drives the progress bar. Request tabs are backed by a new file under the working
' directory's XML log folder, and the tab's TagControlClass tag carries that file name for the
' delete handlers. Header edits live in aLORVATRO_H, which is rebound to rtxtSendHttpHeader by
' clearing and then resetting DataSource. Many menu items just forward to button handlers or to
' shared helpers such as ModifyH, createBlankPage and PostAction.
#Region " Imports "

Imports LORVATRO.UI
Imports LORVATRO.Secure
Imports LORVATRO.Config
Imports LORVATRO.Licence
Imports LORVATRO.Storage
Imports LORVATRO.NETFramework
Imports LORVATROInterface
Imports System.IO
Imports System.Xml
Imports EPOXMLProtocolModule
Imports System.ComponentModel
Imports System.Reflection.StrongNameKeyPair
Imports System.IO.StringReader
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Timers

#End Region

Partial Public Class frmMain
    Inherits LORVATRO.UI.frmUImain


    ''' <summary>
    ''' Prepares a download: it clears the received headers, marks the transfer as DOWNLOAD and
    ''' records the current URL in pLastUri. It then calls GetFunction only when Mode is
    ''' HTTP_POST_GET or SOAP; in any other mode nothing is fetched.
    ''' </summary>
    Private Function GETmode(ByVal createNewTab As Boolean) As Boolean

        MakeHeaders_R_clear()

        Transfer = eTransfer.DOWNLOAD

        Dim LastDate As DateTime = Now
        ' pLastUri is captured before the request starts, so it holds the URL that was actually
        ' requested even if txtURL changes later.
        pLastUri = txtURL.Caption

        If Mode = eMode.HTTP_POST_GET Or Mode = eMode.SOAP Then
            Dim NewDate As DateTime = Now
            GetFunction(NewDate, createNewTab)
        End If
    End Function

    ''' <summary>
    ''' Forwards to the GET button handler with Nothing for sender and args, so that handler must
    ''' not depend on either.
    ''' </summary>
    Private Sub MenuItem34_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem34.Click
        btnGEt_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Walks the bar from 0 to 100, calling DoEvents each step so the form repaints and stays
    ''' responsive, and then resets everything through clearProgress. Setting ProgressBar.Value
    ''' above Maximum throws, so prBar's Maximum must be at least 100.
    ''' </summary>
    Public Sub makeProgress()
        For i As Integer = 0 To 100
            System.Windows.Forms.Application.DoEvents()
            prBar.Value = i
        Next
        clearProgress()
    End Sub

    ''' <summary>
    ''' Resets the bar, the shared status text, the busy picture and the cursor together. Any
    ''' exception is swallowed, so callers never see a failure from this reset.
    ''' </summary>
    Public Sub clearProgress()
        Try
            prBar.Value = 0
            Var.SharedVariables.ClearStatus()
            PictureBox1.Visible = False
            Cursor = Cursors.Arrow
        Catch ex As Exception

        End Try
    End Sub
 
    ''' <summary>
    ''' Edits the header list in a modal frmHeaders. Only on OK does the returned list replace
    ''' aLORVATRO_H and get written through UpdateConfiguration; Cancel leaves both unchanged.
    ''' </summary>
    Private Sub ModifyH()
        Dim frm As New frmHeaders(aLORVATRO_H)
        If frm.ShowDialog = DialogResult.OK Then
            aLORVATRO_H = frm.aLORVATRO
            UpdateConfiguration()
        End If
    End Sub
    Private Sub MenuItem38_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem38.Click
        ModifyH()
    End Sub
    ''' <summary>
    ''' Setting DataSource to Nothing first makes the control rebind even when the same ArrayList
    ''' instance is passed back in.
    ''' </summary>
    Private Sub UpdateSendHeaders(ByVal headers As ArrayList)
        aLORVATRO_H = headers
        rtxtSendHttpHeader.DataSource = Nothing
        rtxtSendHttpHeader.DataSource = aLORVATRO_H
    End Sub

   
    ''' <summary>
    ''' Log collapses SplitContainer1's second panel and Headers collapses SplitContainer2's second
    ''' panel. A value not listed changes nothing, but RefreshControls still runs.
    ''' </summary>
    Private Sub UpdateView(ByVal e As viewType, ByVal state As Boolean)
        Select Case e
            Case viewType.Log
                ' A state of True collapses the panel. Left is SplitContainer3's request half
                ' (Panel1), Right its response half (Panel2).
                SplitContainer1.Panel2Collapsed = state
            Case viewType.Left
                SplitContainer3.Panel1Collapsed = state
            Case viewType.Headers
                SplitContainer2.Panel2Collapsed = state
            Case viewType.Right
                SplitContainer3.Panel2Collapsed = state
        End Select
        RefreshControls()
    End Sub
    Private Sub btnView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnView.myClick
        ' frmView receives each pane's visibility as the inverse of its collapsed flag, in the
        ' order log, headers, left, right. It is shown modeless and then made TopMost so it stays
        ' above the main form.
        Dim frmView1 As frmView = New frmView(Not Me.SplitContainer1.Panel2Collapsed, Not Me.SplitContainer2.Panel2Collapsed, Not Me.SplitContainer3.Panel1Collapsed, Not Me.SplitContainer3.Panel2Collapsed)
        frmView1.Show()
        frmView1.TopMost = True
    End Sub
   
  
    ''' <summary>
    ''' Tag is used as a visibility marker: a nonzero value while the control is shown, 0 while it
    ''' is hidden.
    ''' </summary>
    Private Sub rtxtReceivedHttpHeader_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtxtReceivedHttpHeader.VisibleChanged
        If rtxtReceivedHttpHeader.Visible = True Then
            rtxtReceivedHttpHeader.Tag = 88
        Else
            rtxtReceivedHttpHeader.Tag = 0
        End If
    End Sub


    Private Sub rtxtSendHttpHeader_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtxtSendHttpHeader.VisibleChanged
        If rtxtSendHttpHeader.Visible = True Then
            rtxtSendHttpHeader.Tag = 88
        Else
            rtxtSendHttpHeader.Tag = 0
        End If
    End Sub


    
    Private Sub lstINfo_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If lstInfo.Visible = True Then
            lstInfo.Tag = 64
        Else
            lstInfo.Tag = 0
        End If
    End Sub


   
    Private Sub btnImportWSDL_myClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImportWSDL.myClick
        ' The URI is stored before the menu opens, so the import items work from the address
        ' currently typed.
        Me.StoreUri()

        ' The menu is placed in screen coordinates. The form's location is added to the button's
        ' offset, just inside the button's right edge, and below it past
        ' SplitContainerMain.Panel1. For example, with the form at (100,50), the button at (200,5)
        ' sized 80x25 and Panel1 40 high, X = 100+200+80-10 = 370 and Y = 50+5+25+30+40 = 150.
        Dim p As Point = New Point
        p.X = Me.Location.X + btnImportWSDL.Location.X + btnImportWSDL.Width - 10
        p.Y = Me.Location.Y + btnImportWSDL.Location.Y + btnImportWSDL.Height + 30 + SplitContainerMain.Panel1.Height
        ContextMenuStripImportWSDL.Show(p)
    End Sub
    Private Sub ImportFinished()
    End Sub

    Private Sub btnHeaders_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ModifyH()
    End Sub

    ''' <summary>
    ''' Stops the timer-driven bar and marks pBar as none, but leaves prBar at its current value.
    ''' </summary>
    Private Sub MakeProgress2STOP()
        Timer1.Stop()
        pBar = eBar.none
    End Sub

    ''' <summary>
    ''' Advances the bar one step per tick; on reaching Maximum it stops the timer and resets the
    ''' bar to 0. System.Timers raises Elapsed on a pool thread unless SynchronizingObject is set,
    ''' and touching prBar here requires that it is set to this form.
    ''' </summary>
    Private Sub Timer1_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Timer1.Elapsed
        If prBar.Value < prBar.Maximum Then
            prBar.Value += 1
        Else
            Me.Timer1.Stop()
            Me.prBar.Value = 0
        End If
    End Sub

    Private Sub MenuItem40_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem40.Click
        btnView_Click(Nothing, Nothing)
    End Sub

    Private Sub comProtocol_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        btnGet.Text = "   GET"
        btnPost.Text = "   POST"
    End Sub

    Private Sub Button5_Click_2(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dir As New ArrayList
        For i As Integer = 0 To dir.Count - 1
        Next

    End Sub

    Private Sub Button5_Click_1(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim dir As New ArrayList
        For i As Integer = 0 To dir.Count - 1
        Next

    End Sub

    Private Sub MenuItem43_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem43.Click

        WSDLlink()

    End Sub
    Private Sub WSDLlink()
        Dim asmxIndex As Integer
        If txtURL.Text.IndexOf("?wsdl") = -1 Then
            asmxIndex = txtURL.Text.IndexOf(".asmx")
            If asmxIndex = -1 Then
                LORVATRO.UI.MessageBox.Show("Please define valid web service link." & vbNewLine & Err.Description, msgboxLORVATRO.dlg.OK)
            Else
                ' asmxIndex + 5 keeps exactly the five characters of ".asmx" and drops any path or
                ' query after them.
                txtURL.Text = txtURL.Text.Substring(0, asmxIndex + 5)
            End If

            txtURL.Text = txtURL.Text() + "?wsdl"
        End If
        btnGEt_Click(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Reads the first element two levels below the document element and returns its namespace URI
    ''' and local name joined by "/". For example, Envelope &gt; Body &gt; GetQuote in namespace
    ''' "urn:svc" gives "urn:svc/GetQuote". Malformed XML throws from LoadXml, and a document
    ''' without those nested children fails on the indexing.
    ''' </summary>
    Private Function FindSOAPService(ByVal XMLstring As String) As String
        Dim doc As New XmlDocument
        doc.LoadXml(XMLstring)
        Dim nodes As XmlNodeList = doc.SelectNodes("child::*")
        Return nodes(0).ChildNodes(0).ChildNodes(0).NamespaceURI & "/" & nodes(0).ChildNodes(0).ChildNodes(0).LocalName
    End Function

    Private Sub MenuItem49_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem49.Click
        Dim frFeedback As frmFeedBack = New frmFeedBack("feedback@vendor.example", Var.SharedVariables.WorkingDirectory)
        frFeedback.ShowDialog()
    End Sub

    Private Sub ImportWSDL(ByVal myfileNAme As String)

    End Sub

    Private Sub MenuItem50_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem50.Click

        ImportWSDL(Nothing)

    End Sub

    Public Sub Storno()
    End Sub

    Private Sub rtxtSendHttpHeader_Navigate(ByVal sender As Object, ByVal ne As System.Windows.Forms.NavigateEventArgs) Handles rtxtSendHttpHeader.Navigate

    End Sub

    ''' <summary>
    ''' Returns the clipboard's Unicode text, or Nothing when the clipboard holds no text in that
    ''' format. The result is assigned through the function name rather than with Return. Clipboard
    ''' access needs an STA thread, which a WinForms UI thread is.
    ''' </summary>
    Public Function GetClipboardText() As String
        Dim iData As IDataObject
        iData = Clipboard.GetDataObject()
        With iData
            If .GetDataPresent(DataFormats.UnicodeText) Then
                GetClipboardText = .GetData(DataFormats.UnicodeText)
            Else
                GetClipboardText = Nothing
            End If
        End With
    End Function

    Private Sub MenuItem51_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem51.Click
        Dim frm As frmHotKeys = New frmHotKeys
        frm.ShowDialog()
    End Sub

    Private Sub btnHeaders_myClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ModifyH()
    End Sub

    ''' <summary>
    ''' Picks a start folder from the "savetxtXML" option, falling back to the last configuration
    ''' dialog path when the lookup throws or returns an empty string. It then asks for a target
    ''' name.
    ''' </summary>
    Private Sub btnSaveAS_myClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveAS.myClick
        Dim StrOut As String
        Dim mFolder As String
        Try
            mFolder = LORVATRO.config.options.returnValue("savetxtXML", LocalSetting)
        Catch
            mFolder = ""
        End Try

        If mFolder.Length = 0 Then mFolder = Me.OpenConfigurationFileDialogLastPath
        StrOut = Me.DLGsave(dlgType.xml, mFolder, "")
        ' DLGsave returning Nothing means the dialog was cancelled. Otherwise the chosen folder is
        ' remembered for the next dialog before the name is checked.
        If StrOut Is Nothing Then
            Exit Sub
        Else
            Me.OpenConfigurationFileDialogLastPath = Path.GetDirectoryName(StrOut)
        End If

        Dim myMag As msgboxLORVATRO
        ' An empty name only builds a warning; a non-empty name saves the request through
        ' SaveRequestAS.
        If StrOut.Length = 0 Then
            myMag = New msgboxLORVATRO(msgboxLORVATRO.dlg.Warning, "Please type file name.", Var.SharedVariables.ApplicationName, "", "")
        Else
            SaveRequestAS(StrOut)
        End If
    End Sub

    Private Sub MenuItem53_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem53.Click
        createBlankPage(True, "")
    End Sub

    ''' <summary>
    ''' Adds a tab to the send control (leftSide True) or the received control, hosting a docked
    ''' EPOrichtextBoxXML2, selects it and returns it. Text passed in is formatted and, if asked,
    ''' syntax-highlighted. It returns Nothing only when the fallback save dialog on the request
    ''' side is cancelled.
    ''' </summary>
    Private Function createBlankPage(ByVal leftSide As Boolean, ByVal OriginalFileName As String, Optional ByVal myText As String = Nothing, Optional ByVal HighLightSyntax As Boolean = False, Optional ByVal FormatSpecial As Boolean = True, Optional ByVal Caption As String = "") As TabPage
        Dim tempTabPage As New EPOtabPage
        If leftSide = True Then
            tempTabPage.Name = "tab_" & tabControlSend.TabPages.Count.ToString
            ' The GUID makes each request file name unique. The full path is WorkingDirectory +
            ' "XML\" + LogDirectory + "\Request_<guid>.xml", so WorkingDirectory must end with a
            ' separator and the folder must already exist, because StreamWriter does not create
            ' directories.
            Dim requestName As String = "Request_" & Guid.NewGuid.ToString
            Dim myfilename As String = "XML\" & Me.LogDirectory & "\" & requestName & ".xml"
            myfilename = Var.SharedVariables.WorkingDirectory & myfilename
            If File.Exists(myfilename) = True Then File.Delete(myfilename)
            If File.Exists(myfilename) = False Then
                ' The file is written even when myText is Nothing or empty, leaving an empty file
                ' that backs the new tab.
                Dim re As StreamWriter = New StreamWriter(myfilename)
                If Not myText Is Nothing AndAlso myText.Length > 0 Then
                    re.Write(myText)
                End If
                re.Close()
            Else
                myfilename = DLGsave(dlgType.xml, Nothing, Nothing)
                If myfilename = "" Or myfilename Is Nothing Then Return Nothing

            End If
            ' The tag object is how other handlers find the tab's file; btnDeleteSend_myClick
            ' reads its FileNameConfig.
            Dim myTag As New TagControlClass
            myTag.FileName = myfilename
            tempTabPage.Tag = myTag
            If Caption = "" Then
                tempTabPage.Text = "Request " & tabControlSend.TabPages.Count.ToString

            Else
                tempTabPage.Text = Caption

            End If
            Me.tabControlSend.TabPages.Add(tempTabPage)
            Me.tabControlSend.SelectedTab = tempTabPage

            Dim tempRichTextBoxXML2 As EPOrichtextBoxXML2 = New EPOrichtextBoxXML2
            tempRichTextBoxXML2.CollapsePanels()
            tempRichTextBoxXML2.rtx.BorderStyle = BorderStyle.None
            tempRichTextBoxXML2.Dock = DockStyle.Fill
            tempRichTextBoxXML2.Location = New Point(0, 0)
            tempRichTextBoxXML2.Name = "rtxtSend" + (Me.tabControlSend.TabPages.Count - 1).ToString()
            tempRichTextBoxXML2.Size = New Size(312, 190)
            tempRichTextBoxXML2.Ratio = 3

            tempRichTextBoxXML2.StrOriginalFile = OriginalFileName
            tempRichTextBoxXML2.FileNameCaption = Caption
            ' Formatting and highlighting run only when text is supplied; a Nothing text gives an
            ' empty editor with no formatting. FormatSpecial defaults to True.
            If myText Is Nothing Then
                tempRichTextBoxXML2.rtx.Text = ""
            Else
                tempRichTextBoxXML2.rtx.Text = myText
                tempRichTextBoxXML2.FormatXML1(FormatSpecial)
                If HighLightSyntax = True Then tempRichTextBoxXML2.rtxHighLightSyntax()
            End If
            tempTabPage.Controls.Add(tempRichTextBoxXML2)
            tempTabPage.Location = New Point(4, 22)
            ' The events are subscribed through the class name, not the instance, so they are
            ' type-level events. The received side wires the same three handlers.
            AddHandler EPOrichtextBoxXML2.TextChangedLORVATRO, AddressOf rtxtSend_TextChanged
            AddHandler EPOrichtextBoxXML2.XSLTChangedLORVATRO, AddressOf rtxtSend_XSLTChangedLORVATRO
            AddHandler EPOrichtextBoxXML2.OpenXMLEditorEvent, AddressOf OpenXMLEditor
        Else
            tempTabPage.Name = "received_tab_" & tabControlReceived.TabPages.Count.ToString
            If leftSide = True Then
                Dim myTag As New TagControlClass
                myTag.FileName = "CLEAR"
                tempTabPage.Tag = myTag
            Else
                ' On this branch the Tag is the plain string "CLEAR" rather than a
                ' TagControlClass.
                tempTabPage.Tag = "CLEAR"
            End If
            ' The response text is written to OriginalFileName only when a name is given. That
            ' name must not be Nothing, and myText must not be Nothing when a name is given, since
            ' both are read through .Length.
            If OriginalFileName.Length > 0 Then

                Dim re As StreamWriter = New StreamWriter(OriginalFileName)
                If myText.Length > 0 Then re.Write(myText)
                re.Close()
            End If
            If Caption = "" Then
                tempTabPage.Text = "Response " & tabControlReceived.TabPages.Count.ToString

            Else
                tempTabPage.Text = Caption

            End If
            Me.tabControlReceived.TabPages.Add(tempTabPage)
            Me.tabControlReceived.SelectedTab = tempTabPage

            Dim tempRichTextBoxXML2 As EPOrichtextBoxXML2 = New EPOrichtextBoxXML2
            tempRichTextBoxXML2.CollapsePanels()
            tempRichTextBoxXML2.rtx.BorderStyle = BorderStyle.None
            tempRichTextBoxXML2.Dock = DockStyle.Fill
            tempRichTextBoxXML2.Location = New Point(0, 0)
            tempRichTextBoxXML2.Name = "rtxtReceived" + (Me.tabControlReceived.TabPages.Count - 1).ToString()
            tempRichTextBoxXML2.Size = New Size(312, 190)
            tempRichTextBoxXML2.Ratio = 3

            tempRichTextBoxXML2.StrOriginalFile = OriginalFileName
            ' The received editor's caption is the tab text, so it gets "Response n" when no
            ' Caption is passed; the request side copies the Caption argument as given.
            tempRichTextBoxXML2.FileNameCaption = tempTabPage.Text
            If myText Is Nothing Then
                tempRichTextBoxXML2.rtx.Text = ""
            Else
                tempRichTextBoxXML2.rtx.Text = myText
                tempRichTextBoxXML2.FormatXML1(FormatSpecial)
                If HighLightSyntax = True Then tempRichTextBoxXML2.rtxHighLightSyntax()
            End If
            tempTabPage.Controls.Add(tempRichTextBoxXML2)
            tempTabPage.Location = New Point(4, 22)
            AddHandler EPOrichtextBoxXML2.TextChangedLORVATRO, AddressOf rtxtSend_TextChanged
            AddHandler EPOrichtextBoxXML2.XSLTChangedLORVATRO, AddressOf rtxtSend_XSLTChangedLORVATRO
            AddHandler EPOrichtextBoxXML2.OpenXMLEditorEvent, AddressOf OpenXMLEditor

        End If
        Return tempTabPage

    End Function

    Private Sub MenuItem54_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem54.Click
        createBlankPage(False, "")
    End Sub

    ''' <summary>
    ''' On OK, any WSDL chosen in the template dialog is imported first. A template file, if chosen,
    ''' is then opened as configuration, the send control switches to index 1, and the request is
    ''' posted.
    ''' </summary>
    Private Sub OpenTemplate()
        Dim frmtemplate As frmTemplates = New frmTemplates
        If frmtemplate.ShowDialog = DialogResult.OK Then
            If frmtemplate.WSDL Is Nothing = False Then
                ImportWSDLfile(frmtemplate.WSDL, False)
            End If
            If frmtemplate.fileTemplate Is Nothing Then
            Else
                Me.OpenConfiguration(frmtemplate.fileTemplate)
                Me.tabControlSend.SelectedIndex = 1
                PostAction(True, True)
            End If
        End If
    End Sub

    Private Sub MenuItem56_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem56.Click
        ' ShowDialog returns a DialogResult that is stored as MsgBoxResult; OK compares equal to
        ' Ok because both have the value 1. Only then is the activation key sent and the shown
        ' name refreshed.
        Dim frmReg As frmRegistrationCode = New frmRegistrationCode(Var.SharedVariables.LicenceName, Var.SharedVariables.WorkingDirectory, Var.SharedVariables.VersionMajor, Var.SharedVariables.VersionMinor, Var.SharedVariables.ApplicationName)
        Dim x As MsgBoxResult = frmReg.ShowDialog()
        If x = MsgBoxResult.Ok Then
            Me.SendActivateKey()
            Me.SetMyNAME()
        End If
    End Sub

    Private Sub MenuItem26_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem26.Click
        PostAction(True, True)
    End Sub

    Private Sub btnFavorities_Load(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub MenuItem60_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub MenuItem59_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frm As frmAddFavoreties = New frmAddFavoreties()
        frm.ShowDialog()

    End Sub

    Private Sub MenuItem58_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem58.Click
        OpenTemplate()
    End Sub


    Private Sub EpOtextbox1_Load(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub comProtocol1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim myProtocol As String = ""
        Dim myPort As String = ""
        Try
            Dim myUrl As Uri = New Uri(txtURL.Caption)
            myProtocol = myUrl.Scheme
            myPort = myUrl.Port
        Catch
            Me.AddInfoText(Err.Description, Now, Now, "Alert")
        End Try

        ' Mode ends as SOAP after both blocks, and the Else branch then shows comMethod and
        ' reapplies the current method's captions through comMethod_SelectedIndexChanged.
        Mode = eMode.HTTP_POST_GET
        If myProtocol <> "" Then
            txtURL.Caption = txtURL.Caption.Replace(myProtocol, "http")
            If myPort <> "" AndAlso Convert.ToInt32(myPort) < 80 Then txtURL.Caption = txtURL.Caption.Replace(":" & myPort, ":80")
        End If

        Mode = eMode.SOAP
        If myProtocol <> "" Then
            txtURL.Caption = txtURL.Caption.Replace(myProtocol, "http")
            If myPort <> "" AndAlso Convert.ToInt32(myPort) < 80 Then txtURL.Caption = txtURL.Caption.Replace(":" & myPort, ":80")
        End If

        If Mode = eMode.FTP Then
            Me.comMethod.Visible = False

            btnGet.Enabled = True
            Me.menuPostAll.Enabled = True
            btnPost.Enabled = True

            btnGet.Caption = " Download"
            btnPost.Caption = " Upload"
            menuPostAll.Text = " Upload all"
        Else
            Me.comMethod.Visible = True
            Me.comMethod_SelectedIndexChanged(Nothing, Nothing)
        End If


    End Sub

    Private Sub btnUp_Load(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Restores the default Get and Post captions and enables every send command, including WSDL
    ''' creation.
    ''' </summary>
    Private Sub ResetMethods()
        btnPost.Caption = " Post"
        btnPost.Enabled = True
        Me.menuPostAll.Text = "Post all"
        Me.menuPostAll.Enabled = True

        Me.btnGet.Caption = " Get"
        btnGet.Enabled = True
        Me.ToolStripMenuGet.Text = "Get"
        Me.ToolStripMenuGet.Enabled = True
        Me.ToolStripMenuGetCreateWSDL.Enabled = True
    End Sub
    Private Sub comMethod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comMethod.SelectedIndexChanged

        ' The combo order must match the eMethod values, because the index is cast directly.
        ' Index 0 (ePOST) restores the default Get and Post captions and returns before the METHOD
        ' header is touched.
        pMethod = CType(comMethod.SelectedIndex, eMethod)
        If comMethod.SelectedIndex = 0 Then
            ResetMethods()
            Exit Sub
        End If

        ' Methods other than POST and PUT are sent through the Get button, and Post and Post all
        ' are disabled. Selecting "DELETE", for example, captions btnGet " DELETE" and disables
        ' WSDL creation, which stays enabled only for the texts POST and GET.
        If pMethod <> eMethod.ePOST And pMethod <> eMethod.ePUT Then
            btnGet.Caption = " " & comMethod.Text
            ToolStripMenuGet.Text = " " & comMethod.Text
            btnPost.Caption = " Post"
            menuPostAll.Text = " Post all"
            If comMethod.Text.ToUpper <> "POST" And comMethod.Text.ToUpper <> "GET" Then
                ToolStripMenuGetCreateWSDL.Enabled = False
            Else
                ToolStripMenuGetCreateWSDL.Enabled = True
            End If
            btnGet.Enabled = True
            btnPost.Enabled = False
            menuPostAll.Enabled = False
        Else
            ' PUT disables Get and captions Post as " PUT" and " PUT all"; POST keeps Get enabled
            ' with the menu text " Get".
            If pMethod = eMethod.ePUT Then
                btnGet.Enabled = False
            Else
                btnGet.Enabled = True
            End If
            btnPost.Enabled = True
            Me.menuPostAll.Enabled = True
            btnGet.Caption = " GET"
            If pMethod <> eMethod.ePOST Then
                ToolStripMenuGet.Text = " " & comMethod.Text
            Else
                ToolStripMenuGet.Text = " Get"
            End If
            btnPost.Caption = " " & comMethod.Text
            menuPostAll.Text = " " & comMethod.Text & " all"
        End If
        ' Every header named METHOD, in any letter case, receives the combo text. Each element is
        ' read into EPOH, possibly changed and stored back at k; if HTTPheaders is a value type,
        ' this write-back is what makes the change stick. Any failure, such as an element of
        ' another type, is logged as an Alert.
        Try
            Dim HFound As Boolean = False
            Dim EPOH As EPOXMLProtocolModuleSSL.HTTPheaders
            Dim k, c As Integer
            For k = 0 To aLORVATRO_H.Count - 1
                EPOH = aLORVATRO_H(k)
                If EPOH.Name.ToUpper = "METHOD" Then
                    HFound = True
                    EPOH.Value = comMethod.Text
                End If
                aLORVATRO_H(k) = EPOH
            Next
            rtxtSendHttpHeader.DataSource = Nothing
            rtxtSendHttpHeader.DataSource = aLORVATRO_H
        Catch
            Me.AddInfoText(Err.Description, Now, Now, "Alert")
        End Try
    End Sub

    Private Sub btnBlankLeft_myClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBlankLeft.myClick
        createBlankPage(True, "")

    End Sub

    Private Sub EpObutton2_myClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles EpObutton2.myClick
        createBlankPage(False, "")
    End Sub

    Private Sub btnDeleteSend_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteSend.Load

    End Sub

    Private Sub btnBlankLeft_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBlankLeft.Load

    End Sub

    Private Sub btnSaveAS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveAS.Load

    End Sub

    Private Sub btnSaveSend_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveSend.Load

    End Sub

    ''' <summary>
    ''' The first request tab, tab__0, can never be deleted. Disposing the selected tab removes it.
    ''' The previous tab is selected only when cindex is 2 or more, and the configuration named in
    ''' the now-selected tab's tag is reloaded. Deleting index 3, for example, selects index 2 and
    ''' loads its FileNameConfig if it has one.
    ''' </summary>
    Private Sub btnDeleteSend_myClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteSend.myClick
        Dim cindex As Integer = Me.tabControlSend.SelectedIndex
        If Me.tabControlSend.SelectedTab.Name <> tab__0.Name Then
            Me.tabControlSend.SelectedTab.Dispose()
            Try
                If cindex - 1 > 0 Then Me.tabControlSend.SelectedIndex = cindex - 1
                Dim myTag As TagControlClass
                myTag = Me.tabControlSend.SelectedTab.Tag
                If myTag.FileNameConfig <> "" Then LoadFromConfigurationFile(myTag.FileNameConfig)
            Catch
                Me.AddInfoText(Err.Description, Now, Now, "Alert")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The backing file named in the tab's tag is deleted before the tab is disposed, because the
    ''' tag is read from the selected tab. A failed delete is logged and the tab is still removed,
    ''' with the same reselection rule as the request side.
    ''' </summary>
    Private Sub btnDeleteReceived_myClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteReceived.myClick
        Dim cindex As Integer = Me.tabControlReceived.SelectedIndex
        If Me.tabControlReceived.SelectedTab.Name <> received_tab__0.Name Then
            Try
                Dim myTag As TagControlClass
                myTag = Me.tabControlReceived.SelectedTab.Tag
                System.IO.File.Delete(myTag.FileName)
            Catch ex As Exception
                Debug.WriteLine(Err.Description)
                Me.AddInfoText(Err.Description, Now, Now, "Alert")
            End Try
            Me.tabControlReceived.SelectedTab.Dispose()
            Try
                If cindex - 1 > 0 Then Me.tabControlReceived.SelectedIndex = cindex - 1
            Catch
                Me.AddInfoText(Err.Description, Now, Now, "Alert")
            End Try
        End If
    End Sub

    Private Sub btnHeaders_Load(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    
    Private Sub btnFavorities_myClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Function RepairURI(ByVal URI As String) As String
        Dim st As String
        If URI.StartsWith("htp://") Then URI = URI.Replace("htp://", "")
        If URI.StartsWith("http://") = False And URI.StartsWith("https://") = False Then
            st = "http://" & URI
        Else
            st = URI
        End If
        Return st
    End Function

End Class
