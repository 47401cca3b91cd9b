Imports System.IO
Imports System.Linq
Imports System.Windows.Forms
Imports LORVATRO.Var
Imports Xunit

' Request tabs, configurations, exit and the next start.
Public Class TabsTests

    ' The file dialog gets the file and its Open or Save button is clicked; a message box is closed.
    Private Shared Function Choose(ByVal file As String) As Action(Of Form)
        ' Builds the answer for Run: message boxes are closed with OK, and file dialogs get the
        ' path typed in and then Open or Save clicked.
        Return Sub(d)
                   If d.GetType().Name.Contains("MessageBox") Then d.DialogResult = DialogResult.OK : Return
                   ' The file name box is found as the combo with DropDown style.
                   d.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                   d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
               End Sub
    End Function

    Private Shared Function Tabs(ByVal c As TabControl) As String()
        ' Skips the first page and removes the "*" that marks unsaved tabs, so " order* " becomes
        ' "order".
        Return c.TabPages.Cast(Of TabPage)().Skip(1).Select(Function(t) t.Text.Trim().TrimEnd("*"c)).ToArray()
    End Function

    Private Shared Function Editor(ByVal t As TabPage) As RichTextBox
        Return t.Controls.OfType(Of LORVATRO.UI.EPOrichtextBoxXML2)().First().rtx
    End Function

    <Fact>
    Public Sub AddXmlFileOpensItInANewTab()
        Dim wd = NewWorkingDirectory()
        File.WriteAllText(wd & "order.xml", "<order/>")
        Using f = Start()
            Run(f, "AddXMLFileToolStripMenuItem_Click", Choose(wd & "order.xml"))
            ' The first page is skipped, so one opened file gives one name.
            Assert.Equal({"order"}, Tabs(f.tabControlSend))
            Assert.Equal("<order/>", Editor(f.tabControlSend.SelectedTab).Text)
            ' The same file again: the program says it is open and adds no tab.
            Run(f, "AddXMLFileToolStripMenuItem_Click", Choose(wd & "order.xml"))
            ' Two pages means the first page plus the single order tab; opening the same file
            ' again adds none.
            Assert.Equal(2, f.tabControlSend.TabCount)
        End Using
    End Sub

    <Fact>
    Public Sub BlankTabIsWrittenWhenSaved()
        NewWorkingDirectory()
        Using f = Start()
            Run(f, "btnBlankLeft_myClick")
            ' The tab's Tag carries its file name, and a blank tab already has an empty file on
            ' disk.
            Dim file = CType(f.tabControlSend.SelectedTab.Tag, XMLTransmitter.TagControlClass).FileName
            Assert.Equal("", System.IO.File.ReadAllText(file))
            Editor(f.tabControlSend.SelectedTab).Text = "<new/>"
            ' Editing the text is expected to enable the save button.
            Assert.True(f.btnSaveSend.Enabled)
            Run(f, "btnSaveSend_Click")
            Assert.Equal("<new/>", System.IO.File.ReadAllText(file))
            ' Saving removes the unsaved "*" marker from the tab title.
            Assert.False(f.tabControlSend.SelectedTab.Text.EndsWith("*"))
        End Using
    End Sub

    ' A configuration named name in wd, with the request tabs order.xml and invoice.xml.
    Private Shared Function TwoTabs(ByVal wd As String, ByVal name As String) As String
        File.WriteAllText(wd & "order.xml", "<order/>")
        File.WriteAllText(wd & "invoice.xml", "<invoice/>")
        ' The URL ends in /orders so that later checks can tell it apart from URLs typed into the
        ' form.
        File.WriteAllText(wd & name, "<Store><Configuration><Login>u</Login><Password></Password>" &
            "<URL>http://127.0.0.1:1/orders</URL><Timeout>5</Timeout><Port>1</Port><Mode>0</Mode>" &
            "<tab_1>*AppDIR*order.xml</tab_1><tab_2>*AppDIR*invoice.xml</tab_2></Configuration></Store>")
        Return wd & name
    End Function

    <Fact>
    Public Sub ClosingTabsBringsBackThePreviousTabsSettings()
        Dim wd = NewWorkingDirectory()
        Dim config = TwoTabs(wd, "config_orders.xml")
        Using f = Start()
            ' The two blank tabs made first are expected to be gone once the configuration opens.
            Run(f, "btnBlankLeft_myClick")
            Run(f, "btnBlankLeft_myClick")
            Run(f, "OpenConfigurationToolStripMenuItem_Click", Choose(config))
            Assert.Equal({"order", "invoice"}, Tabs(f.tabControlSend))
            f.txtURL.Text = "http://127.0.0.1:1/other"
            ' Index 2 is the invoice tab, since index 0 is the page that Tabs skips.
            f.tabControlSend.SelectedIndex = 2
            Run(f, "btnDeleteSend_myClick")
            Assert.Equal({"order"}, Tabs(f.tabControlSend))
            ' Closing the tab brings back the configuration's URL and drops the one typed above.
            Assert.Equal("http://127.0.0.1:1/orders", f.txtURL.Text)
            ' Closing a tab leaves its file on disk.
            Assert.True(File.Exists(wd & "invoice.xml"))
            Run(f, "ClientSideToolStripMenuItem_Click")
            ' Only the first page should remain.
            Assert.Equal(1, f.tabControlSend.TabCount)
        End Using
    End Sub

    <Fact>
    Public Sub HeaderEditSavesTheOpenedConfigurationFromAnyTab()
        Dim wd = NewWorkingDirectory()
        ' This configuration name has no config_ prefix.
        Dim config = TwoTabs(wd, "orders.xml")
        Using f = Start()
            Run(f, "OpenConfigurationToolStripMenuItem_Click", Choose(config))
            Assert.Equal(config, f.txtConfigurationFile.Text)
            f.tabControlSend.SelectedIndex = 2
            ' The header-grid handler runs while the invoice tab is selected, and it saves the
            ' opened configuration.
            Run(f, "rtxtSendHttpHeader_CurrentCellChanged")
        End Using
        ' These checks run after the form is disposed: the request file is unchanged and the
        ' configuration still lists invoice as its second tab.
        Assert.Equal("<order/>", File.ReadAllText(wd & "order.xml"))
        Assert.Contains("invoice.xml</tab_2>", File.ReadAllText(config))
    End Sub

    <Theory>
    <InlineData(".xml")>
    <InlineData(".zip")>
    Public Sub SavedConfigurationOpensInANewStart(ByVal ext As String)
        Dim wd = NewWorkingDirectory()
        ' A Guid makes the file name unique for each run of the theory.
        Dim config = wd & "session" & Guid.NewGuid().ToString("N") & ext
        File.WriteAllText(wd & "order.xml", "<order/>")
        Using f = Start()
            Run(f, "AddXMLFileToolStripMenuItem_Click", Choose(wd & "order.xml"))
            ' Opens a blank response tab, which is then filled in.
            Run(f, "EpObutton2_myClick")
            Editor(f.tabControlReceived.SelectedTab).Text = "<answer/>"
            f.txtURL.Text = "http://127.0.0.1:1/saved"
            f.txtUsername.Text = "saver"
            ' The header is added directly to the grid's bound list.
            CType(f.rtxtSendHttpHeader.DataSource, ArrayList).Add(New EPOXMLProtocolModuleSSL.HTTPheaders With {.Name = "SOAPAction", .Value = "urn:save"})
            File.WriteAllText(wd & "answer.xsl", "<xsl:stylesheet version=""1.0"" xmlns:xsl=""http://www.w3.org/1999/XSL/Transform""/>")
            f.tabControlReceived.SelectedTab.Controls.Find("txtXSLT", True)(0).Text = wd & "answer.xsl"
            ' Switches on the stylesheet view for the response, which is checked after reopening.
            Run(f, "EpObutton1_myClick")
            Run(f, "btnSaveConfig_Click", Choose(config))
        End Using
        ' A fresh working folder makes the second start rely only on the saved configuration.
        NewWorkingDirectory()
        Using f = Start()
            Run(f, "OpenConfigurationToolStripMenuItem_Click", Choose(config))
            Assert.Equal("http://127.0.0.1:1/saved", f.txtURL.Text)
            Assert.Equal("saver", f.txtUsername.Text)
            Assert.Contains(CType(f.rtxtSendHttpHeader.DataSource, ArrayList).Cast(Of EPOXMLProtocolModuleSSL.HTTPheaders)(), Function(h) h.Name = "SOAPAction" AndAlso h.Value = "urn:save")
            Assert.Equal({"order"}, Tabs(f.tabControlSend))
            Assert.Equal("<order/>", Editor(f.tabControlSend.TabPages(1)).Text)
            Assert.Equal("<answer/>", Editor(f.tabControlReceived.TabPages(1)).Text)
            ' The response's stylesheet comes back with it.
            Dim response = f.tabControlReceived.TabPages(1).Controls.OfType(Of LORVATRO.UI.EPOrichtextBoxXML2)().First()
            Assert.True(response.XSLT)
            Assert.EndsWith("answer.xsl", response.Controls.Find("txtXSLT", True)(0).Text)
        End Using
    End Sub

    <Fact>
    Public Sub SavedConfigurationKeepsEveryTabAfterSaveAs()
        Dim wd = NewWorkingDirectory()
        Dim config = wd & "session.xml"
        Using f = Start()
            Run(f, "btnBlankLeft_myClick")
            Editor(f.tabControlSend.SelectedTab).Text = "<first/>"
            Run(f, "btnBlankLeft_myClick")
            Editor(f.tabControlSend.SelectedTab).Text = "<second/>"
            ' Saves the second blank tab under its own file.
            Run(f, "btnSaveSend_Click")
            ' Index 1 is the first blank tab, which Save As then writes as first.xml.
            f.tabControlSend.SelectedIndex = 1
            Run(f, "btnSaveAS_myClick", Choose(wd & "first.xml"))
            Run(f, "btnSaveConfig_Click", Choose(config))
        End Using
        Dim other = NewWorkingDirectory()
        Using f = Start()
            Run(f, "OpenConfigurationToolStripMenuItem_Click", Choose(config))
            ' After reopening, the tabs are expected in this order with their saved texts.
            Assert.Equal({"<second/>", "<first/>"}, f.tabControlSend.TabPages.Cast(Of TabPage)().Skip(1).Select(Function(t) Editor(t).Text))
            ' Options that cannot be read: the program says the configuration was not stored.
            File.WriteAllText(other & "config\options.xml", "<options>")
            ' Counts the message boxes that appear while the answer also handles the file dialog.
            Dim said = 0
            Run(f, "btnSaveConfig_Click", Sub(d)
                                              If d.GetType().Name.Contains("MessageBox") Then said += 1
                                              Choose(other & "again.xml")(d)
                                          End Sub)
            ' Exactly one message is expected to report that the configuration was not stored.
            Assert.Equal(1, said)
        End Using
    End Sub

    <Fact>
    Public Sub ExitSavesTheSessionForTheNextStart()
        Dim wd = NewWorkingDirectory()
        ' Cleared so the next start falls back to the saved session instead of a configuration
        ' file.
        SharedVariables.ConfigFile = Nothing
        File.WriteAllText(wd & "order.xml", "<order/>")
        Using f = Start()
            Run(f, "AddXMLFileToolStripMenuItem_Click", Choose(wd & "order.xml"))
            f.txtURL.Text = "http://127.0.0.1:1/last"
            ' Closing the form triggers the session save that the next start reads.
            f.Close()
        End Using
        Using f = Start()
            Assert.Equal("http://127.0.0.1:1/last", f.txtURL.Text)
            Assert.Equal({"order"}, Tabs(f.tabControlSend))
            Assert.Equal("<order/>", Editor(f.tabControlSend.TabPages(1)).Text)
        End Using
    End Sub

End Class
