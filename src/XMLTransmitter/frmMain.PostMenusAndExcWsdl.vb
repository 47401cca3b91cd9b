' Carries the main form's menu, toolbar and drag-and-drop handlers for posting requests, opening
' response files and turning an interface description file into a WSDL. Send paths read the
' request body from the file named in a tab's TagControlClass. They take proxy settings from
' stored values under WorkingDirectory and pass the shared header lists aLORVATRO_H (request) and
' aLORVATRO_R (response) to EPOXMLProtocolModuleSSL.HTTP. Results come back as new pages through
' createBlankPage or CreateNewReceivedTab. WSDL generation chains the TelreDor.CreateWSDL helpers
' and then rewrites aLORVATRO_H, so later sends carry the SOAPACTION header and the URL it finds.
Imports System.Text
Imports EPOXMLProtocolModuleSSL
Imports EPOXMLEXTInterface
Imports System.IO
Imports LORVATRO.UI
Imports Var
Imports EPOXML
Imports LORVATRO.Storage
Imports LORVATRO.License
Imports LORVATRO.Config
Imports System.Xml
Imports System.Security.Cryptography.X509Certificates
Imports TelreDor
Imports System.Collections
Imports EPOEXC

Partial Public Class frmMain
    Inherits LORVATRO.UI.frmUImain

#Region "Parameters"

    ''' <summary>
    ''' Last URL used for a post; menuPost_Click sets it and rxtxReceived_SelectedIndexChanged reads
    ''' it, filling it from txtURL first when it is still Nothing.
    ''' </summary>
    Private pLastUri As String

