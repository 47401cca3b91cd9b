' Builds WSDL documents, and optionally separate XSD schemas, from XML held in the form's editor
' tabs or fetched by GET, and holds several small menu, button and grid handlers of the main form.
' CreateEPOFMIFWSDL is the shared core: through TelreDor.CreateWSDL it reads the operation name,
' namespace, URI, request and response out of interface XML, shows each intermediate result as a
' page, generates the WSDL and then sets the SOAPACTION and METHOD entries of the aLORVATRO_H
' header list bound to the header grid. CreateWSDLfromEXC feeds it the selected received tab, and
' CreateWSDLfromEXCNew_General feeds it the reply of a GET on the address field. CreateWsdl
' instead passes the request and response tabs to a dialog and reads that dialog's result from
' TelreDor.SharedVariables. Configuration edits are saved through UpdateConfiguration, which picks
' the config file from the Tag of the selected request tab.
Partial Public Class frmMain
	Inherits LORVATRO.UI.frmUImain

	''' <summary>
	''' Content is interface XML that carries EPOFMIF_OPERATION, EPOFMIF_URI, EPOFMIF_REQUEST and
	''' EPOFMIF_RESPONSE parts; with XSD True the WSDL is split into schema pages instead of being
	''' shown whole.
	''' </summary>
	Private Sub CreateEPOFMIFWSDL(ByVal Content As String, Optional ByVal XSD As Boolean = False)
		Dim hasOperationName As Boolean
		Dim OperationName As String
		Dim OperationNamespace As String
		Dim subRequest As String = ""
		Dim subResponse As String = ""

		Dim wsdlCreator As New TelreDor.CreateWSDL

		Dim success1 As Boolean = True

		Dim embedded As Boolean = False

		Dim url As String

		Try
			' An empty file stops at once, before any progress line is logged.
			If Content.Length = 0 Then
				Dim msg As String
				msg = "Empty LORVATRO FM IF file in the request tab"
				createBlankPage(False, "", msg, False, True, "Error")
				Exit Sub
			End If

			Me.AddInfoText("Creation WSDL from the LORVATRO IF file started", Now, Now, "true")

			'find operation name
			OperationName = wsdlCreator.FindOperationNameEPOFM(Content, hasOperationName, "EPOFMIF_OPERATION")
			If hasOperationName = False Then success1 = False
			'find operation namespace
			OperationNamespace = wsdlCreator.FindOperationNamespaceEPOFM(Content, hasOperationName)
			If hasOperationName = False Then success1 = False
			'find URL
			url = wsdlCreator.FindOperationNameEPOFM(Content, hasOperationName, "EPOFMIF_URI")
			If hasOperationName = False Then success1 = False

			' With the flag set but an empty URI, the address field's text is used and creation
			' goes on; with the flag cleared, success1 is already False and the fallback text only
			' shows up in the error message below.
			If hasOperationName = False OrElse url = "" Then
				'can't find it on the page, use "standard"
				url = Me.txtURL.Caption
			End If

			If success1 = False Then
				Dim msg As String
				' The message lists all three values found, so the user can see which of them came
				' back empty.
				msg = "Error: " & "Please check LORVATRO FM IF file (request tab):" & vbCrLf
				msg = msg & "EPOFMIF_OPERATION:" & OperationName & vbCrLf
				msg = msg & "EPOFMIF_URI:" & url & vbCrLf
				msg = msg & "Operation Namespace:" & OperationNamespace & vbCrLf
				createBlankPage(False, "", msg, False, True, "Error")
				Exit Sub
			End If

			'find request
			subRequest = wsdlCreator.FindSubQueryEPOFM(Content, hasOperationName, "EPOFMIF_REQUEST", OperationName, OperationNamespace)
			' A request or response part that cannot be read shows its error, and the creation stops.
			If hasOperationName = False Then
				createBlankPage(False, "", subRequest, False, True, "Error")
				Exit Sub
			End If
			'find response
			subResponse = wsdlCreator.FindSubQueryEPOFM(Content, hasOperationName, "EPOFMIF_RESPONSE", OperationName, OperationNamespace)
			If hasOperationName = False Then
				createBlankPage(False, "", subResponse, False, True, "Error")
				Exit Sub
			End If

			Me.AddInfoText("Creation WSDL: request and response created", Now, Now, "true")
			'clear blank spaces in the request and response
			Dim xml As New EPOXML.EPOXML

			subRequest = xml.ClearValueString(subRequest)
			subResponse = xml.ClearValueString(subResponse)

			'show request, it is correct format??
			createBlankPage(True, "", subRequest, False, True, "Request")
			' Lets the form paint the new Request page before the next page is opened and the
			' reparsing runs.
			Application.DoEvents()

			'show response, it is correct format??
			createBlankPage(False, "", subResponse, False, True, "Response")
			Application.DoEvents()

			Dim wsdl As String = ""
			Dim xmnsTxt As String
			Dim operation As String = OperationName
			Me.AddInfoText("Creation WSDL: request and response displayed", Now, Now, "true")

			Dim wsdlLorvatro As New TelreDor.CreateWSDL

			Dim quotes As Char = Chr(34)

			' Chr(34) is the double quote, so this text is the literal xmlns:tns="" that is
			' stripped from the generated WSDL below, together with targetNamespace="".
			xmnsTxt = "xmlns:tns=" & quotes & quotes

			Dim targetNamespace As String

			targetNamespace = "targetNamespace=" & quotes & quotes

			' The Boolean tells the reparser which side it gets: True for the request, False for
			' the response.
			subRequest = wsdlLorvatro.ReparseXMLtoWSDLPattern(subRequest, True)

			subResponse = wsdlLorvatro.ReparseXMLtoWSDLPattern(subResponse, False)

			Me.AddInfoText("Creation WSDL: request and response reparsed to pattern", Now, Now, "true")

			'create wsdl
			wsdl = wsdlLorvatro.Create(New Uri(url), subRequest, subResponse, operation, True)
			' Removes every empty tns declaration and empty targetNamespace attribute the
			' generator wrote, so none of them appear in the result.
			wsdl = wsdl.Replace(xmnsTxt, "")
			wsdl = wsdl.Replace(targetNamespace, "")
			Me.AddInfoText("Creation WSDL: WSDL created", Now, Now, "true")


			' In XSD mode the whole WSDL is not shown here; the split version is shown as its own
			' .wsdl page further down.
			If XSD = False Then
				'show wsdl
				createBlankPage(False, "", wsdl, False, False, OperationName & ".wsdl")
			End If

			Application.DoEvents()

			Me.AddInfoText("Creation WSDL: WSDL displayed", Now, Now, "true")

			Dim h As EPOXMLProtocolModuleSSL.HTTPheaders
			' Every header named SOAPACTION, in any case, gets the operation name, and every
			' METHOD header is forced to POST; a missing METHOD header is not added.
			For i As Integer = 0 To aLORVATRO_H.Count - 1
				h = aLORVATRO_H.Item(i)
				If h.Name.ToUpper = "SOAPACTION" Then
					embedded = True
					h.Value = OperationName
				End If
				If h.Name.ToUpper = "METHOD" Then
					h.Value = "POST"
				End If
				' Writing h back into the list keeps the change even if HTTPheaders is a value
				' type, whose loop copy would otherwise be lost.
				aLORVATRO_H.Item(i) = h
			Next

			' A SOAPACTION header is added only when the loop found none, so repeated runs do not
			' pile up duplicates.
			If embedded = False Then
				h = New EPOXMLProtocolModuleSSL.HTTPheaders
				h.Name = "SOAPACTION"
				h.Value = OperationName
				aLORVATRO_H.Add(h)
			End If

			Me.txtURL.Caption = url
			' Clearing DataSource first makes the grid bind again and show rows added above;
			' assigning the same list again would not refresh it.
			Me.rtxtSendHttpHeader.DataSource = Nothing
			Me.rtxtSendHttpHeader.DataSource = aLORVATRO_H

			Try
				If XSD Then
					Dim AllResult As String
					Dim aXSD As ArrayList
					Dim h1 As TelreDor.XSDschema
					Dim fileNameXSD As String
					Dim TextXSD As String


					aXSD = New ArrayList
					Try
						' SeparateXSD fills aXSD with XSDschema items and returns the WSDL text
						' that is then shown as the .wsdl page; each schema item becomes its own
						' page named by FileNameXSD.
						AllResult = Global.TelreDor.XSDFromWSDL.SeparateXSD(wsdl, OperationName, OperationNamespace, aXSD)
						For i As Integer = 0 To aXSD.Count - 1
							h1 = aXSD.Item(i)
							TextXSD = h1.XSDContent
							fileNameXSD = h1.FileNameXSD
							createBlankPage(False, fileNameXSD, TextXSD, False, Transfer, OperationName & ".xsd")
						Next
						Dim fileNameWSDL As String
						' GetTempFileName creates an empty file in the temp folder and returns its
						' path, which becomes the file name of the WSDL page.
						fileNameWSDL = System.IO.Path.GetTempFileName()
						createBlankPage(False, fileNameWSDL, AllResult, False, False, OperationName & ".wsdl")
					Catch ex As Exception
						LORVATRO.UI.MessageBox.Show(ex.Message, LORVATRO.UI.msgboxLORVATRO.dlg.Informations)
					End Try


				End If
			Catch ex As Exception

			End Try

			Exit Sub
		Catch
			LORVATRO.UI.MessageBox.Show(Err.Description, LORVATRO.UI.msgboxLORVATRO.dlg.Error)
		End Try
	End Sub

	Private Sub ToolStripMenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

	End Sub

	Private Sub CreateWsdl()
		' In the shareware build the shareware notice is shown and no WSDL is created.
		If Var.SharedVariables.Shareware = True Then
			ShowShareware()
			Exit Sub
		End If

		Dim SeparateXSD As Boolean
		Me.Cursor = Cursors.WaitCursor

		Dim url As String

		If Not (txtURL.Caption.StartsWith("http://") = True) And Not (txtURL.Caption.StartsWith("https://") = True) Then
			url = "http://" & txtURL.Caption
		Else
			url = txtURL.Caption

		End If
		Dim wsdlCreate As New TelreDor.CreateWSDL
		Dim uri As Uri
		Dim tabSend As TabPage
		tabSend = tabControlSend.SelectedTab
		Dim reqXML As String = ""
		Dim respXML As String = ""

		Try
			' An address that is no URL is reported by the Catch below, and the cursor comes back.
			uri = New Uri(url)
			Try
				' The request text is the rtx of the tab's editor (the panels' order inside its split
				' containers differs between runtimes). Any exception here, including a tab without
				' an editor, is reported as a missing request pattern.
				reqXML = CType(tabSend.Controls(0), LORVATRO.UI.EPOrichtextBoxXML2).rtx.Text
			Catch exp As Exception
				LORVATRO.UI.MessageBox.Show("No request pattern.", LORVATRO.UI.msgboxLORVATRO.dlg.Informations)
				Return
			End Try
			Try
				' The response pattern comes the same way from the first control of the selected
				' received tab.
				respXML = CType(tabControlReceived.SelectedTab.Controls(0), LORVATRO.UI.EPOrichtextBoxXML2).rtx.Text
			Catch exp As Exception
				LORVATRO.UI.MessageBox.Show("No response pattern.", LORVATRO.UI.msgboxLORVATRO.dlg.Error)
				Return
			End Try

			Dim operationName As String
			Dim subFrmWSDL As TelreDor.frmWSDLCreate

			' The operation name handed to the dialog is taken from the SOAPACTION header lookup,
			' not from the XML.
			operationName = FindSoapActionHeader()

			subFrmWSDL = New TelreDor.frmWSDLCreate(uri, reqXML, respXML, operationName)
			Dim rs As DialogResult
			rs = subFrmWSDL.ShowDialog()

			If rs = DialogResult.OK Then
				' SeparateXSD is set only here, so the split below runs only after the dialog
				' returned OK with its XSD box checked; on cancel or on any error it stays False.
				SeparateXSD = subFrmWSDL.bCheckboxCreateXSD

				Try
					If SeparateXSD = False Then
						' The dialog leaves its result in TelreDor.SharedVariables, not in a
						' return value.
						createBlankPage(False, "", TelreDor.SharedVariables.ResultWSDL, False, True, "WSDL")
					End If
				Catch
					LORVATRO.UI.MessageBox.Show(Err.Description, LORVATRO.UI.msgboxLORVATRO.dlg.Informations)
				End Try

			End If

		Catch exp As Exception

			LORVATRO.UI.MessageBox.Show(exp.Message, LORVATRO.UI.msgboxLORVATRO.dlg.Informations)
		Finally
			' The cursor comes back before the XSD split, so that split runs with the normal
			' cursor.
			Me.Cursor = Cursors.Arrow
		End Try

		Try
			If SeparateXSD Then
				Dim AllResult As String
				Dim aXSD As ArrayList
				Dim h As TelreDor.XSDschema
				Dim fileNameXSD As String
				Dim TextXSD As String


				aXSD = New ArrayList
				Try
					' The split reads the WSDL, operation name and namespace that the dialog left
					' in TelreDor.SharedVariables.
					AllResult = TelreDor.XSDFromWSDL.SeparateXSD(TelreDor.SharedVariables.ResultWSDL, TelreDor.SharedVariables.OperationName, TelreDor.SharedVariables.OperationNamespace, aXSD)
					For i As Integer = 0 To aXSD.Count - 1
						h = aXSD.Item(i)
						TextXSD = h.XSDContent
						fileNameXSD = h.FileNameXSD
						createBlankPage(False, fileNameXSD, TextXSD, False, Transfer, TelreDor.SharedVariables.OperationName & ".xsd")
					Next
					Dim fileNameWSDL As String
					fileNameWSDL = System.IO.Path.GetTempFileName()
					createBlankPage(False, fileNameWSDL, AllResult, False, False, TelreDor.SharedVariables.OperationName & ".wsdl")
				Catch ex As Exception
					LORVATRO.UI.MessageBox.Show(ex.Message, LORVATRO.UI.msgboxLORVATRO.dlg.Informations)
				End Try
			End If
		Catch ex As Exception

		End Try
	End Sub

	Private Sub ToolStripMenuItemCreateWSDL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemCreateWSDL.Click
		CreateWsdl()
	End Sub

	Private Sub ToolStripMenuItem17_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuGet.Click
		Try
			Me.Cursor = Cursors.WaitCursor
			' The address is stored in pLastUri before the request or requests are sent.
			Me.pLastUri = txtURL.Caption
			prBar.Value = 0
			If Repeat() Then
				' The loop runs numRepeat.Value times; with 3 repeats each pass sets prBarValue to
				' Math.Round(100 / 3, 2) = 33.33, so each GETmode call gets one share of the bar.
				For i As Integer = 0 To CInt(Me.numRepeat.Value - 1)
					Me.prBarValue = Math.Round(100 / Me.numRepeat.Value, 2)
					GETmode(True)
				Next
			Else
				' A single request gets the whole bar, 100.
				Me.prBarValue = 100
				GETmode(True)
			End If
			Exit Sub
		Catch
			LORVATRO.UI.MessageBox.Show(Err.Description, LORVATRO.UI.msgboxLORVATRO.dlg.Error)
		Finally
			Me.Cursor = Cursors.Arrow
		End Try
	End Sub

	Private Sub CreateWSDlfromEXCNew_Local(UseXSD As Boolean)

		Try
			Dim strXML As String
			Dim fileNameWSDL As String

			' A tab whose first control is named rtxReceivedRequest is refused with the same
			' message as an empty editor.
			If Not (tabControlReceived.SelectedTab.Controls(0).Name = "rtxReceivedRequest") Then
				Dim rtxTemp As LORVATRO.UI.EPOrichtextBoxXML2
				rtxTemp = tabControlReceived.SelectedTab.Controls(0)
				strXML = rtxTemp.rtx.Text
				If strXML = "" Then
					LORVATRO.UI.MessageBox.Show("Please open EXC IF xml file in the response.", LORVATRO.UI.msgboxLORVATRO.dlg.Informations)
					Exit Sub
				End If
				fileNameWSDL = System.IO.Path.Combine(System.IO.Path.GetTempPath(), System.IO.Path.GetRandomFileName())
				Dim result As String
				' IsTalvoZo is passed as False here; CreateWSDLfromEXCNew lets the caller choose
				' it.
				result = Me.CreateEPOFMIFWSDLNew(strXML, False, UseXSD)
			Else
				LORVATRO.UI.MessageBox.Show("Please open EXC IF xml file in the response.", LORVATRO.UI.msgboxLORVATRO.dlg.Informations)
				Exit Sub
			End If
		Catch
			LORVATRO.UI.MessageBox.Show(Err.Description, LORVATRO.UI.msgboxLORVATRO.dlg.Informations)
		Finally
			Me.Cursor = Cursors.Arrow
		End Try
	End Sub

	Private Sub CreateWSDLfromEXCNew_General(UseXSD As Boolean)
		Me.Cursor = Cursors.WaitCursor
		Try
			Dim subCreate As New TelreDor.CreateWSDL
			Dim resultCreate As String
			Dim ok As Boolean = False

			Dim lorvatroHTTP As New EPOXMLProtocolModuleSSL.HTTP
			' The GET below sends aLORVATRO_H, so the header list is adjusted by RemoveHttpHeaders
			' before the request goes out.
			RemoveHttpHeaders()

			Dim proxyUser, proxyPassword As String
			Dim useFirewall As Boolean

			proxyUser = LORVATRO.config.options.returnValue("savetxtproxyUser", Var.SharedVariables.WorkingDirectory)

			Try
				' Convert.ToBoolean accepts only "True" or "False" in any case; any other stored
				' text, such as "yes", throws, which logs an alert and turns the firewall off.
				useFirewall = Convert.ToBoolean(LORVATRO.config.options.returnValue("saveChboxUseFireWall", Var.SharedVariables.WorkingDirectory))
			Catch
				Me.AddInfoText(Err.Description, Now, Now, "Alert")
				useFirewall = False
			End Try

			' The proxy password is stored encoded in the options and is decoded with makeCode in
			' Decrypt mode just before use.
			proxyPassword = LORVATRO.Secure.myCode.makeCode(LORVATRO.config.options.returnValue("savetxtproxyPass", Var.SharedVariables.WorkingDirectory), LORVATRO.Secure.myCode.enm.Decrypt)

			Dim fireHostname As String
			fireHostname = LORVATRO.config.options.returnValue("savetxtfireHost", Var.SharedVariables.WorkingDirectory)

			' A plain GET on the address field, with the form's credentials, timeout, certificate
			' and proxy settings; the reply text is what the WSDL is built from.
			resultCreate = lorvatroHTTP.GetData(Me.txtURL.Caption, txtUsername.Caption, txtPassword.Caption, Me.numTimeout.Value, _
			aLORVATRO_R, "GET", aLORVATRO_H, ok, txtCertificate.Caption, _
			useFirewall, fireHostname, proxyUser, proxyPassword)

			' A SOAP fault or a reply that is not XML is shown as a page as it came, and no WSDL
			' is created.
			If IsSoapFault(resultCreate) = True Then
				createBlankPage(False, "", resultCreate, False, True, "")
				Exit Sub
			End If

			If Not IsXML(resultCreate) = True Then
				createBlankPage(False, "", resultCreate, False, True, "")
				Exit Sub
			Else
				' UseXSD becomes the XSD argument, so True gives the split schema pages instead of
				' one WSDL page.
				CreateEPOFMIFWSDL(resultCreate, UseXSD)
			End If

			Exit Sub

		Catch ex As Exception
			LORVATRO.UI.MessageBox.Show(ex.Message, LORVATRO.UI.msgboxLORVATRO.dlg.Informations)
			Exit Sub
		Finally
			Me.Cursor = Cursors.Arrow
		End Try
	End Sub
	Private Sub ToolStripMenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemWSDLImport.Click

		ImportWSDLfile("", True)
	End Sub


	Private Sub ToolStripMenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemResponse.Click
		Try
			Dim filename As String
			' A fresh GUID name keeps each saved response from overwriting an earlier one in the
			' log folder of the working directory.
			filename = Guid.NewGuid.ToString
			filename = Var.SharedVariables.WorkingDirectory & "XML\" & Me.LogDirectory & "\" & filename & ".wsdl"
			' The first received tab, received_tab__0, is refused; only another response tab is
			' saved and imported.
			If Me.tabControlReceived.SelectedTab.Name = "received_tab__0" Then
				LORVATRO.UI.MessageBox.Show("Please select a wsdl file", LORVATRO.UI.msgboxLORVATRO.dlg.Informations)
				Exit Sub
			Else
				Dim rtxTemp As LORVATRO.UI.EPOrichtextBoxXML2
				rtxTemp = tabControlReceived.SelectedTab.Controls(0)
				rtxTemp.SaveSTREAM1(filename)
				Dim filename2 As String
				filename2 = Guid.NewGuid.ToString
				filename2 = Var.SharedVariables.WorkingDirectory & "XML\" & Me.LogDirectory & "\" & filename2 & ".wsdl"
				' A copy under a second GUID name is imported, so the import works on a separate
				' file from the one just saved.
				System.IO.File.Copy(filename, filename2)
				ImportWSDLfile(filename2, True)
			End If

		Catch
			' Any failure, such as a tab whose first control is not an editor, is reported with a
			' hint to fetch the WSDL by GET first.
			LORVATRO.UI.MessageBox.Show("Please use GET to obtain WSDL file. " & Err.Description, LORVATRO.UI.msgboxLORVATRO.dlg.Error)
			Exit Sub
		End Try
	End Sub

	Private Sub UpdateConfiguration()
		Try
			Dim tabTag As TagControlClass

			tabTag = tabControlSend.SelectedTab.Tag
			' Null names become "" so the IndexOf checks below cannot hit a null reference.
			If tabTag.FileNameConfig Is Nothing Then
				tabTag.FileNameConfig = ""
			End If

			If tabTag.FileName Is Nothing Then
				tabTag.FileName = ""
			End If

			' A config name that contains "config_" is treated like an automatic one, so it is
			' rebuilt from the request file name instead of being saved to as it is.
			If tabTag.FileNameConfig <> "" And tabTag.FileNameConfig.IndexOf("config_last.zip") = -1 And tabTag.FileNameConfig.IndexOf("config_") = -1 Then
				SaveConfiguration(tabTag.FileNameConfig, False)
			Else
				Dim filename2 As String

				' For a request file "C:\data\order.xml" this gives WorkingDirectory &
				' "Config\config_order.xml".
				filename2 = Var.SharedVariables.WorkingDirectory & "Config\" & "config_" & System.IO.Path.GetFileNameWithoutExtension(tabTag.FileName) & ".xml"

				SaveConfiguration(filename2, False)
				tabTag.FileNameConfig = filename2
				' Writing the tag back keeps the new config name even if TagControlClass is a
				' value type.
				tabControlSend.SelectedTab.Tag = tabTag
			End If
		Catch
			AddInfoText(Err.Description, Now, Now, "Alert")
		End Try
	End Sub

	Private Sub rtxtSendHttpHeader_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtxtSendHttpHeader.CurrentCellChanged
		' Every change of the current header cell saves the configuration at once.
		UpdateConfiguration()

	End Sub

	Private Sub txtDescriptions_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
	End Sub

	Private Sub txtDescriptions_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
		UpdateConfiguration()

	End Sub

	Private Sub CreateWSDLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateWSDLToolStripMenuItem.Click
		' These menu items differ only in UseXSD: the two GET items create a single WSDL, the POST
		' item creates split XSD pages.
		CreateWSDLfromEXCNew_General(False)
	End Sub
	Private Sub CreateWSDLFromEXCXmlResponseGETToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateWSDLFromEXCXmlResponseGETToolStripMenuItem.Click
		CreateWSDLfromEXCNew_General(False)
	End Sub

	Private Sub CreateWSDLFromEXCXmlResponsePOSTToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateWSDLFromEXCXmlResponsePOSTToolStripMenuItem.Click
		CreateWSDLfromEXCNew_General(True)
	End Sub

	Private Sub btnOpenRequest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenRequest.Load

	End Sub

	Private Sub btnOpenRequest_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenRequest.myClick
		' Opens a file into a request tab through AddFileToTab.
		AddFileToTab()
	End Sub

	Private Sub CreateWSDLfromEXC()
		Dim CreateXSD As Boolean = False
		Dim hTab As New TagControlClass
		Me.Cursor = Cursors.WaitCursor
		' OpenStatus stays True while the WSDL is created and is reset after the Try, when
		' PictureBox1 is hidden to match it.
		Var.SharedVariables.OpenStatus = True
		Try
			Dim strXML As String
			Dim fileNameWSDL As String

			If Not (tabControlReceived.SelectedTab.Controls(0).Name = "rtxReceivedRequest") Then
				Dim rtxTemp As LORVATRO.UI.EPOrichtextBoxXML2
				rtxTemp = tabControlReceived.SelectedTab.Controls(0)
				strXML = rtxTemp.rtx.Text
				If strXML = "" Then
					LORVATRO.UI.MessageBox.Show("Please open EXC IF xml file in the response.", LORVATRO.UI.msgboxLORVATRO.dlg.Informations)
					Exit Sub
				End If
				fileNameWSDL = hTab.FileName
				' Called with XSD left at False, so one WSDL page is shown and no schemas are
				' split off.
				CreateEPOFMIFWSDL(strXML)
			Else
				LORVATRO.UI.MessageBox.Show("Please open EXC IF xml file in the response.", LORVATRO.UI.msgboxLORVATRO.dlg.Informations)
				Exit Sub
			End If
		Catch
			LORVATRO.UI.MessageBox.Show(Err.Description, LORVATRO.UI.msgboxLORVATRO.dlg.Informations)
		Finally
			Me.Cursor = Cursors.Arrow
		End Try
		Var.SharedVariables.OpenStatus = False
		Me.PictureBox1.Visible = Var.SharedVariables.OpenStatus

	End Sub

	''' <summary>Create WSDL for the LORVATRO FM IF XML file</summary>
	Private Sub CreateWSDLfromEXCNew(IsTalvoZo As Boolean, UseXSD As Boolean)
		Dim CreateXSD As Boolean = False
		Me.Cursor = Cursors.WaitCursor
		Var.SharedVariables.OpenStatus = True
		Dim hTab As New TagControlClass
		Dim resultCreate As String = ""
		Try
			Dim strXML As String
			Dim fileNameWSDL As String

			If Not (tabControlReceived.SelectedTab.Controls(0).Name = "rtxReceivedRequest") Then
				Dim rtxTemp As LORVATRO.UI.EPOrichtextBoxXML2
				rtxTemp = tabControlReceived.SelectedTab.Controls(0)
				strXML = rtxTemp.rtx.Text
				If strXML = "" Then
					LORVATRO.UI.MessageBox.Show("Please open EXC IF xml file in the response.", LORVATRO.UI.msgboxLORVATRO.dlg.Informations)
					Exit Sub
				End If
				fileNameWSDL = hTab.FileName
				' The result string of CreateEPOFMIFWSDLNew is kept in resultCreate and not shown
				' or used further in this method.
				resultCreate = Me.CreateEPOFMIFWSDLNew(strXML, IsTalvoZo, UseXSD)
			Else
				LORVATRO.UI.MessageBox.Show("Please open EXC IF xml file in the response.", LORVATRO.UI.msgboxLORVATRO.dlg.Informations)
				Exit Sub
			End If
		Catch
			LORVATRO.UI.MessageBox.Show(Err.Description, LORVATRO.UI.msgboxLORVATRO.dlg.Informations)
		Finally
			Me.Cursor = Cursors.Arrow
		End Try
		Var.SharedVariables.OpenStatus = False
		Me.PictureBox1.Visible = Var.SharedVariables.OpenStatus

	End Sub
	Private Sub CreateWSDLFromEXCInterfaceXmlFileRequestTabToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

	End Sub

	Private Sub TestToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

	End Sub

	Private Sub btnGet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGet.Load

	End Sub

	Private Sub rtxtSendRequest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

	End Sub

	Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click


	End Sub

	Private Sub ComboBoxOpenResponseIn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxOpenResponseIn.SelectedIndexChanged
		Try
			' Index 0 always opens responses in a new card; any other choice reads the saved
			' saveChboxOpenSource option, and a value that cannot be read falls back to True.
			If Me.ComboBoxOpenResponseIn.SelectedIndex > 0 Then
				OpenNewCard = Convert.ToBoolean(LORVATRO.config.options.returnValue("saveChboxOpenSource", Var.SharedVariables.WorkingDirectory))
			Else
				OpenNewCard = True
			End If
		Catch ex As Exception
			OpenNewCard = True
		End Try
	End Sub

	Private Sub SplitContainer2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer2.Paint

	End Sub

	Private Sub SplitContainerMain_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SplitContainerMain.Paint

	End Sub

	Private Sub btnView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Load

	End Sub

	Private Sub txtURL_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtURL.Enter
		' Entering the address field clears bCanChangePort, and entering the port box sets it, so
		' the flag records which of the two fields was entered last.
		bCanChangePort = False
	End Sub

	Private Sub numPort_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles numPort.Enter
		bCanChangePort = True
	End Sub

	Private Sub EpOlabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

	End Sub


	Private Sub btnStyleSheetReceived_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStyleSheetReceived.Load

	End Sub

	Private Sub btnValidateXMLRequest_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidateXMLRequest.myClick
		Dim rtx As LORVATRO.UI.EPOrichtextBoxXML2
		' The first control of the selected tab must be an EPOrichtextBoxXML2, otherwise the cast
		' fails and the error is logged.
		Try
			rtx = tabControlSend.TabPages(Me.tabControlSend.SelectedIndex).Controls(0)
			rtx.ValidateXML()
		Catch
			AddInfoText(Err.Description, Now, Now, "Alert")
		End Try

	End Sub

	Private Sub btnValidateXMLResponse_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidateXMLResponse.myClick
		Dim rtx As LORVATRO.UI.EPOrichtextBoxXML2
		Try
			' The received side is checked the same way: a selected tab without an editor as its
			' first control makes the cast fail, and the error is logged as an alert.
			rtx = tabControlReceived.TabPages(Me.tabControlReceived.SelectedIndex).Controls(0)
			rtx.ValidateXML()
		Catch
			AddInfoText(Err.Description, Now, Now, "Alert")
		End Try
	End Sub


	Private Sub SplitContainer3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SplitContainer3.MouseMove

	End Sub

	Private Sub btnSaveConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveConfig.Load

	End Sub

	Private Sub btnOpenRequest_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnOpenRequest.MouseMove

	End Sub

	Private Sub btnValidateXMLRequest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidateXMLRequest.Load

	End Sub

	Private Sub btnCreateWSDL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateWSDL.Load

	End Sub

	Private Sub btnOpenConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenConfig.Load

	End Sub

	Private Sub btnPost_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPost.Load

	End Sub

	Private Sub btnFormating_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFormating.myClick
		' The wait cursor is reset in Finally, so it comes back even when the cast or the
		' formatting throws.
		Me.Cursor = Cursors.WaitCursor
		Dim rtx As LORVATRO.UI.EPOrichtextBoxXML2
		Try
			' On the fixed request tab the cast throws; the error is logged.
			rtx = tabControlSend.TabPages(Me.tabControlSend.SelectedIndex).Controls(0)
			rtx.FormatXML1(True)
		Catch
			AddInfoText(Err.Description, Now, Now, "Alert")
		Finally
			Me.Cursor = Cursors.Arrow
		End Try
	End Sub

	Private Sub EpOlabelProgram_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EpOlabelProgram.Click

	End Sub

	Private Sub btnSaveReceived_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveReceived.Load

	End Sub

End Class
