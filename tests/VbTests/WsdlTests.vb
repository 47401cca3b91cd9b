Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports System.Windows.Forms
Imports LORVATRO.Var
Imports Xunit

' WSDL and XSD from requests, responses, WSDL files and the XML connector's EXC interface file.
Public Class WsdlTests
    Implements IDisposable

    ''' <summary>
    ''' Drives the transmitter's main form through its menu and button handlers and checks the WSDL,
    ''' XSD, request template, URL and HTTP headers each one leaves behind. Each test makes a fresh
    ''' working directory, starts a Service whose reply comes from a callback, opens the form and
    ''' passes a handler's name to Run, answering any dialog through a callback such as the one Ok
    ''' builds. Results are read back by tab caption through Tab and from the header grid through
    ''' Headers. Tests that clear SharedVariables.Shareware depend on Dispose to set it back,
    ''' because xUnit disposes the class instance after each test. Exc carries an operation name, an
    ''' endpoint, and a whole SOAP request and response nested inside its body.
    ''' </summary>
    Private Const Exc = "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body>" &
        "<exc:GetOrderResponse xmlns:exc=""urn:exc""><EPOFMIF_OPERATION>GetOrder</EPOFMIF_OPERATION><EPOFMIF_URI>http://127.0.0.1:1/orders</EPOFMIF_URI>" &
        "<EPOFMIF_REQUEST><soap:Envelope><soap:Body><OrderId>1</OrderId></soap:Body></soap:Envelope></EPOFMIF_REQUEST>" &
        "<EPOFMIF_RESPONSE><soap:Envelope><soap:Body><Status>OPEN</Status></soap:Body></soap:Envelope></EPOFMIF_RESPONSE></exc:GetOrderResponse></soap:Body></soap:Envelope>"

    ' An EXC interface file whose request part is no SOAP message.
    Private Shared ReadOnly BadExc As String = Exc.Replace("<EPOFMIF_REQUEST><soap:Envelope><soap:Body><OrderId>1</OrderId></soap:Body></soap:Envelope></EPOFMIF_REQUEST>", "<EPOFMIF_REQUEST>no envelope</EPOFMIF_REQUEST>")

    ' The service answers bad.xml with BadExc and any other file with Exc.
    Private Shared Function ExcFiles(ByVal c As Net.HttpListenerContext, ByVal body As String) As String
        ' Only the request path is checked, so any file name containing "bad" gets the broken
        ' file; the tests use exc.xml for the good file and bad.xml for the broken one.
        Return If(c.Request.RawUrl.Contains("bad"), BadExc, Exc)
    End Function

    ''' <summary>
    ''' A minimal WSDL with one GetOrder operation: its input element holds OrderId, its soapAction
    ''' is urn:o/GetOrder, and its port address is the one the import tests expect in the URL box.
    ''' </summary>
    Private Const Wsdl = "<definitions xmlns=""http://schemas.xmlsoap.org/wsdl/"" xmlns:soap=""http://schemas.xmlsoap.org/wsdl/soap/"" xmlns:s=""http://www.w3.org/2001/XMLSchema"" xmlns:tns=""urn:o"">" &
        "<types><s:schema targetNamespace=""urn:o""><s:element name=""GetOrder""><s:complexType><s:sequence><s:element name=""OrderId"" type=""s:string""/></s:sequence></s:complexType></s:element></s:schema></types>" &
        "<message name=""In""><part name=""p"" element=""tns:GetOrder""/></message><portType name=""P""><operation name=""GetOrder""><input message=""tns:In""/></operation></portType>" &
        "<binding name=""B"" type=""tns:P""><operation name=""GetOrder""><soap:operation soapAction=""urn:o/GetOrder""/></operation></binding>" &
        "<service name=""S""><port name=""Q"" binding=""tns:B""><soap:address location=""http://127.0.0.1:1/orders""/></port></service></definitions>"

    ' The text of the last tab with this caption, without the layout between tags.
    Private Shared Function Tab(ByVal c As TabControl, ByVal caption As String) As String
        ' Last is used because a caption can repeat: for example, a second Error tab opened by a
        ' later run wins over an earlier one. A trailing "*" is ignored, so "WSDL*" matches
        ' "WSDL". The regex removes whitespace between tags, so "<a>\n  <b>" becomes "<a><b>" and
        ' the asserts can match tag sequences whatever the editor's indentation.
        Return Text.RegularExpressions.Regex.Replace(c.TabPages.Cast(Of TabPage)().Last(Function(t) t.Text.Trim().TrimEnd("*"c) = caption).Controls.OfType(Of LORVATRO.UI.EPOrichtextBoxXML2)().First().rtx.Text, ">\s+<", "><")
    End Function

    ' Actions > Get: the answer opens in a new response tab.
    Private Shared Sub GetInto(ByVal f As XMLTransmitter.frmMain, ByVal url As String)
        f.txtURL.Text = url
        ' The tab count before the click is the baseline; the Get is only known to be finished
        ' once a tab beyond it has appeared.
        Dim n = f.tabControlReceived.TabCount
        Run(f, "ToolStripMenuItem17_Click")
        Assert.True(Pump(Function() f.tabControlReceived.TabCount > n))
    End Sub

    ' A user's answer to each dialog: the file dialog gets the file, then OK (or Open) is clicked.
    Private Shared Function Ok(Optional ByVal file As String = Nothing) As Action(Of Form)
        Return Sub(d)
                   ' The file name goes into every editable combo box of the dialog, which is
                   ' where a file dialog takes a typed path.
                   If file IsNot Nothing Then d.Controls.OfType(Of ComboBox)().Where(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).ToList().ForEach(Sub(c) c.Text = file)
                   ' Removing "&" lets access-key captions such as "&OK" or "&Open" match.
                   Dim b1 = d.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "OK" OrElse b.Text.Replace("&", "") = "Open")
                   ' A dialog without an OK or Open button is closed instead, so a test never
                   ' hangs on it.
                   If b1 Is Nothing Then d.Close() Else b1.PerformClick()
               End Sub
    End Function

    ' A test that sets Shareware False to reach Create and Import WSDL leaves it True again.
    Public Sub Dispose() Implements IDisposable.Dispose
        SharedVariables.Shareware = True
    End Sub

    Private Shared Function Headers(ByVal f As XMLTransmitter.frmMain) As String
        ' Each header becomes "Name=Value" and the pairs are joined with ";", so a test can look
        ' for one pair with Contains, such as "soapAction=urn:o/GetOrder".
        Return String.Join(";", CType(f.rtxtSendHttpHeader.DataSource, ArrayList).Cast(Of EPOXMLProtocolModuleSSL.HTTPheaders)().Select(Function(h) h.Name & "=" & h.Value))
    End Function

    <Fact>
    Public Sub CreateWsdlFromRequestAndResponse()
        Dim wd = NewWorkingDirectory()
        SharedVariables.Shareware = False
        ' The element text in the request and response stands for the type: the request's OrderId
        ' holds "int" and the reply's Status holds "string", and the asserts below expect s:int
        ' and s:string in the created WSDL.
        Using s As New Service(Function(c, b) "<?xml version=""1.0""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body><GetOrderResponse><Status>string</Status></GetOrderResponse></soap:Body></soap:Envelope>"),
              f = Start()
            File.WriteAllText(wd & "order.xml", "<?xml version=""1.0""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body><GetOrder><OrderId>int</OrderId></GetOrder></soap:Body></soap:Envelope>")
            ' OpenFile is private, so it is found and called through reflection with the file path
            ' and False.
            f.GetType().GetMethod("OpenFile", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {wd & "order.xml", False})
            f.txtURL.Text = s.Url
            Dim n = f.tabControlReceived.TabCount
            Run(f, "BtnPOstSelected_Click")
            Assert.True(Pump(Function() f.tabControlReceived.TabCount > n))
            Run(f, "EpObutton3_myClick", Sub(d)
                                             ' Only the create dialog gets the operation name, in
                                             ' its first text box; every dialog is then confirmed
                                             ' through Ok.
                                             If TypeOf d Is TelreDor.frmWSDLCreate Then d.Controls.OfType(Of TextBox)().First().Text = "GetOrder"
                                             Ok()(d)
                                         End Sub)
            Dim w = Tab(f.tabControlReceived, "WSDL")
            Assert.Contains("name=""OrderId"" type=""s:int""", w)
            Assert.Contains("name=""Status"" type=""s:string""", w)
            ' The port address is taken from the URL box, which holds the service's address here.
            Assert.Contains("location=""" & s.Url, w)
            ' An empty address is no URL: the program says so and the cursor comes back.
            f.txtURL.Text = ""
            ' Counts the dialogs shown and answers each with OK; exactly one is expected for the
            ' empty address.
            Dim said = 0
            Run(f, "EpObutton3_myClick", Sub(d)
                                             said += 1
                                             d.DialogResult = DialogResult.OK
                                         End Sub)
            Assert.Equal(1, said)
            Assert.Equal(Cursors.Arrow, f.Cursor)
        End Using
    End Sub

    <Fact>
    Public Sub TrialStopsCreateWsdl()
        NewWorkingDirectory()
        Dim seen As New List(Of Form)
        Using f = Start()
            Dim n = f.tabControlReceived.TabCount
            ' With Shareware left at its default True, the click must raise exactly one message
            ' box with the expected caption and open no new response tab.
            Run(f, "EpObutton3_myClick", Sub(d)
                                             seen.Add(d)
                                             d.DialogResult = DialogResult.OK
                                         End Sub)
            Assert.Equal("LORVATRO Consulting", seen.Single().Text)
            Assert.Equal(n, f.tabControlReceived.TabCount)
        End Using
    End Sub

    <Fact>
    Public Sub ImportWsdlWithWizard()
        Dim wd = NewWorkingDirectory()
        File.WriteAllText(wd & "orders.wsdl", Wsdl)
        SharedVariables.Shareware = False
        Using f = Start()
            ' A user name set before the import must be empty afterwards, which shows that the
            ' import clears it.
            f.txtUsername.Text = "u1"
            Run(f, "ToolStripMenuItem19_Click", Ok(wd & "orders.wsdl"))
            Assert.Contains("<GetOrder xmlns=""urn:o""><OrderId", Tab(f.tabControlSend, "Request template"))
            Assert.Contains("soapAction=urn:o/GetOrder", Headers(f))
            Assert.Equal("http://127.0.0.1:1/orders", f.txtURL.Text)
            Assert.Equal("", f.txtUsername.Text)
            ' The import also writes at least one config_*.xml file into the Config folder of the
            ' working directory.
            Assert.NotEmpty(Directory.GetFiles(wd, "Config\config_*.xml"))
        End Using
    End Sub

    <Fact>
    Public Sub ImportWsdlFromResponseTab()
        NewWorkingDirectory()
        SharedVariables.Shareware = False
        ' The service answers every request with the WSDL, so the Get puts it into a response tab,
        ' and the import reads it from there.
        Using s As New Service(Function(c, b) Wsdl), f = Start()
            GetInto(f, s.Url & "orders.wsdl")
            Run(f, "ToolStripMenuItem20_Click", Ok())
            Assert.Contains("<GetOrder xmlns=""urn:o""><OrderId", Tab(f.tabControlSend, "Request template"))
            Assert.Equal("http://127.0.0.1:1/orders", f.txtURL.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CreateWsdlFromConnectorByGet()
        NewWorkingDirectory()
        Using s As New Service(AddressOf ExcFiles), f = Start()
            f.txtURL.Text = s.Url & "exc.xml"
            ' The handler itself fetches the file: exactly one GET for exc.xml must reach the
            ' service.
            Run(f, "ToolStripMenuItemCreateWSDLfromEXC_Click")
            Assert.StartsWith("GET /exc.xml", s.Requests.Single())
            Assert.Contains("<OrderId>", Tab(f.tabControlSend, "Request"))
            ' The WSDL tab is named after the operation in the file, and the port address and URL
            ' box both come from the file's endpoint.
            Assert.Contains("<soap:address location=""http://127.0.0.1:1/orders""", Tab(f.tabControlReceived, "GetOrder.wsdl"))
            Assert.Equal("http://127.0.0.1:1/orders", f.txtURL.Text)
            Assert.Contains("SOAPACTION=GetOrder", Headers(f))
            ' A request part that is no SOAP message: its error page, and the creation stops there.
            f.txtURL.Text = s.Url & "bad.xml"
            ' The expected counts after the failed run: the send tabs stay as they are and exactly
            ' one response tab is added for the error. For example, with 2 send tabs and 3
            ' response tabs beforehand, the result must be 2 and 4.
            Dim counts = {f.tabControlSend.TabCount, f.tabControlReceived.TabCount + 1}
            Run(f, "ToolStripMenuItemCreateWSDLfromEXC_Click")
            Assert.Contains("FindOperationNameEPOFM:", Tab(f.tabControlReceived, "Error"))
            Assert.Equal(counts, {f.tabControlSend.TabCount, f.tabControlReceived.TabCount})
        End Using
    End Sub

    <Fact>
    Public Sub CreateWsdlAndXsdFromExcFileInResponseTab()
        NewWorkingDirectory()
        Using s As New Service(AddressOf ExcFiles), f = Start()
            GetInto(f, s.Url & "exc.xml")
            Run(f, "ToolStripMenuItem4_Click_1")
            ' The XSD carries the response's Status element, and the WSDL refers to the XSD by
            ' file name instead of embedding it.
            Assert.Contains("name=""Status""", Tab(f.tabControlReceived, "GetOrder.xsd"))
            Assert.Contains("schemaLocation=""GetOrder.xsd""", Tab(f.tabControlReceived, "GetOrder.wsdl"))
            ' A request part that is no SOAP message: its error page, and the creation stops there.
            GetInto(f, s.Url & "bad.xml")
            Dim counts = {f.tabControlSend.TabCount, f.tabControlReceived.TabCount + 1}
            Run(f, "ToolStripMenuItem4_Click_1")
            Assert.Contains("LORVATRO IF request error", Tab(f.tabControlReceived, "Error"))
            Assert.Equal(counts, {f.tabControlSend.TabCount, f.tabControlReceived.TabCount})
        End Using
    End Sub

    <Fact>
    Public Sub ExcIntegrationWizard()
        NewWorkingDirectory()
        Using s As New Service(Function(c, b) Exc), f = Start()
            f.txtURL.Text = s.Url & "exc.xml"
            ' Every dialog of the wizard is confirmed with OK or Open, and the single GET shows
            ' the wizard fetched the file only once.
            Run(f, "EXCIntegrationWizardToolStripMenuItem_Click", Ok())
            Assert.StartsWith("GET /exc.xml", s.Requests.Single())
            Assert.Contains("name=""OrderId""", Tab(f.tabControlReceived, "GetOrder.wsdl"))
        End Using
    End Sub

    <Fact>
    Public Sub CustomWsdlFromResponseTab()
        NewWorkingDirectory()
        Using s As New Service(Function(c, b) Exc), f = Start()
            GetInto(f, s.Url & "exc.xml")
            Run(f, "CreateTMIWSDLFromEXCToolStripMenuItem2_Click")
            ' The custom variant writes a GetOrderResponse element holding Status into the XSD and
            ' uses urn:GetOrder as the WSDL's target namespace.
            Assert.Contains("<s:element name=""GetOrderResponse""><s:complexType><s:sequence><s:element name=""Status""", Tab(f.tabControlReceived, "GetOrder.xsd"))
            Assert.Contains("targetNamespace=""urn:GetOrder""", Tab(f.tabControlReceived, "GetOrder.wsdl"))
        End Using
    End Sub

    <Fact>
    Public Sub CustomWsdlByGetFromActionsMenu()
        NewWorkingDirectory()
        Using s As New Service(Function(c, b) Exc), f = Start()
            f.txtURL.Text = s.Url & "exc.xml"
            ' The menu item is clicked through its own PerformClick instead of a named handler;
            ' the XSD must then hold the request's GetOrder element with OrderId, and the WSDL
            ' must carry soapAction GetOrder.
            Run(f.CreateTMIWSDLGETToolStripMenuItem, "PerformClick")
            Assert.StartsWith("GET /exc.xml", s.Requests.Single())
            Assert.Contains("<s:element name=""GetOrder""><s:complexType><s:sequence><s:element name=""OrderId""", Tab(f.tabControlReceived, "GetOrder.xsd"))
            Assert.Contains("soapAction=""GetOrder""", Tab(f.tabControlReceived, "GetOrder.wsdl"))
        End Using
    End Sub

End Class
