' Part of the main form. It holds the enumerations for views, modes, dialog types, FTP replies,
' progress direction and transfer direction, plus the handlers behind the response tabs and the
' EXC and WSDL menus. Many handlers only forward to WSDL builders such as CreateWSDLfromEXCNew and
' differ only in the flags they pass. Several tab handlers assume a tab page's first control is an
' EPOrichtextBoxXML2 and log or ignore a failed cast. The form's shared header list aLORVATRO_H is
' changed by RemoveHttpHeaders and read by the wizard handlers.
Imports EPOXMLProtocolModuleSSL
Imports LORVATRO
Imports System.ComponentModel
Imports EPOXMLProtocolModuleSSL.HTTP
Imports EPOXMLProtocolModuleSSL.TxtLanguage
Imports EPOXMLProtocolModuleSSL.CDATAText
Imports System.Xml
Imports System.IO
Imports Microsoft.Win32
Imports LORVATRO.XMLProtocolModule
Imports System.Runtime.InteropServices
Imports System.Diagnostics.FileVersionInfo
Imports System.Windows
Imports LORVATRO.UI
Imports EPOWSDLGenerator

Partial Public Class frmMain
    Inherits LORVATRO.UI.frmUImain

    Public Enum viewType
        Log
        Headers
        Left
        Right
    End Enum

    Public Enum eMode
        HTTP_POST_GET
        SOAP
        FTP
    End Enum

    Public Enum dlgType
        xml
        html
        txt
    End Enum

    ''' <summary>
    ''' 226 is the standard FTP reply for a completed transfer. NULL uses -1, which no three-digit
    ''' server reply can equal.
    ''' </summary>
    Public Enum eFTPresponse
        TansferCompleted = 226
        NULL = -1
    End Enum

    Public Enum eBar
        grow
        lower
        none
    End Enum

    Public Enum eTransfer
        DOWNLOAD
        UPLOAD
        NONE
    End Enum

    ''' <summary>
    ''' Pretty-prints the XML in the selected response tab with FormatXML1(True). Failures go to the
    ''' info log under "Alert", and Finally restores the arrow cursor even then.
    ''' </summary>
    Private Sub EpObutton1_myClick_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EpObutton1.myClick
        Me.Cursor = Cursors.WaitCursor()
        Try
            ' Expects the selected tab's first control to be an EPOrichtextBoxXML2; on the fixed
            ' response tab, or with no tab selected, the lookup throws and the error is logged.
            Dim rich As EPOrichtextBoxXML2 = CType(tabControlReceived.TabPages(tabControlReceived.SelectedIndex).Controls(0), EPOrichtextBoxXML2)
            rich.FormatXML1(True)
        Catch
            AddInfoText(Err.Description, Now, Now, "Alert")
        Finally
            Me.Cursor = Cursors.Arrow
        End Try
    End Sub

    ''' <summary>
    ''' Blocking warning box raised by the menu Opening handlers while SharedVariables.Shareware is
    ''' True.
    ''' </summary>
    Public Sub ShowShareware()
        System.Windows.Forms.MessageBox.Show("Function was disabled after 30 days trial period. Get a license key to unlock it permanently", "LORVATRO Consulting", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub


    ''' <summary>
    ''' e.Cancel is left unset, so the menu still opens with both items disabled. The warning
    ''' appears on every opening while Shareware is True.
    ''' </summary>
    Private Sub ContextMenuCreateWSDL_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuCreateWSDL.Opening
        ToolStripMenuItemXSD.Enabled = Not LORVATRO.Var.SharedVariables.Shareware
        ToolStripMenuItemCreateWSDL.Enabled = Not LORVATRO.Var.SharedVariables.Shareware
        If LORVATRO.Var.SharedVariables.Shareware Then ShowShareware()
    End Sub

    ''' <summary>
    ''' Redraws the combo box after the splitter has resized its panel.
    ''' </summary>
    Private Sub SplitContainer3_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer3.SplitterMoved
        ComboBoxOpenResponseIn.Refresh()
    End Sub



    ''' <summary>
    ''' Passes sender and e unchanged to txtURL_OnTextChangedLORVATRO.
    ''' </summary>
    Private Sub txtURL_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtURL.TextChanged
        txtURL_OnTextChangedLORVATRO(sender, e)
    End Sub

    Private Sub btnPost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPost.Click
    End Sub

    Private Sub btnCreateWSDL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateWSDL.Click
    End Sub

    Private Sub btnCreateWSDL_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateWSDL.Resize

        txtURL.Refresh()
    End Sub

    Private Sub txtURL_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtURL.SelectedValueChanged

    End Sub

    ''' <summary>
    ''' Removes the first header named SOAPACTION in any letter case, comparing upper-cased names. A
    ''' second SOAPACTION entry stays in the list. Any exception is ignored, and the list stays as
    ''' it was at that point.
    ''' </summary>
    Private Sub RemoveHttpHeaders()
        Try
            For c1 As Integer = 0 To aLORVATRO_H.Count - 1
                Dim HTTPheader As EPOXMLProtocolModuleSSL.HTTPheaders
                HTTPheader = aLORVATRO_H(c1)
                If HTTPheader.Name.ToUpper = "SOAPACTION" Then
                    aLORVATRO_H.Remove(HTTPheader)
                    ' Exit For is required: Remove shifts later items down while the loop bound
                    ' was fixed at the start, so continuing would index past the end.
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' This handler and ToolStripMenuItemCreateWSDLfromEXCXSD_Click both pass True to
    ''' CreateWSDLfromEXCNew_General, while ToolStripMenuItemCreateWSDLfromEXC_Click passes False.
    ''' </summary>
    Private Sub CreateCustomSpecificWSDLFromEXCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateCustomSpecificWSDLFromEXCToolStripMenuItem.Click
        CreateWSDLfromEXCNew_General(True)
    End Sub

    ''' <summary>
    ''' The CreateWSDLfromEXCNew handlers here pass either (True, False) or (True, True). The wizard
    ''' handlers pass False first and the wizard's UseXSD second.
    ''' </summary>
    Private Sub CreateTMIWSDLFromEXCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CreateWSDLfromEXCNew(True, False)
    End Sub

    Private Sub XSDToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub


    ''' <summary>
    ''' Shows the server XSD view only when the selected response tab holds XML. If the tab's first
    ''' control is not a rich XML box, the exception is ignored and the view keeps its last state.
    ''' </summary>
    Private Sub tabControlReceived_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabControlReceived.SelectedIndexChanged
        Try
            Dim rich As EPOrichtextBoxXML2 = CType(tabControlReceived.TabPages(tabControlReceived.SelectedIndex).Controls(0), EPOrichtextBoxXML2)
            If rich.eXMLType = xmlType.XML Then
                ShowServerXSD(True)
            Else
                ShowServerXSD(False)
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Generates sample XML from the XSD in the selected request tab. Errors are ignored, so a tab
    ''' without a rich XML box does nothing.
    ''' </summary>
    Private Sub GenerateXMLFromXSDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim rich As EPOrichtextBoxXML2 = CType(tabControlSend.TabPages(tabControlSend.SelectedIndex).Controls(0), EPOrichtextBoxXML2)
            rich.GenerateXMLfromXSD()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Does the same as the request-side handler, applied to the selected response tab.
    ''' </summary>
    Private Sub GenerateXMLFromXSDToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim rich As EPOrichtextBoxXML2 = CType(tabControlReceived.TabPages(tabControlReceived.SelectedIndex).Controls(0), EPOrichtextBoxXML2)
            rich.GenerateXMLfromXSD()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnMergeXSDWSDL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim rich As EPOrichtextBoxXML2 = CType(tabControlReceived.TabPages(tabControlReceived.SelectedIndex).Controls(0), EPOrichtextBoxXML2)
        Dim xmlDoc As XmlDocument
        Dim strXS1 As String = rich.rtx.Text
        xmlDoc = New XmlDocument()
        ' LoadXml rejects an empty string, so empty response text skips parsing entirely.
        If strXS1.Length > 0 Then
            xmlDoc.LoadXml(strXS1)
        End If
    End Sub

    Private Sub CreateWSDLFromEPOXMLConnectorGETRequestWithXSDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub



    Private Sub CreateTMIWSDLFromEXCWithXSDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CreateWSDLfromEXCNew(True, True)
    End Sub

    Private Sub EPOXMLConnectorEXCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EPOXMLConnectorEXCToolStripMenuItem.Click

    End Sub

    Private Sub Button1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CreateWSDLFromEPOXMLConnectorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Builds a WSDL from the request file behind the selected send tab. RemoveHttpHeaders runs
    ''' first, outside any Try, so SOAPACTION is gone from the shared list even when a guard stops
    ''' the handler later.
    ''' </summary>
    Private Sub CreateWSDLFromEPOXMLConnectorGETRequestToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim IsText As Boolean = False
        Dim res As String
        Dim FileName As String
        Dim tag As TagControlClass
        RemoveHttpHeaders()
        Try
            ' CType throws for a Tag of another type, and a missing selected tab throws on .Tag.
            ' Both cases end in the same warning as a Tag of Nothing.
            Try
                tag = CType(tabControlSend.SelectedTab.Tag, TagControlClass)
            Catch ex As Exception
                res = ""
                LORVATRO.UI.MessageBox.Show("Please open EXC IF xml file in the request.", LORVATRO.UI.msgboxLORVATRO.dlg.Warning)
                Exit Sub
            End Try
            tag = CType(tabControlSend.SelectedTab.Tag, TagControlClass)
            If tag Is Nothing Then
                res = ""
                LORVATRO.UI.MessageBox.Show("Please open EXC IF xml file in the request.", LORVATRO.UI.msgboxLORVATRO.dlg.Warning)
                Exit Sub
            Else
                FileName = tag.FileName
            End If
            ' An empty FileName, which is the TagControlClass default, is not Nothing. It passes
            ' this check, the StreamReader constructor throws, and the outer Catch shows that
            ' error.
            If Not FileName Is Nothing Then
                ' SaveRequest(Nothing, True) runs before the file is read, so CreateEPOFMIFWSDL
                ' receives whatever is on disk after that call.
                SaveRequest(Nothing, True)
                Dim reader As New StreamReader(FileName)
                res = reader.ReadToEnd
                reader.Close()
            Else
                res = ""
                LORVATRO.UI.MessageBox.Show("Please open EXC IF xml file in the request.", LORVATRO.UI.msgboxLORVATRO.dlg.Warning)
                Exit Sub
            End If

            CreateEPOFMIFWSDL(res, False)

        Catch
            LORVATRO.UI.MessageBox.Show(Err.Description, LORVATRO.UI.msgboxLORVATRO.dlg.Warning)
        End Try
    End Sub


    Private Sub TetstToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CreateWSDLfromEXC()
    End Sub

    Private Sub ToolStripMenuItemXSD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemXSD.Click
        CreateWsdl()
    End Sub

    Private Sub ContextMenuStripImportWSDL_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStripImportWSDL.Opening
        ToolStripMenuItemWSDLImport.Enabled = Not LORVATRO.Var.SharedVariables.Shareware
        ToolStripMenuItemResponse.Enabled = Not LORVATRO.Var.SharedVariables.Shareware

        If LORVATRO.Var.SharedVariables.Shareware Then ShowShareware()

    End Sub

    Private Sub CreateWSDLFromEPOXMLConnectorGETResponseWithXSDImportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CreateWSDLFromEPOXMLConnectorGETRequestWithXSDImportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnClear_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Load
    End Sub

    Private Sub labelOtherMethods_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles labelOtherMethods.Click

    End Sub

    Private Sub btnEXC_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXC.myClick
        StoreUri()


        Dim root As New System.Drawing.Point

        ' Screen point for the menu. With the form at 100,50, the button at 200,10 sized 80 by 25
        ' and Panel1 40 high, X = 100+200+80-10 = 370 and Y = 50+10+25+30+40 = 155.
        root.X = Me.Location.X + btnEXC.Location.X + btnEXC.Width - 10
        root.Y = Me.Location.Y + btnEXC.Location.Y + btnEXC.Height + 30 + SplitContainerMain.Panel1.Height

        ContextMenuEXC.Show(root)

    End Sub

    Private Sub ToolStripMenuItemCreateWSDLfromEXC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemCreateWSDLfromEXC.Click
        CreateWSDLfromEXCNew_General(False)
    End Sub

    Private Sub ToolStripSeparator2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ActionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActionsToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' Reuses menuPostSAPWSDL_Click, passing Nothing for both sender and e.
    ''' </summary>
    Private Sub ToolStripMenuItem15_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        menuPostSAPWSDL_Click(Nothing, Nothing)
    End Sub

    Private Sub ContextMenuGet_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuGet.Opening

    End Sub

    ''' <summary>
    ''' Opens the EXC wizard pre-filled from the connection fields and from three headers in
    ''' aLORVATRO_H, matched by upper-cased name; when a name repeats, the last one wins. On OK,
    ''' EXCResponse becomes a new blank page and then CreateWSDLfromEXCNew runs with the wizard's
    ''' UseXSD. Any other result does nothing.
    ''' </summary>
    Private Sub EXCIntegrationWizardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EXCIntegrationWizardToolStripMenuItem.Click
        Dim frm As New EPOEXC.frmEXC
        frm.URL = txtURL.Caption
        frm.User = txtUsername.Caption
        frm.Password = txtPassword.Caption
        frm.Timeout = numTimeout.Value

        For c1 As Integer = 0 To aLORVATRO_H.Count - 1
            Dim HTTPheaders As EPOXMLProtocolModuleSSL.HTTPheaders
            HTTPheaders = aLORVATRO_H(c1)
            If HTTPheaders.Name.ToUpper = "SOAPACTION" Then
                frm.SoapAction = HTTPheaders.Value
            End If
            If HTTPheaders.Name.ToUpper = "SAP-CLIENT" Then
                frm.SAP_Client = HTTPheaders.Value
            End If
            If HTTPheaders.Name.ToUpper = "SAP-LANGUAGE" Then
                frm.SAP_Language = HTTPheaders.Value
            End If
        Next

        ' TopMost keeps the wizard above other windows, and ShowDialog blocks this handler until
        ' the wizard closes.
        frm.TopMost = True
        Dim result As DialogResult = frm.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            createBlankPage(False, "", frm.EXCResponse, False, False, "")
            CreateWSDLfromEXCNew(False, frm.UseXSD)
        End If


    End Sub

    ''' <summary>
    ''' Passes False to CreateWSDlfromEXCNew_Local, while ToolStripMenuItem4_Click_1 passes True.
    ''' </summary>
    Private Sub ToolStripCreateWSDLfromResponse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripCreateWSDLfromResponse.Click
        CreateWSDlfromEXCNew_Local(False)
    End Sub

    Private Sub TalvozoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub CreateTMIWSDLFromEXCToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CreateWSDLfromEXCNew(True, False)
    End Sub

    Private Sub CXSDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CreateWSDLfromEXCNew(True, True)
    End Sub

    Private Sub CreateTMIWSDLFromEXCToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateTMIWSDLFromEXCToolStripMenuItem2.Click
        CreateWSDLfromEXCNew(True, False)
    End Sub

    Private Sub CreateTMIWSDLFromEXCwithExternalXSDFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CreateWSDLfromEXCNew(True, True)
    End Sub

    Private Sub ToolStripMenuItemCreateWSDLfromEXCXSD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemCreateWSDLfromEXCXSD.Click
        CreateWSDLfromEXCNew_General(True)
    End Sub

    Private Sub ToolStripMenuItem4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        CreateWSDlfromEXCNew_Local(True)
    End Sub

    ''' <summary>
    ''' Has the same body as EXCIntegrationWizardToolStripMenuItem_Click, so a change to the wizard
    ''' hand-off has to be made in both.
    ''' </summary>
    Private Sub EXCIntegrationWizardToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EXCIntegrationWizardToolStripMenuItem1.Click
        Dim frm As New EPOEXC.frmEXC
        frm.URL = txtURL.Caption
        frm.User = txtUsername.Caption
        frm.Password = txtPassword.Caption
        frm.Timeout = numTimeout.Value

        For c1 As Integer = 0 To aLORVATRO_H.Count - 1
            Dim HTTPheaders As EPOXMLProtocolModuleSSL.HTTPheaders
            HTTPheaders = aLORVATRO_H(c1)
            If HTTPheaders.Name.ToUpper = "SOAPACTION" Then
                frm.SoapAction = HTTPheaders.Value
            End If
            If HTTPheaders.Name.ToUpper = "SAP-CLIENT" Then
                frm.SAP_Client = HTTPheaders.Value
            End If
            If HTTPheaders.Name.ToUpper = "SAP-LANGUAGE" Then
                frm.SAP_Language = HTTPheaders.Value
            End If
        Next

        frm.TopMost = True
        Dim result As DialogResult = frm.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            createBlankPage(False, "", frm.EXCResponse, False, False, "")
            CreateWSDLfromEXCNew(False, frm.UseXSD)
        End If

    End Sub

    Private Sub CustomWSDLCreationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomWSDLCreationToolStripMenuItem.Click
    End Sub

    Private Sub CreateTMIWSDLFromEXCToolStripMenuItem1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateTMIWSDLFromEXCToolStripMenuItem1.Click
        CreateWSDLfromEXCNew(True, False)
    End Sub

    ''' <summary>
    ''' Serves two menu items. It fetches the URL typed in the form synchronously on the calling
    ''' thread and passes the reply to CreateEPOFMIFWSDLNew(RespXML, True, False). Connection values
    ''' come straight from the controls, not from a ProtocolThread.
    ''' </summary>
    Private Sub CreateTMIWSDLresponseTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateTMIWSDLresponseTabToolStripMenuItem.Click, CreateTMIWSDLGETToolStripMenuItem.Click
        Dim RespXML As String = ""
        Dim nChar As Integer = 0
        System.Threading.Thread.CurrentThread.IsBackground = True
        Dim HttpMethod As String
        Dim ok As Boolean
        Dim HTTP1 As New EPOXMLProtocolModuleSSL.HTTP

        HttpMethod = pMethod.ToString.Substring(1)
        ' pMethod supplies the verb, except that ePOST is sent as GET, so the WSDL is built from a
        ' bodiless request.
        If pMethod = eMethod.ePOST Then HttpMethod = "GET"

        Dim dlgUser As String = LORVATRO.config.options.returnValue("savetxtproxyUser", LORVATRO.Var.SharedVariables.WorkingDirectory)
        Dim _saveChboxUseFireWall As Boolean
        Try
            _saveChboxUseFireWall = Convert.ToBoolean(LORVATRO.config.options.returnValue("saveChboxUseFireWall", LORVATRO.Var.SharedVariables.WorkingDirectory))
        Catch
            _saveChboxUseFireWall = False
        End Try

        Dim dlgPass As String = LORVATRO.Secure.myCode.makeCode(LORVATRO.config.options.returnValue("savetxtproxyPass", LORVATRO.Var.SharedVariables.WorkingDirectory), LORVATRO.Secure.myCode.enm.Decrypt)

        Dim dlgHost As String = LORVATRO.config.options.returnValue("savetxtfireHost", LORVATRO.Var.SharedVariables.WorkingDirectory)
        Dim Cert As String = Nothing
        ' StartsWith is case-sensitive here. Only a lowercase "https" prefix sends
        ' txtCertificate.FileName; otherwise Cert stays Nothing.
        If txtURL.Caption.StartsWith("https") Then
            Cert = txtCertificate.FileName
        End If

        ' The response headers still go into the shared aLORVATRO_R list, and numTimeout's Decimal
        ' value is converted by CType, which rounds it to a whole number.
        RespXML = HTTP1.GetData(txtURL.Caption, txtUsername.Caption, txtPassword.Caption, CType(numTimeout.Value, Integer), aLORVATRO_R, HttpMethod, aLORVATRO_H, ok, Cert, _saveChboxUseFireWall, dlgHost, dlgUser, dlgPass)
        nChar = RespXML.Length
        Dim empty As String = CreateEPOFMIFWSDLNew(RespXML, True, False)
    End Sub

End Class
