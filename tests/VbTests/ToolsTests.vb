Imports System.Drawing
Imports System.IO
Imports System.Linq
Imports System.Net
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports LORVATRO.config
Imports LORVATRO.UI
Imports LORVATRO.Var
Imports Xunit

' XML tools, options and view, help.
Public Class ToolsTests

    ' A blank request tab and a blank response tab holding xml, as the two "Add blank page" icons open them.
    Private Shared Function Blank(ByVal f As XMLTransmitter.frmMain, ByVal xml As String) As EPOrichtextBoxXML2()
        ' Opens a blank request tab and then a blank response tab, each left as the selected tab
        ' of its control.
        Run(f, "btnBlankLeft_myClick")
        Run(f, "EpObutton2_myClick")
        ' Index 0 is the request editor and index 1 the response editor.
        Dim both = {f.tabControlSend, f.tabControlReceived}.Select(Function(t) t.SelectedTab.Controls.OfType(Of EPOrichtextBoxXML2)().First()).ToArray()
        For Each e In both : e.rtx.Text = xml : Next
        Return both
    End Function

    ' Tools > Options: fill sets the dialog's fields, then Save is pressed.
    Private Shared Sub Options(ByVal f As XMLTransmitter.frmMain, ByVal fill As Action(Of Func(Of String, Object)))
        ' Any dialog other than the options form is closed with OK.
        Run(f, "DefaultSettingsToolStripMenuItem_Click", Sub(o)
                                                             If Not TypeOf o Is frmOptionXMLTransmitter Then o.DialogResult = DialogResult.OK : Return
                                                             ' fill gets a lookup that finds a control by name,
                                                             ' searching nested containers. It throws if no
                                                             ' control has that name.
                                                             fill(Function(name) o.Controls.Find(name, True)(0))
                                                             ' This Run is nested inside the outer one, so the
                                                             ' dialog's own Save prompt is answered by the inner
                                                             ' timer.
                                                             Run(o, "btnSave_Click")
                                                         End Sub)
    End Sub

    <Fact>
    Public Sub FormatIndentsRequestAndResponse()
        NewWorkingDirectory()
        Using f = Start()
            Dim eds = Blank(f, "<a><b>1</b></a>")
            ' The first handler formats the request editor and the second formats the response
            ' editor.
            Run(f, "btnFormating_myClick")
            Run(f, "EpObutton1_myClick_1")
            ' Blank lines are dropped and the rest joined with "|", so formatted output reads
            ' "<a>|  <b>1</b>|</a>", indented by two spaces.
            Assert.All(eds, Sub(e) Assert.Equal("<a>|  <b>1</b>|</a>", String.Join("|", e.rtx.Lines.Where(Function(l) l <> ""))))
        End Using
    End Sub

    <Fact>
    Public Sub ValidateReportsRequestAndResponse()
        NewWorkingDirectory()
        Using f = Start()
            ' The unclosed <b> makes both documents invalid.
            Dim eds = Blank(f, "<a><b></a>")
            Run(f, "btnValidateXMLRequest_myClick")
            Run(f, "btnValidateXMLResponse_myClick")
            Assert.All(eds, Sub(e) Assert.StartsWith("The XML is not valid", e.ValidationMessage))
            ' Once the response is valid, revalidating it must change only its own message.
            eds(1).rtx.Text = "<a/>"
            Run(f, "btnValidateXMLResponse_myClick")
            Assert.Equal("The XML is valid.", eds(1).ValidationMessage)
        End Using
    End Sub

    <Fact>
    Public Sub XsltViewShowsTheTransformAndHidesAgain()
        Dim wd = NewWorkingDirectory()
        ' The stylesheet counts the i elements, so two <i/> give "items: 2".
        File.WriteAllText(wd & "count.xsl", "<xsl:stylesheet version=""1.0"" xmlns:xsl=""http://www.w3.org/1999/XSL/Transform""><xsl:output method=""text""/>" &
            "<xsl:template match=""/"">items: <xsl:value-of select=""count(//i)""/></xsl:template></xsl:stylesheet>")
        Using f = Start()
            Dim eds = Blank(f, "<a><i/><i/></a>")
            eds(0).Controls.Find("txtXSLT", True)(0).Text = wd & "count.xsl"
            ' The first press turns the request's stylesheet view on and colours the button red,
            ' and the second press turns it off.
            Run(f, "btnStyleSheet_myClick")
            Assert.True(eds(0).XSLT)
            Assert.Equal(Color.Red, f.btnStyleSheet.Color)
            Assert.Equal("items: 2", eds(0).rtx2.Text)
            Run(f, "btnStyleSheet_myClick")
            Assert.False(eds(0).XSLT)
            ' The response's own button switches on the stylesheet view for the response editor.
            Run(f, "EpObutton1_myClick")
            Assert.True(eds(1).XSLT)
        End Using
    End Sub

    <Fact>
    Public Sub OptionsSaveAndLoadTheGeneralSettings()
        Dim wd = NewWorkingDirectory()
        Using f = Start()
            Options(f, Sub(c)
                           c("savetxtPort").Value = "8099"
                           c("saveChboxUseRegister").Checked = True
                           c("saveTxtXMLeditor").Text = "/usr/bin/editor"
                       End Sub)
            Assert.Equal("8099", returnValue("savetxtPort", wd))
            ' The dialog's save also writes the default XML folder, which the test never set.
            Assert.Equal("XML\", returnValue("savetxtConfig", wd))
            Assert.Equal("True", returnValue("saveChboxUseRegister", wd))
            Dim editor As String = Nothing
            ' Reopening the dialog checks that the editor path is loaded back into its field.
            Run(f, "DefaultSettingsToolStripMenuItem_Click", Sub(o)
                                                                 editor = o.Controls.Find("saveTxtXMLeditor", True)(0).Text
                                                                 o.Close()
                                                             End Sub)
            Assert.Equal("/usr/bin/editor", editor)
        End Using
    End Sub

    <Fact>
    Public Sub ProxySetInOptionsCarriesTheNextRequest()
        NewWorkingDirectory()
        ' A proxy on 127.0.0.1 that asks for credentials (407) until a request brings them. (Requests to
        ' 127.0.0.1 itself never go through a proxy, so the request names another host.)
        Dim proxy As New Sockets.TcpListener(IPAddress.Loopback, 0)
        proxy.Start()
        Dim seen As New List(Of String)
        Dim worker As New Thread(Sub()
                                     Try
                                         Do
                                             Using c = proxy.AcceptTcpClient(), s = c.GetStream()
                                                 Dim r As New StreamReader(s), head = "", line = r.ReadLine()
                                                 ' Reads header lines up to the blank line that ends
                                                 ' them, and never reads a body.
                                                 Do While line <> "" : head &= line & vbLf : line = r.ReadLine() : Loop
                                                 SyncLock seen : seen.Add(head) : End SyncLock
                                                 ' A request carrying Proxy-Authorization gets 200
                                                 ' with the six-byte body <via/>; any other request
                                                 ' gets 407 with a Basic challenge and no body.
                                                 Dim a = System.Text.Encoding.ASCII.GetBytes(If(head.Contains("Proxy-Authorization"), "HTTP/1.1 200 OK" & vbCrLf & "Content-Length: 6" & vbCrLf & vbCrLf & "<via/>",
                                                     "HTTP/1.1 407 Proxy Authentication Required" & vbCrLf & "Proxy-Authenticate: Basic realm=""p""" & vbCrLf & "Content-Length: 0" & vbCrLf & vbCrLf))
                                                 s.Write(a, 0, a.Length)
                                             End Using
                                         Loop
                                     Catch
                                     End Try
                                 End Sub) With {.IsBackground = True}
        worker.Start()
        Try
            Using f = Start()
                Options(f, Sub(c)
                               c("saveChboxUseFireWall").Checked = True
                               ' The proxy is given as an address with the listener's port.
                               c("savetxtfireHost").Value = "http://127.0.0.1:" & CType(proxy.LocalEndpoint, IPEndPoint).Port
                               c("savetxtproxyUser").Value = "puser"
                               c("savetxtproxyPass").Value = "p w"
                           End Sub)
                ' An .invalid host keeps the request from going anywhere but the proxy.
                f.txtURL.Text = "http://orders.invalid/list"
                Dim tabs = f.tabControlReceived.TabCount
                Run(f, "btnGEt_Click")
                Assert.True(Pump(Function() f.tabControlReceived.TabCount > tabs))
            End Using
        Finally
            ' Stopping the listener makes AcceptTcpClient throw, which ends the worker's loop.
            proxy.Stop()
        End Try
        ' The first request reaches the proxy in absolute form and without credentials.
        Assert.StartsWith("GET http://orders.invalid/list HTTP/1.1", seen(0))
        ' The second request answers the 407 with the Base64 of user and password joined by a
        ' colon.
        Assert.Contains("Proxy-Authorization: Basic " & Convert.ToBase64String(System.Text.Encoding.ASCII.GetBytes("puser:p w")), seen(1))
    End Sub

    <Fact>
    Public Sub ExternalProgramsAddedInOptionsJoinOpenResponseIn()
        Dim wd = NewWorkingDirectory()
        ' An empty file is enough to stand in as a program path.
        File.WriteAllText(wd & "viewer", "")
        Using f = Start()
            Options(f, Sub(c)
                           ' Adds the file path, adds notepad, deletes notepad, then adds excel.
                           c("TxtExternaleditor").FileName = wd & "viewer"
                           c("ComboBoxInternalPrograms").SelectedItem = "notepad"
                           Run(c("btnAddExternalProgram").FindForm(), "btnAddExternalProgram_myClick_1")
                           c("ListBoxexternalPrograms").SelectedItem = "notepad"
                           Run(c("btnDelete").FindForm(), "btnDelete_myClick")
                           c("ComboBoxInternalPrograms").SelectedItem = "excel"
                           Run(c("btnAddExternalProgram").FindForm(), "btnAddExternalProgram_myClick_1")
                       End Sub)
            ' Slots 0 to 2 should read viewer, excel and empty, so the deleted entry leaves no
            ' gap.
            Assert.Equal({wd & "viewer", "excel", ""}, {0, 1, 2}.Select(Function(i) returnValue("ListBoxexternalPrograms" & i, wd)))
            ' Programs added in the options are expected to appear in the main form's Open
            ' response in list.
            Assert.True(f.ComboBoxOpenResponseIn.Items.Contains(wd & "viewer"))
        End Using
    End Sub

    <Fact>
    Public Sub DisplayShowsAndHidesThePanels()
        NewWorkingDirectory()
        ' The event is Shared: main forms of earlier tests must not hear it.
        GetType(XMLTransmitter.frmView).GetField("UpdateViewEvent", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, Nothing)
        Using f = Start()
            Run(f, "btnView_Click")
            ' Last picks the view form that this click opened.
            Dim view = Application.OpenForms.OfType(Of XMLTransmitter.frmView)().Last()
            Dim box = Function(name As String) view.Controls.OfType(Of CheckBox)().First(Function(c) c.Text = name)
            ' The Log box starts unchecked.
            Assert.False(box("Log").Checked)
            box("Log").Checked = True
            box("Headers").Checked = False
            box("Right").Checked = False
            ' Checking Log shows the second panel of the first splitter, and clearing Headers
            ' collapses it in the second splitter.
            Assert.False(f.SplitContainer1.Panel2Collapsed)
            Assert.True(f.SplitContainer2.Panel2Collapsed)
            ' Clearing Right hides the response tabs and leaves the request tabs showing.
            Assert.False(f.tabControlReceived.Visible)
            Assert.True(f.tabControlSend.Visible)
            view.Close()
        End Using
    End Sub

    <Fact>
    Public Sub StatusCodesAreListed()
        NewWorkingDirectory()
        Dim rows As String() = Nothing
        Using f = Start()
            Run(f, "HTTPStatusCodeToolStripMenuItem_Click", Sub(o)
                                                                ' Each row is the item text followed by its second
                                                                ' column, such as "404 Not Found".
                                                                rows = o.Controls.OfType(Of ListView)().First().Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & " " & i.SubItems(1).Text).ToArray()
                                                                o.Close()
                                                            End Sub)
        End Using
        Assert.Contains("404 Not Found", rows)
        Assert.Contains("500 Internal Server Error", rows)
    End Sub

    <Fact>
    Public Sub LastVersionCheckThatFailsSaysSo()
        NewWorkingDirectory()
        Dim said As New List(Of String)
        ' The vendor's address does not answer here, so no build can be read.
        Using f As New XMLTransmitter.frmAboutLastVersion(1)
            Run(f, "frmAboutNewVersion_Load", Sub(d)
                                                  ' Records every private string field of each dialog
                                                  ' that opens, joined with "|".
                                                  said.Add(String.Join("|", d.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance).Where(Function(x) x.FieldType Is GetType(String)).Select(Function(x) x.GetValue(d))))
                                                  d.DialogResult = DialogResult.OK
                                              End Sub)
        End Using
        ' Exactly one dialog is expected, and it must say the version could not be read.
        Assert.Contains("could not be read", Assert.Single(said))
    End Sub

    <Fact>
    Public Sub AboutShowsVersionHomePageAndEmail()
        NewWorkingDirectory()
        Dim texts As String = Nothing
        Using f = Start()
            Run(f, "AboutToolStripMenuItem_Click", Sub(o)
                                                       ' Joins the text of every top-level control on the
                                                       ' about form.
                                                       texts = String.Join("|", o.Controls.Cast(Of Control)().Select(Function(c) c.Text))
                                                       o.Close()
                                                   End Sub)
        End Using
        ' The version line is matched only up to its major number and the dot after it.
        Assert.Contains("Version " & SharedVariables.VersionMajor() & ".", texts)
        Assert.Contains(SharedVariables.HomePage, texts)
        Assert.Contains(SharedVariables.email, texts)
    End Sub

End Class