#End Region

    Private Sub rxtxReceived_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If pLastUri Is Nothing Then
                pLastUri = txtURL.Caption
            End If
            Dim LastUriParse As New Uri(pLastUri)
            Dim ftpUri As String = ""
            Dim str As String = LastUriParse.AbsolutePath
            Dim i As Integer
            ' A last segment that contains a dot is taken as a file name and left out, so only the
            ' directory part is kept.
            If LastUriParse.Segments(LastUriParse.Segments.Length - 1).IndexOf(".") <> -1 Then
                str = ""
                For i = 0 To LastUriParse.Segments.Length - 2
                    str += LastUriParse.Segments(i)
                Next
                ' The trailing slash is dropped here and restored below, so the result ends with
                ' exactly one slash.
                If str.EndsWith("/") Then str = str.Substring(0, str.Length - 1)
            End If
            ' Uri.Port gives the scheme's default port when the URL has none, for example 80 for
            ' http, so the port is always written out.
            ftpUri = "ftp://" + LastUriParse.Host + ":" + LastUriParse.Port.ToString + str


            If Not ftpUri.EndsWith("/") Then ftpUri += "/"

        Catch ex As Exception
            MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.error)
        End Try

    End Sub

    Private Sub txtURL_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtURL.Move
    End Sub

    Private Sub MenuMain_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuMain.ItemClicked

    End Sub



    Private Sub lblAdvert_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblAdvert.LinkClicked
        ' Opens a fixed web page with the shell's default handler for http links; the same holds
        ' for the three picture-box handlers below.
        System.Diagnostics.Process.Start("http://www.shareit.com/product.html?cart=1&productid=300157526&languageid=1&cookies=1&currencies=USD_EUR,GBP")
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        System.Diagnostics.Process.Start("http://www.software-vendor.example/_en/products/xmltransmitterpro.php")
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        System.Diagnostics.Process.Start("http://www.software-vendor.example/_en/products/pdfmerge.php")
    End Sub

    Private Sub pictFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictFirst.Click
        System.Diagnostics.Process.Start("http://www.software-vendor.example/_en/products/xmlconn.php")
    End Sub


    Private Sub itemLog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles itemLog.Click
        ' Clears both the info log and the progress display.
        ClearInfo()

        clearProgress()
    End Sub

    ''' <summary>
    ''' Double-click retrieves with the UI only when the form is in FTP mode; in other modes it does
    ''' nothing.
    ''' </summary>
    Private Sub rxtxReceived_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        'Retrieve all with UI
        If Me.Mode = eMode.FTP Then GETmode(True)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Toggles the left panel of the main split container between shown and collapsed.
        SplitContainerMain.Panel1Collapsed = Not SplitContainerMain.Panel1Collapsed
    End Sub


    ''' <summary>
    ''' Sends the file named in the second send tab with the method chosen in comMethod, then opens
    ''' the reply as a new received tab.
    ''' </summary>
    Private Sub btnPUT_myClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim pTagControlClass As TagControlClass
        ' Uses the fixed tab index 1, not the selected tab.
        pTagControlClass = tabControlSend.TabPages(1).Tag

        Dim fileName As String = pTagControlClass.FileName
        Dim TXT As Boolean = FindFileTypeIsText(fileName)
        Dim sr As IO.StreamReader = Nothing

        ' The whole file is read as the request body before any connection is made.
        sr = New IO.StreamReader(fileName)

        Dim ReqData As String = sr.ReadToEnd
        sr.Close()

        Dim myhttp As New EPOXMLProtocolModuleSSL.HTTP

        Dim pURI As String = txtURL.Caption
        Dim pProxyUser As String = returnValue("savetxtproxyUser", WorkingDirectory)

        Dim pUseProxy As Boolean
        Try
            ' A stored proxy flag that cannot be converted is logged as an alert, and the send
            ' goes on without a proxy.
            pUseProxy = Convert.ToBoolean(returnValue("saveChboxUseFireWall", WorkingDirectory))
        Catch ex As Exception
            AddInfoText(Err.Description, Now, Now, "Alert")
            pUseProxy = False
        End Try

        Dim pProxyPassword As String = returnValue("savetxtproxyPass", WorkingDirectory)

        Dim pProxyFireHost As String = returnValue("savetxtfireHost", WorkingDirectory)

        Dim bPOST As Boolean
        Dim HttpStatusCode As String
        Dim HttpStatus As Integer
        ' Response headers are cleared first, so the list and MakeHeaders_R_Look show only this
        ' call's headers.
        aLORVATRO_R.Clear()

        Dim str As String = myhttp.SendData(pURI, txtUsername.Caption, txtPassword.Caption, numTimeout.Caption, aLORVATRO_R, comMethod.Text, aLORVATRO_H, ReqData, bPOST, Nothing, TXT, pUseProxy, pProxyFireHost, pProxyUser, pProxyPassword, HttpStatusCode, HttpStatus)
        MakeHeaders_R_Look()

        Dim i As Integer
        ' For OPTIONS the response headers are appended to the body as "Name : Value" lines, so
        ' they appear in the received tab.
        If comMethod.Text = "OPTIONS" Then
            For i = 0 To aLORVATRO_R.Count - 1
                Dim pHTTPheader As EPOXMLProtocolModuleSSL.HTTPheaders
                pHTTPheader = aLORVATRO_R(i)
                str = str + pHTTPheader.Name + " : " + pHTTPheader.Value + vbCrLf

            Next
        End If

        ' HttpStatusCode is passed on as SendData leaves it.
        CreateNewReceivedTab(str, HttpStatusCode, Nothing)

    End Sub

    '
    ' private and not needed
    '
    Private Sub btnPost_PaddingChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPost.PaddingChanged

    End Sub



    Private Sub EpObutton3_myClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCreateWSDL.myClick
        CreateWsdl()
    End Sub

    ''' <summary>
    ''' Returns the value of the first request header whose name equals SOAPACTION in any letter
    ''' case, or an empty string when there is none.
    ''' </summary>
    Private Function FindSoapActionHeader() As String
        Dim pHTTPheader As EPOXMLProtocolModuleSSL.HTTPheaders
        Dim i As Integer
        Dim r As String = ""

        For i = 0 To aLORVATRO_H.Count - 1
            pHTTPheader = aLORVATRO_H(i)
            If pHTTPheader.Name.ToUpper = "SOAPACTION" Then
                r = pHTTPheader.Value
                Exit For
            End If
        Next

        Return r
    End Function

    ''' <summary>
    ''' creates wsdl file from SAP PI server response
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub toolCreateWSDLfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolCreateWSDLfile.Click
        ' Forwards to the other WSDL menu handler with Nothing for sender and event args.
        ToolStripMenuItemCreateWSDL_Click(Nothing, Nothing)
    End Sub

    Private Sub CheckForTheLatestVersionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' check existence of newer version on the vendor web site
    ''' </summary>
    ''' <param name="ver1"></param>
    ''' <param name="ver2"></param>
    ''' <returns>True if newer version exists on web site. ELSE return false</returns>
    ''' <remarks></remarks>
    Private Function CheckExistNewer(ByRef ver1 As String, ByRef ver2 As String) As Boolean
        ' Reads the published version from a fixed XML file over HTTP with the stored proxy
        ' settings. It returns True only when the running build is older, and fills ver1 with the
        ' local version and ver2 with the remote one. Any failure logs an alert and returns False.
        Dim myhttp As New EPOXMLProtocolModuleSSL.HTTP

        Try
            Dim pProxyUser As String = returnValue("savetxtproxyUser", WorkingDirectory)
            Dim pUseProxy As Boolean
            Try
                pUseProxy = Convert.ToBoolean(returnValue("saveChboxUseFireWall", WorkingDirectory))
            Catch ex As Exception
                AddInfoText(Err.Description, Now, Now, "Alert")
                pUseProxy = False
            End Try
            Dim pProxyPassword As String = returnValue("savetxtproxyPass", WorkingDirectory)
            Dim pProxyFireHost As String = returnValue("savetxtfireHost", WorkingDirectory)
            Dim pURI As String = "http://www.software-vendor.example/XMLTransmitter.xml"

            Dim str As String
            ' No credentials are sent, and the timeout argument is 10.
            str = myhttp.GetData(pURI, "", "", 10, aLORVATRO_R, "GET", aLORVATRO_H, Nothing, Nothing, pUseProxy, pProxyFireHost, pProxyUser, pProxyPassword)

            Dim pos1 As Integer
            Dim pos2 As Integer

            pos1 = str.IndexOf("<Program_Change_Info>")
            pos2 = str.IndexOf("</Program_Change_Info>")

            ' The 21 skipped characters are the length of "<Program_Change_Info>". For
            ' "<Program_Change_Info>2.5.1</Program_Change_Info>" the start is 21, the length is 26
            ' - 0 - 21 = 5, and ver2 becomes "2.5.1". With both tags missing the length is
            ' negative, so Substring throws and False is returned.
            ver2 = str.Substring(str.IndexOf("<Program_Change_Info>") + 21, str.IndexOf("</Program_Change_Info>") - str.IndexOf("<Program_Change_Info>") - 21)

            ' The local version is joined as Major.Minor.Build, which always gives three parts for
            ' Version to parse.
            ver1 = CType(Var.SharedVariables.VersionMajor(), String) & "." & CType(Var.SharedVariables.VersionMinor(), String) & "." & CType(Var.SharedVariables.Build(), String)

            ' Versions are compared part by part, so 2.4.10 is newer than 2.4.9. A part that is not
            ' numeric throws and ends in False.
            Dim s As Version = New Version(ver2)
            Dim p As Version = New Version(ver1)
            ' Equal versions return False, so only a strictly newer remote build counts.
            If p < s Then

                Return True
            Else
                Return False
            End If


        Catch ex As Exception
            AddInfoText(Err.Description, Now, Now, "Alert")

            Return False
        End Try


    End Function


    ''' <summary>
    ''' Lets the user pick an XML file and opens its text as a new response page.
    ''' </summary>
    Private Sub btnOpenResponse_myClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpenResponse.myClick
        Dim Data As String = ""

        Dim fileName As String
        Dim folder As String
        Try
            ' The folder stored under savetxtXML is tried first; if reading it throws, the folder
            ' is an empty string.
            folder = returnValue("savetxtXML", LocalSetting)
        Catch
            folder = ""

        End Try
        ' An empty folder falls back to the last folder used in the configuration open dialog.
        If folder.Length = 0 Then folder = OpenConfigurationFileDialogLastPath
        fileName = DLGopen(dlgType.xml, folder)

        ' A cancelled dialog gives Nothing or an empty name, and then nothing is opened.
        If Not fileName Is Nothing AndAlso fileName.Length > 0 Then
            ' The folder is kept for the next open when no folder is stored under savetxtXML.
            OpenConfigurationFileDialogLastPath = System.IO.Path.GetDirectoryName(fileName)
            Dim sr As IO.StreamReader
            sr = New IO.StreamReader(fileName)

            Data = sr.ReadToEnd
            sr.Close()
            ' The first argument False matches the response pages created elsewhere here, and the
            ' page title is the bare file name.
            createBlankPage(False, fileName, Data, False, True, IO.Path.GetFileName(fileName))

        End If
    End Sub

    Private Sub btnOpenResponse_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenResponse.Load

    End Sub

    Private Sub tabControlSend_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tabControlSend.DragEnter
        ' Only file drops are accepted, as copies; any other dragged data shows the no-drop
        ' cursor.
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Each dropped path containing "config_" anywhere, including in a folder name, is loaded as a
    ''' configuration; every other path is opened as a request file.
    ''' </summary>
    Private Sub tabControlSend_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tabControlSend.DragDrop
        Try

            Dim filelist As Array
            filelist = e.Data.GetData(DataFormats.FileDrop)
            Dim i As Integer
            Dim str As String
            For i = 0 To filelist.Length - 1
                If Not filelist Is Nothing Then
                    str = filelist.GetValue(i).ToString()
                    If str.IndexOf("config_") <> -1 Then
                        OpenConfiguration(str)
                    Else
                        OpenFile(str, False)
                    End If
                End If
            Next
        Catch ex As Exception
            ' An exception stops the remaining dropped files and is logged as an alert.
            AddInfoText(Err.Description, Now, Now, "Alert")
        Finally
            ' Activating in Finally brings the form to the front after a drop from another window,
            ' even when loading failed.
            Activate()
        End Try

    End Sub

    Private Sub tabControlReceived_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tabControlReceived.DragEnter
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

    ''' <summary>
    ''' Works like the send-side drop, except that non-configuration files are read in full and
    ''' shown as response pages.
    ''' </summary>
    Private Sub tabControlReceived_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tabControlReceived.DragDrop
        Try
            Dim filelist As Array
            filelist = e.Data.GetData(DataFormats.FileDrop)
            Dim i As Integer
            Dim ReadFileName As String
            Dim sr As StreamReader
            Dim Data As String

            For i = 0 To filelist.Length - 1
                If Not filelist Is Nothing Then
                    ReadFileName = filelist.GetValue(i).ToString()
                    If ReadFileName.IndexOf("config_") <> -1 Then
                        'Open config file
                        OpenConfiguration(ReadFileName)
                    Else
                        ' Files are read and opened as response pages when they are dropped.
                        sr = New IO.StreamReader(ReadFileName)
                        Data = sr.ReadToEnd
                        sr.Close()
                        createBlankPage(False, ReadFileName, Data, False, True, IO.Path.GetFileName(ReadFileName))
                    End If
                End If
            Next

        Catch ex As Exception
            AddInfoText(Err.Description, Now, Now, "Alert")
        Finally
            Activate()
        End Try

    End Sub

    ''' <summary>
    ''' handles menu toolstriping POST submenu
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub menuPost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuPost.Click
        Try
            ' The URL is stored and remembered in pLastUri before posting.
            StoreUri()
            Cursor = Cursors.WaitCursor
            'set last URL
            pLastUri = txtURL.Caption
            prBar.Value = 0

            ' With repeat on, the first PostAction gets True as its second argument and the rest
            ' get False. numRepeat "3" gives one call plus two in the loop, and "1" gives a single
            ' call.
            If Repeat() Then
                PostAction(False, True)
                Dim i As Integer
                ' A numRepeat caption that is not a number, or is beyond Int16, throws and is
                ' shown as a warning.
                For i = 1 To Convert.ToInt16(numRepeat.Caption) - 1
                    PostAction(False, False)
                Next
            Else
                PostAction(False, True)
            End If
        Catch ex As Exception
            MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.warning)
            Exit Sub
        Finally
            ' Finally restores the arrow cursor even after the Exit Sub in the catch.
            Cursor = Cursors.Arrow
        End Try
    End Sub

    Private Sub menuPostAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuPostAll.Click
        Try

            Cursor = Cursors.WaitCursor
            ' The status picture is shown, and DoEvents lets it paint before the send blocks the
            ' UI thread.
            Var.SharedVariables.OpenStatus = True
            PictureBox1.Visible = Var.SharedVariables.OpenStatus
            Application.DoEvents()

            prBar.Value = 0

            ' The method is set to POST and the response header view is cleared before sending.
            Method = eMethod.ePOST
            MakeHeaders_R_clear()

            If Repeat() Then

                ' The repeat pattern matches menuPost_Click: the last argument is True only on the
                ' first Send.
                Send(True, True, True)
                Dim i As Integer
                Dim start As DateTime
                For i = 1 To Convert.ToInt16(numRepeat.Caption) - 1
                    'store start time
                    start = Now
                    Send(True, True, False)
                Next
            Else
                Dim start As DateTime = Now
                Send(True, True, True)
            End If

        Catch ex As Exception
            MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.error)
            Exit Sub
        Finally
            Cursor = Cursors.Arrow
        End Try
    End Sub

    ''' <summary>
    ''' check if a SOAP fault is a part of response data
    ''' </summary>
    ''' <param name="Response"></param>
    ''' <returns>TRUE if SOAP fault EXISTS in string ELSE false</returns>
    ''' <remarks></remarks>
    Private Function IsSoapFault(ByVal Response As String) As Boolean
        ' The match ignores case and accepts any prefix, so "</soapenv:Fault>" matches; an
        ' unprefixed "<Fault>" does not. The second check also covers the first.
        Response = Response.ToUpper
        If Response.IndexOf("SOAP:FAULT>") > -1 Then Return True
        If Response.IndexOf(":FAULT>") > -1 Then Return True
        Return False
    End Function

    ''' <summary>
    ''' check if an XML declaration is a part of response data
    ''' </summary>
    ''' <param name="Response"></param>
    ''' <returns>TRUE if XML declaration EXISTS in string ELSE false</returns>
    ''' <remarks></remarks>
    Private Function IsXML(ByVal Response As String) As Boolean
        ' Only an XML declaration counts, so a well-formed reply without "<?xml" returns False.
        Response = Response.ToUpper
        If Response.IndexOf("<?XML") > -1 Then Return True
        Return False
    End Function

    '''<summary>
    '''handles menu toolstriping POST WSDL submenu
    '''</summary>
    '''<param name="sender"></param>
    '''<param name="e"></param>
    '''<remarks></remarks>
    Private Sub menuPostSAPWSDL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Posts the selected send tab's file to txtURL with the certificate and then routes the
        ' reply. A SOAP fault or a reply without an XML declaration is shown as a response page;
        ' any other reply goes to CreateEPOFMIFWSDL for WSDL generation.
        Try
            'issue a HTTP posting
            Cursor = Cursors.WaitCursor
            RemoveHttpHeaders()
            ' Headers are removed and the request is saved before the tag is read, so the post
            ' uses the saved state.
            SaveRequest(Nothing, True)
            Dim Response As String
            Dim pTagControlClass As TagControlClass
            pTagControlClass = CType(tabControlSend.SelectedTab.Tag, TagControlClass)
            ' A tab without a TagControlClass gets a warning, and the Finally block still restores
            ' the cursor.
            If pTagControlClass Is Nothing Then
                MessageBox.Show("Please generate GFM Interface response first.", msgboxLORVATRO.dlg.warning)
                Return
            End If
            Dim fileName As String = pTagControlClass.FileName
            Dim ReqData As String
            ' A tag without a file name sends an empty body.
            If fileName IsNot Nothing Then
                Dim sr As IO.StreamReader = Nothing
                sr = New IO.StreamReader(fileName)
                ReqData = sr.ReadToEnd
                sr.Close()
            Else
                ReqData = ""
            End If
            Dim myhttp As New EPOXMLProtocolModuleSSL.HTTP
            Dim pProxyUser As String = returnValue("savetxtproxyUser", WorkingDirectory)
            Dim pUseProxy As Boolean
            Try
                pUseProxy = Convert.ToBoolean(returnValue("saveChboxUseFireWall", WorkingDirectory))
            Catch ex As Exception
                AddInfoText(Err.Description, Now, Now, "Alert")
                pUseProxy = False
            End Try
            Dim pProxyPassword As String = returnValue("savetxtproxyPass", WorkingDirectory)
            Dim pProxyFireHost As String = returnValue("savetxtfireHost", WorkingDirectory)


            Dim bPOST As Boolean
            Dim HttpStatusCode As String
            Dim HttpStatus As Integer
            ' The method is fixed to POST regardless of comMethod, and the timeout comes from
            ' numTimeout.Value, not its caption.
            Response = myhttp.SendData(txtURL.Caption, txtUsername.Caption, txtPassword.Caption, numTimeout.Value, aLORVATRO_R, "POST", aLORVATRO_H, ReqData, bPOST, txtCertificate.Caption, True, pUseProxy, pProxyFireHost, pProxyUser, pProxyPassword, HttpStatusCode, HttpStatus)
            If IsSoapFault(Response) Then
                'Send a SOAP Fault message to Response tab panel
                createBlankPage(False, "", Response, False, True, "")

            Else
                If IsXML(Response) = False Then
                    'Send a not XML message to Response tab panel
                    createBlankPage(False, "", Response, False, True, "")
                Else
                    '
                    'Create WSDL file and LORVATRO_IF file from resulted XMLdocument
                    '
                    CreateEPOFMIFWSDL(Response, False)
                    Cursor = Cursors.Arrow
                End If
            End If
        Catch ex As Exception
            ' Any exception here ends the handler with its message.
            MessageBox.Show(ex.Message, msgboxLORVATRO.dlg.Warning)
            Return
        Finally
            Cursor = Cursors.Arrow
        End Try
    End Sub

    ''' <summary>
    ''' Builds a WSDL from an interface file holding a response element plus EPOFMIF_REQUEST and
    ''' EPOFMIF_RESPONSE sections. It shows the extracted request and response pages, the WSDL and
    ''' optional XSD pages, then points txtURL and the SOAPACTION header at the operation found. It
    ''' returns the WSDL text, or "error" when validation or extraction fails.
    ''' </summary>
    Private Function CreateEPOFMIFWSDLNew(ByVal Content As String, ByVal IsTmobile As Boolean, ByVal UseXSD As Boolean) As String
        Dim result As String = ""
        Dim i As Integer
        Dim j As Integer
        Dim strResponseNamespace As String = ""
        Dim URNname As String = ""
        Try

            Dim pCreaterWSDL As New TelreDor.CreateWSDL
            Dim SOAPActionInRequest As Boolean = False
            Dim responseStr As String
            Dim requestStr As String
            Dim URI As String = ""


            Dim LORVATRORequest As Boolean = False
            Dim LORVATROResponse As Boolean = False


            Dim ok As Boolean = True
            Dim BadContent As String = ""

            ' Empty content shows an error page. Exit Try skips only this block, so the UseXSD
            ' block at the end still runs.
            If Content.Length = 0 Then
                BadContent = "Empty LORVATRO FM IF file in the request tab"
                createBlankPage(False, "", BadContent, False, True, "Error")
                result = "error"
                Exit Try
            End If


            AddInfoText("Creation WSDL from the LORVATRO IF file started", Now, Now, True)
            URNname = pCreaterWSDL.FindOperationNameEPOFM(Content, LORVATRORequest, "EPOFMIF_OPERATION")

            'check /Data/Response
            Dim NodeResponse As Xml.XmlNode

            ' The element named "Response" is searched first, then the operation name followed by
            ' "Response".
            NodeResponse = pCreaterWSDL.FindElement(Content, "Response")
            If NodeResponse Is Nothing Then
                NodeResponse = pCreaterWSDL.FindElement(Content, URNname + "Response")
            End If

            Dim Encoding As String = pCreaterWSDL.FindEncoding(Content)

            If Not NodeResponse Is Nothing Then
                ' EPOFMIF_URI and EPOFMIF_OPERATION are read from direct children and from
                ' children of a DATA child matched in any case. A later match overwrites an
                ' earlier one, so the operation name found here replaces the earlier one.
                For i = 0 To NodeResponse.ChildNodes.Count - 1
                    If NodeResponse.ChildNodes(i).LocalName = "EPOFMIF_URI" Then
                        URI = NodeResponse.ChildNodes(i).InnerText
                    End If
                    If NodeResponse.ChildNodes(i).LocalName = "EPOFMIF_OPERATION" Then
                        URNname = NodeResponse.ChildNodes(i).InnerText
                    End If
                    If NodeResponse.ChildNodes(i).LocalName.ToUpper = "DATA" Then
                        For j = 0 To NodeResponse.ChildNodes(i).ChildNodes.Count - 1
                            If NodeResponse.ChildNodes(i).ChildNodes(j).LocalName = "EPOFMIF_URI" Then
                                URI = NodeResponse.ChildNodes(i).ChildNodes(j).InnerText
                            End If
                            If NodeResponse.ChildNodes(i).ChildNodes(j).LocalName = "EPOFMIF_OPERATION" Then
                                URNname = NodeResponse.ChildNodes(i).ChildNodes(j).InnerText
                            End If
                        Next
                    End If
                Next
                strResponseNamespace = NodeResponse.NamespaceURI
                LORVATROResponse = True
            Else
                LORVATROResponse = False
            End If

            ' An empty operation name turns off the request flag passed to the sub-query
            ' transformations below.
            If URNname.Length = 0 Then
                LORVATRORequest = False
            End If

            ' Only a missing response element fails validation; an empty URI falls back to the
            ' current txtURL.
            If LORVATROResponse = False Then ok = False

            If URI = "" Then URI = txtURL.Caption


            If ok = False Then

                BadContent = "Error: Please check LORVATRO FM IF file (request tab):" & vbCrLf
                BadContent = BadContent & "EPOFMIF_OPERATION:" & URNname & vbCrLf
                BadContent = BadContent & "EPOFMIF_URI:" & URI & vbCrLf
                BadContent = BadContent & "Operation Namespace:" & strResponseNamespace & vbCrLf

                createBlankPage(False, "", BadContent, False, True, "Error")

                result = "error"
                Exit Try
            End If


            'update txtURL
            txtURL.Caption = URI

            ' If EPOFMIF_REQUEST or EPOFMIF_RESPONSE is missing, FindElement gives Nothing and
            ' .InnerXml throws. The error page is shown and "error" is returned at once, without
            ' the UseXSD block.
            Try
                'request identification
                requestStr = pCreaterWSDL.FindElement(Content, "EPOFMIF_REQUEST").InnerXml
                requestStr = pCreaterWSDL.FindSubQueryEPOFMNew(requestStr, LORVATRORequest, URNname, strResponseNamespace, Encoding)

            Catch ex As Exception
                BadContent = " LORVATRO IF request error- " & ex.Message
                createBlankPage(False, "", BadContent, False, True, "Error")
                result = "error"
                Return result
            End Try

            Try
                'response identification
                responseStr = pCreaterWSDL.FindElement(Content, "EPOFMIF_RESPONSE").InnerXml
                responseStr = pCreaterWSDL.FindSubQueryEPOFMNew(responseStr, LORVATRORequest, URNname, strResponseNamespace, Encoding)

            Catch ex As Exception
                BadContent = " LORVATRO IF response error- " & ex.Message
                createBlankPage(False, "", BadContent, False, True, "Error")
                result = "error"
                Return result
            End Try

            AddInfoText("Creation WSDL: request and response created", Now, Now, True)

            Dim xml As New EPOXML.EPOXML
            ' Values are cleared from both messages before they are shown and reparsed.
            requestStr = xml.ClearValueString(requestStr)
            responseStr = xml.ClearValueString(responseStr)

            ' The request goes to a page created with True and the response to one created with
            ' False. DoEvents lets each page paint before the next step.
            createBlankPage(True, "", requestStr, False, True, "")

            Application.DoEvents()
            createBlankPage(False, "", responseStr, False, True, "")

            Application.DoEvents()
            'required declaration for operation
            Dim Operations As String = URNname


            AddInfoText("Creation WSDL: request and response displayed", Now, Now, True)

            Dim pCreateWSDL As New TelreDor.CreateWSDL
            Dim quote As String = Chr(34)
            ' These two strings are the empty tns declaration and the empty targetNamespace
            ' attribute; only those exact empty forms are removed from the result below.
            Dim declarationNameSpace As String = "xmlns:tns=" & quote & quote
            Dim targetNameSpace As String = "targetNamespace=" & quote & quote


            ' The second argument selects request (True) or response (False) handling when the
            ' message is turned into a WSDL pattern.
            requestStr = pCreateWSDL.ReparseXMLtoWSDLPattern(requestStr, True)
            responseStr = pCreateWSDL.ReparseXMLtoWSDLPattern(responseStr, False)

            AddInfoText("Creation WSDL: request and response reparsed to pattern", Now, Now, True)
            If IsTmobile = True Then
                responseStr = responseStr.Replace("exctmi:data", "exctmi:Responsedata")
            End If
            ' A URI that System.Uri cannot parse throws here and ends in the error message box
            ' below.
            result = pCreateWSDL.Create(New System.Uri(URI), requestStr, responseStr, Operations, True)

            If IsTmobile = True Then
                Dim pTmobile As New TelreDor.T_Mobile
                ' With IsTmobile set, the T_Mobile pattern replaces the WSDL just created, and a
                ' separate XSD page named after the operation is added.
                result = pTmobile.T_Mobile_WSDLPattern(URNname)

                Dim XSDDefinition As String = pTmobile.T_Mobile_XSD(URNname, requestStr, responseStr)
                createBlankPage(False, "", XSDDefinition, False, False, URNname & ".xsd")

            End If

            result = result.Replace(declarationNameSpace, "")
            result = result.Replace(targetNameSpace, "")

            AddInfoText("Creation WSDL: WSDL created", Now, Now, True)
            createBlankPage(False, "", result, False, False, URNname & ".wsdl")
            Application.DoEvents()

            AddInfoText("Creation WSDL: WSDL displayed", Now, Now, True)

            Dim pHTTPheader As EPOXMLProtocolModuleSSL.HTTPheaders
            ' SOAPACTION values become the operation name and METHOD values become POST. The name
            ' check ignores case, so "SoapAction" also counts.
            For i = 0 To aLORVATRO_H.Count - 1
                pHTTPheader = aLORVATRO_H(i)
                If pHTTPheader.Name.ToUpper = "SOAPACTION" Then
                    SOAPActionInRequest = True
                    pHTTPheader.Value = URNname
                End If
                If pHTTPheader.Name.ToUpper = "METHOD" Then
                    pHTTPheader.Value = "POST"
                End If
                ' Each entry is written back so the list holds the changed value even when the
                ' indexer returns a copy.
                aLORVATRO_H.Item(i) = pHTTPheader

            Next

            ' Without an existing SOAPACTION header, one is added with the operation name.
            If Not SOAPActionInRequest Then
                pHTTPheader = New EPOXMLProtocolModuleSSL.HTTPheaders
                pHTTPheader.Name = "SOAPACTION"
                pHTTPheader.Value = URNname
                aLORVATRO_H.Add(pHTTPheader)

            End If
            txtURL.Caption = URI
            ' Setting DataSource to Nothing first forces the control to bind again; assigning the
            ' list it already holds would not refresh it.
            rtxtSendHttpHeader.DataSource = Nothing
            rtxtSendHttpHeader.DataSource = aLORVATRO_H

        Catch ex As Exception
            ' On any failure the message is shown, result keeps whatever it had reached, and the
            ' UseXSD block still runs.
            MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.error)
            Exit Try
        End Try
        Try
            ' When XSDs are wanted, SeparateXSD rewrites result and fills filecontents with
            ' XSDschema entries. Each schema is shown as its own page, followed by the rewritten
            ' WSDL.
            If UseXSD Then

                Dim filecontents As New ArrayList


                Try
                    'WSDL content that uses XSD
                    result = XSDFromWSDL.SeparateXSD(result, URNname, strResponseNamespace, filecontents)


                    For i = 0 To filecontents.Count - 1
                        Dim k As XSDschema
                        k = CType(filecontents(i), XSDschema)
                        Dim FileContentXSD_ As String = k.XSDContent
                        Dim FileNameXSD_ As String = k.FileNameXSD

                        createBlankPage(False, FileNameXSD_, FileContentXSD_, False, True, URNname & ".xsd")
                    Next

                    ' GetTempFileName creates an empty file on disk and returns its path, which
                    ' becomes the WSDL page's file name.
                    Dim FileName As String = System.IO.Path.GetTempFileName
                    createBlankPage(False, FileName, result, False, True, URNname & ".wsdl")

                Catch ex As Exception


                End Try

            End If
        Catch ex As Exception

        End Try
        ' Exceptions in the XSD step are swallowed, so result is then the WSDL as it stood before
        ' separation.
        Return result
    End Function



End Class
