Imports System.IO
Imports System.Linq
Imports System.Windows.Forms
Imports LORVATRO.Var
Imports Xunit

' The start on the saved settings, and the start with a configuration file.
Public Class StartTests

    <Fact>
    Public Sub StartShowsSavedSettings()
        Dim wd = NewWorkingDirectory()
        ' With no configuration file set, the start reads the saved options instead.
        SharedVariables.ConfigFile = Nothing
        LORVATRO.config.options.saveValue("savetxtlastURL", "http://127.0.0.1:8081/svc", wd)
        LORVATRO.config.options.saveValue("savetxtLogin", "user1", wd)
        ' The password is saved in coded form, and the form is expected to show it decoded.
        LORVATRO.config.options.saveValue("savetxtPassword", LORVATRO.Secure.myCode.makeCode("secret", LORVATRO.Secure.myCode.enm.Encode), wd)
        LORVATRO.config.options.saveValue("savenumTimeOut", "25", wd)
        LORVATRO.config.options.saveValue("savetxtPort", "8081", wd)
        Using f = Start()
            Assert.Equal("http://127.0.0.1:8081/svc", f.txtURL.Text)
            Assert.Equal("user1", f.txtUsername.Text)
            Assert.Equal("secret", f.txtPassword.Text)
            Assert.Equal("25", f.numTimeout.Value)
            Assert.Equal("8081", f.numPort.Value)
            ' The title is expected to be the application name followed by " - Freeware".
            Assert.Equal(SharedVariables.ApplicationName & " - Freeware", f.Text)
        End Using
    End Sub

    <Fact>
    Public Sub StartWithConfigurationOpensItsTabs()
        Dim wd = NewWorkingDirectory()
        File.WriteAllText(wd & "order.xml", "<order/>")
        File.WriteAllText(wd & "invoice.xml", "<invoice/>")
        SharedVariables.ConfigFile = wd & "config_orders.xml"
        ' *AppDIR* in a tab path resolves to the working folder, where both request files were
        ' written.
        File.WriteAllText(SharedVariables.ConfigFile, "<Store><Configuration><Login>u</Login><Password></Password>" &
            "<URL>http://127.0.0.1:1/</URL><Timeout>5</Timeout><Port>1</Port><Mode>0</Mode>" &
            "<tab_1>*AppDIR*order.xml</tab_1><tab_2>*AppDIR*invoice.xml</tab_2></Configuration></Store>")
        Try
            Using f = Start()
                Dim tabs = f.tabControlSend.TabPages.Cast(Of TabPage)().Select(Function(t) t.Text.Trim()).ToArray()
                ' Only the last two tabs are compared, because the control holds a page that does
                ' not come from the configuration.
                Assert.Equal({"order", "invoice"}, tabs.Skip(tabs.Length - 2))
                Assert.Contains("<invoice", f.tabControlSend.TabPages(tabs.Length - 1).Controls.OfType(Of LORVATRO.UI.EPOrichtextBoxXML2)().First().rtx.Text)
            End Using
        Finally
            ' ConfigFile is shared state, so it is cleared even when an assertion fails.
            SharedVariables.ConfigFile = Nothing
        End Try
    End Sub

End Class
