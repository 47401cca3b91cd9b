Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports System.Windows.Forms
Imports LORVATRO.Var
Imports Xunit

' Sending requests, seeing responses, the log.
Public Class SendTests

    ' A request tab as File > Add XML file opens it.
    Private Shared Sub Open(ByVal f As XMLTransmitter.frmMain, ByVal name As String, ByVal xml As String)
        ' The file has to exist before OpenFile gets its path. OpenFile is private, so it is
        ' reached by reflection and passed the full path and False.
        File.WriteAllText(SharedVariables.WorkingDirectory & name, xml)
        f.GetType().GetMethod("OpenFile", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {SharedVariables.WorkingDirectory & name, False})
    End Sub

    ''' <summary>
    ''' Reads the first XML editor on the selected response tab, so it relies on the newest response
    ''' tab being the selected one. First throws if that tab holds no editor.
    ''' </summary>
    Private Shared Function Received(ByVal f As XMLTransmitter.frmMain) As String
        Return f.tabControlReceived.SelectedTab.Controls.OfType(Of LORVATRO.UI.EPOrichtextBoxXML2)().First().rtx.Text
    End Function

    ''' <summary>
    ''' Responder for Service. Example: a POST with body &lt;order&gt;1&lt;/order&gt; gets
    ''' &lt;answer&gt;POST&lt;order&gt;1&lt;/order&gt;&lt;/answer&gt;, and a GET with no body gets
    ''' &lt;answer&gt;GET&lt;/answer&gt;. The X-Order header is added here because Service writes
    ''' the output stream only after this returns, and headers have to be set before the body is
    ''' written.
    ''' </summary>
    Private Shared Function Answer(ByVal c As Net.HttpListenerContext, ByVal body As String) As String
        c.Response.AddHeader("X-Order", "7")
        Return "<answer>" & c.Request.HttpMethod & body & "</answer>"
    End Function

    <Fact>
    Public Sub PostShowsResponseTabHeadersAndLogRow()
        Dim wd = NewWorkingDirectory()
        ' Using disposes in reverse order, so the form closes before the service stops.
        Using s As New Service(AddressOf Answer), f = Start()
            Open(f, "order.xml", "<order>1</order>")
            f.txtURL.Text = s.Url
            f.txtUsername.Text = "u1"
            f.txtPassword.Text = "pw"
            ' The send finishes on another thread, so the count taken here is the baseline that
            ' Pump waits to see grow.
            Dim tabs = f.tabControlReceived.TabCount
            Run(f, "BtnPOstSelected_Click")
            Assert.True(Pump(Function() f.tabControlReceived.TabCount > tabs))
            ' Each entry in Requests is laid out as method and raw URL, then the header lines, a
            ' blank line and the body. That is why the method is checked with StartsWith and the
            ' body with EndsWith.
            Assert.StartsWith("POST /", s.Requests(0))
            Assert.Contains("Content-Type: text/xml", s.Requests(0))
            ' A Basic Authorization header is expected once the login and password boxes are
            ' filled.
            Assert.Contains("Authorization: Basic dTE6cHc=", s.Requests(0))
            Assert.EndsWith("<order>1</order>", s.Requests(0))
            ' Line breaks and spaces are removed so the check does not depend on how the editor
            ' lays out the response.
            Assert.Contains("<answer>POST<order>1</order></answer>", Received(f).Replace(vbCr, "").Replace(vbLf, "").Replace(" ", ""))
            ' The received-headers grid is bound to an ArrayList of HTTPheaders, and the X-Order
            ' row comes from Answer.
            Assert.Contains(CType(f.rtxtReceivedHttpHeader.DataSource, ArrayList).Cast(Of EPOXMLProtocolModuleSSL.HTTPheaders)(), Function(h) h.Name = "X-Order" AndAlso h.Value = "7")
            ' In a log row, sub-item 4 holds the address and sub-item 5 the status.
            Assert.Contains(f.lstInfo.Items.Cast(Of ListViewItem)(), Function(r) r.SubItems(4).Text = s.Url AndAlso r.SubItems(5).Text = "Completed")
            ' After the send, a configuration named after the request file is expected in the
            ' Config folder.
            Assert.True(File.Exists(wd & "Config\config_order.xml"))
        End Using
    End Sub

    <Fact>
    Public Sub FtpResultsReachTheForm()
        NewWorkingDirectory()
        Using f = Start()
            Dim got As New List(Of String)
            ' The callback keeps only the result text, one entry per finished transfer.
            Dim done As EPOXMLProtocolModuleSSL.CallBackProtocol = Sub(text, n, charSet, r, h, name, start, newTab, http) got.Add(text)
            ' A malformed address for a listing, and an upload no server takes: each result reaches the form.
            Dim listing As New XMLTransmitter.ProtocolThread(f, "", "", "ftp://", 1, False, Nothing, New ArrayList, Now, True, "", EPOXMLProtocolModuleSSL.eMethod.eGET, True, Nothing, Nothing, done)
            listing.BeginProcessingGETftp()
            Dim upload As New XMLTransmitter.ProtocolThread(f, "", "", "ftp://127.0.0.1:1/a.xml", 1, False, Nothing, New ArrayList, Now, True, "<a/>", EPOXMLProtocolModuleSSL.eMethod.ePOST, True, Nothing, Nothing, done)
            upload.BeginProcessingPOSTftp()
            ' Both transfers must report before the check. The first entry is expected to be the
            ' listing's result, which mentions the URI.
            Assert.True(Pump(Function() got.Count = 2))
            Assert.Contains("URI", got(0))
        End Using
    End Sub

    <Fact>
    Public Sub PostAllSendsEveryRequestTab()
        NewWorkingDirectory()
        Using s As New Service(AddressOf Answer), f = Start()
            Open(f, "a.xml", "<a/>")
            Open(f, "b.xml", "<b/>")
            f.txtURL.Text = s.Url
            Dim tabs = f.tabControlReceived.TabCount
            Run(f, "POSTAllToolStripMenuItem_Click")
            ' The wait is for exactly two new tabs, one per request tab sent.
            Assert.True(Pump(Function() f.tabControlReceived.TabCount = tabs + 2))
            ' The body is everything after the last line feed, so "POST /…" followed by "<a/>"
            ' gives "<a/>". Sorting makes the check independent of which request arrived first.
            Assert.Equal({"<a/>", "<b/>"}, s.Requests.Select(Function(r) r.Substring(r.LastIndexOf(vbLf) + 1)).OrderBy(Function(r) r))
        End Using
    End Sub

    <Theory>
    <InlineData(0, "GET")>
    <InlineData(3, "HEAD")>
    Public Sub GetButtonSendsTheComboMethod(ByVal index As Integer, ByVal method As String)
        NewWorkingDirectory()
        Using s As New Service(AddressOf Answer), f = Start()
            f.txtURL.Text = s.Url & "orders"
            ' A ComboBox raises SelectedIndexChanged only when the index changes. Moving to 6
            ' first makes the handler run even when index is 0.
            f.comMethod.SelectedIndex = 6
            f.comMethod.SelectedIndex = index
            Dim tabs = f.tabControlReceived.TabCount
            Run(f, "btnGEt_Click")
            Assert.True(Pump(Function() f.tabControlReceived.TabCount > tabs))
            Assert.StartsWith(method & " /orders", s.Requests(0))
            ' A HEAD response has no body, so for that case the check looks for the header text
            ' the editor shows instead.
            Assert.Contains(If(index = 0, "<answer>GET</answer>", "X-Order : 7"), Received(f))
        End Using
    End Sub

    <Fact>
    Public Sub RepeatPostsNTimes()
        NewWorkingDirectory()
        Using s As New Service(AddressOf Answer), f = Start()
            Open(f, "order.xml", "<order/>")
            f.txtURL.Text = s.Url
            ' A repeat count of 3 should produce three requests and three response tabs from one
            ' click.
            f.numRepeat.Caption = "3"
            Dim tabs = f.tabControlReceived.TabCount
            Run(f, "BtnPOstSelected_Click")
            Assert.True(Pump(Function() f.tabControlReceived.TabCount = tabs + 3))
            Assert.Equal(3, s.Requests.Count)
        End Using
    End Sub

    <Fact>
    Public Sub EditedHeadersAreSent()
        NewWorkingDirectory()
        Using s As New Service(AddressOf Answer), f = Start()
            Open(f, "order.xml", "<order/>")
            f.txtURL.Text = s.Url
            ' The answer callback receives the headers dialog, adds a row to its grid and confirms
            ' with OK.
            Run(f, "ModifySendHeadersToolStripMenuItem_Click", Sub(d)
                                                                  Dim h = CType(d, XMLTransmitter.frmHeaders)
                                                                  h.grid.Rows.Add("SOAPAction", "urn:order")
                                                                  h.btnOK.PerformClick()
                                                              End Sub)
            ' With the added row, the send-header list should hold two entries.
            Assert.Equal(2, CType(f.rtxtSendHttpHeader.DataSource, ArrayList).Count)
            Dim tabs = f.tabControlReceived.TabCount
            Run(f, "BtnPOstSelected_Click")
            Assert.True(Pump(Function() f.tabControlReceived.TabCount > tabs))
            Assert.Contains("SOAPAction: urn:order", s.Requests(0))
        End Using
    End Sub

    <Fact>
    Public Sub ResponseOpensInTheChosenProgram()
        Dim wd = NewWorkingDirectory()
        ' The chosen program (an options entry) moves the response file it is given into the working folder.
        File.WriteAllText(wd & "open.sh", "#!/bin/sh" & vbLf & "mv ""$1"" " & wd & "opened.txt" & vbLf)
        ' The script must be executable before the program can start it.
        Process.Start("chmod", "+x " & wd & "open.sh").WaitForExit()
        ' Registers the script as external program slot 0 in the working folder's options.
        LORVATRO.config.options.saveValue("ListBoxexternalPrograms0", wd & "open.sh", wd)
        ' SharedVariables is shared by every test, so Shareware is set back in Finally even if an
        ' assertion fails.
        SharedVariables.Shareware = False
        Try
            Using s As New Service(AddressOf Answer), f = Start()
                Assert.True(f.ComboBoxOpenResponseIn.Enabled)
                f.ComboBoxOpenResponseIn.SelectedItem = wd & "open.sh"
                f.txtURL.Text = s.Url
                Run(f, "btnGEt_Click")
                Assert.True(Pump(Function() File.Exists(wd & "opened.txt")))
                ' The moved file should hold the raw response body.
                Assert.Equal("<answer>GET</answer>", File.ReadAllText(wd & "opened.txt"))
            End Using
        Finally
            SharedVariables.Shareware = True
        End Try
    End Sub

    <Fact>
    Public Sub SaveProgramLogWritesTheRows()
        Dim wd = NewWorkingDirectory()
        Using f = Start()
            ' The list is cleared so the only row left is the one added next.
            f.lstInfo.Items.Clear()
            ' Adds one log row by reflection, passing an address, two times and a status.
            f.GetType().GetMethod("AddInfoText", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {"http://127.0.0.1:1/", Now, Now, "Completed"})
            Run(f, "SaveProgramLogToolStripMenuItem_Click", Sub(d)
                                                                 ' The save dialog: its file name box holds the default name.
                                                                 d.Controls.OfType(Of ComboBox)().First(Function(c) c.Text.StartsWith("log_program_")).Text = wd & "log.txt"
                                                                 d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
                                                             End Sub)
            ' Log rows are written as semicolon-separated fields, each ending in CRLF, with the
            ' address and status as the last two fields.
            Assert.EndsWith(";http://127.0.0.1:1/;Completed" & vbCrLf, File.ReadAllText(wd & "log.txt"))
        End Using
    End Sub

End Class
