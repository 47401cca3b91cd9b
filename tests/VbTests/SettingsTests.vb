Imports System.IO
Imports System.Linq
Imports System.Windows.Forms
Imports LORVATRO.config
Imports LORVATRO.Secure
Imports LORVATRO.Var
Imports Xunit

' Settings (options.xml), configuration zips, stored passwords and the licence-code dialog (parts 003, 004).
Public Class SettingsTests

    ''' <summary>
    ''' saveValue and returnValue accept the folder, or the options.xml path with or without a
    ''' leading separator, and all three forms reach the same file.
    ''' </summary>
    <Fact>
    Public Sub SavedValueReadsBackThroughEveryPathForm()
        Dim wd = NewFolder()
        ' A key that has not been saved reads back as an empty string.
        Assert.Equal("", returnValue("savetxtLogin", wd))
        saveValue("savetxtLogin", "user1", wd)
        ' The working folder already ends in a separator, so this path has a doubled separator.
        saveValue("savetxtPort", "8081", wd & "\config\options.xml")
        saveValue("savetxtLogin", "user2", wd & "config\options.xml")
        For Each p In {wd, wd & "config\options.xml", wd & "\config\options.xml"}
            Assert.Equal("user2", returnValue("savetxtLogin", p))
            ' Lookup ignores the case of the key.
            Assert.Equal("8081", returnValue("SAVETXTPORT", p))
        Next
        Assert.Equal("", returnValue("missing", wd))
    End Sub

    <Fact>
    Public Sub OptionsDialogSaveWritesWhatReturnValueReads()
        Dim wd = NewFolder()
        SharedVariables.WorkingDirectory = wd
        saveValue("savetxtlastURL", "http://127.0.0.1:1/", wd)
        Using f As New frmOptionXMLTransmitter(True)
            f.Show()
            Application.DoEvents()
            ' CObj uses late binding, so the custom control's Value property is set without a
            ' typed reference.
            CObj(f.Controls.Find("savetxtPort", True)(0)).Value = "8082"
            ' No to "Save changes?" saves nothing.
            Run(f, "btnSave_Click", Sub(m) m.DialogResult = DialogResult.No)
            ' Answering No must leave the port unsaved.
            Assert.Equal("", returnValue("savetxtPort", wd))
            CObj(f.Controls.Find("savetxtproxyPass", True)(0)).Value = "proxy pw"
            Run(f, "btnSave_Click")
        End Using
        Assert.Equal("8082", returnValue("savetxtPort", wd))
        ' The proxy password is stored coded and only compares equal after makeCode decrypts it.
        Assert.Equal("proxy pw", myCode.makeCode(returnValue("savetxtproxyPass", wd), myCode.enm.Decrypt))
        ' The dialog's save also writes fields the test never set, such as a timeout of 10.
        Assert.Equal("10", returnValue("savenumTimeOut", wd))
        ' A value saved before the dialog opened must survive the dialog's save.
        Assert.Equal("http://127.0.0.1:1/", returnValue("savetxtlastURL", wd))
    End Sub

    <Fact>
    Public Sub ProxyDialogSavesIntoTheWorkingFolder()
        Dim wd = NewWorkingDirectory()
        ' A new dialog is built on each call, so the second call runs against the options file
        ' that has been broken below.
        Dim save = Function()
                       Using f As New frmXMLOfficeOption("", "", "True", "proxy.host", "proxy user", "")
                           f.Show()
                           Application.DoEvents()
                           Run(f, "btnSave_myClick")
                           Return f.DialogResult
                       End Using
                   End Function
        Assert.Equal(DialogResult.OK, save())
        Assert.Equal("proxy.host", returnValue("savetxtfireHost", wd))
        ' An options file that cannot be read is reported, and the dialog does not close with OK.
        File.WriteAllText(wd & "config\options.xml", "<options>")
        Assert.NotEqual(DialogResult.OK, save())
    End Sub

    <Fact>
    Public Sub ZipLoadedIntoAnotherFolderHoldsTheRequest()
        Dim wd = NewFolder()
        File.WriteAllText(wd & "request.xml", "<order>1</order>")
        Dim zip = wd & "orders.zip"
        ' As Save does: the configuration is first written under the .zip name, then copied.
        File.WriteAllText(zip, "<Store><Configuration><Login>u</Login><tab_1>" & wd & "request.xml</tab_1><tab_1UseXSL>False</tab_1UseXSL></Configuration></Store>")
        ' The configuration is also copied under the config_ name that
        ' StoreConfigurationIntoZipFile is given.
        File.Copy(zip, wd & "config_orders.config")
        Dim c As New LORVATRO.Storage.Configuration
        c.StoreConfigurationIntoZipFile(zip, wd & "config_orders.config")
        ' With the original request deleted, the tab file found after loading can only have come
        ' from the zip.
        File.Delete(wd & "request.xml")

        Dim target = NewFolder() & "orders"
        Directory.CreateDirectory(target)
        Dim config As String = zip
        ' config is passed ByRef and comes back as the path of the loaded configuration, which is
        ' then read as a DataSet.
        c.LoadConfiguration(zip, New ArrayList, target, config)
        Dim ds As New DataSet
        ds.ReadXml(New StringReader(File.ReadAllText(config)))
        Dim row = ds.Tables("Configuration").Rows(0)
        Assert.StartsWith(target, row("tab_1").ToString)
        Assert.Equal("<order>1</order>", File.ReadAllText(row("tab_1").ToString))
        Assert.Equal("False", row("tab_1UseXSL").ToString)
    End Sub

    <Fact>
    Public Sub MakeCodeRoundTrips()
        ' Each pair holds a coding mode and the mode that undoes it.
        For Each pair In {(myCode.enm.Encode, myCode.enm.enmDefaultCodeEncoding), (myCode.enm.SHA1, myCode.enm.Decrypt), (myCode.enm.SHA1, myCode.enm.Decode), (myCode.enm.Encrypt, myCode.enm.Decrypt)}
            Dim coded = myCode.makeCode("pässwörd 1", pair.Item1)
            Assert.NotEqual("pässwörd 1", coded)
            Assert.Equal("pässwörd 1", myCode.makeCode(coded, pair.Item2))
            ' An empty input stays empty in every mode.
            Assert.Equal("", myCode.makeCode("", pair.Item1))
        Next
        ' Decrypting text that was never encrypted returns it unchanged.
        Assert.Equal("plain", myCode.makeCode("plain", myCode.enm.Decrypt))
    End Sub

    <Fact>
    Public Sub LicenceCodeOkWritesTheEditorText()
        Dim target = NewFolder() & "licence.txt"
        Using f As New frmLicenceCode(target)
            f.Show()
            Application.DoEvents()
            Dim rich As Object = f.Controls.Find("richResult", True)(0)
            ' TextChangedLORVATRO is Shared: a main form another test disposed may still listen.
            rich.RaiseEventTextChanged = False
            rich.rtx.Text = "CODE-123"
            Run(f, "btnClose_myClick")
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using
        ' Trim allows for a line break around the written code.
        Assert.Equal("CODE-123", File.ReadAllText(target).Trim())
    End Sub

End Class
