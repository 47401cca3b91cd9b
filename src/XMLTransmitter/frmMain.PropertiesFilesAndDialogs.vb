' Handles the main form's menu commands, its Transfer, Method and Mode properties, and the file
' work behind the send tabs. OpenFile gets a path from DLGopen or its caller, refuses a file
' already open in a tab, and adds a tab whose XML editor control loads the file. OpenPrograms
' fills the list of programs a response can be opened in, first with three fixed entries and then
' from the first row of an options table. AddInfoText is the shared log, where most caught
' failures end up as "Alert" rows. The dialog helpers share one rule for the starting folder, and
' ReplacePort writes numPort's value into the URL box.
Imports System.Xml
Imports System.IO

Imports EPOXML.EPOXML
Imports EPOXML.EPOXMLValidation
Imports LORVATRO.UI
Imports LORVATRO.SecureLORVATRO
Imports LORVATRO.config

Imports Var
Imports Var.SharedVariables
Imports EPOXMLTtransmitterProtocolModuleSSL
Imports System.Security.Cryptography
Imports LORVATRO.DirectorySearch
Partial Public Class frmMain
    Inherits LORVATRO.UI.frmUImain

    ''' <summary>
    ''' Settings key passed as the second argument to options.returnValue when OpenFile and
    ''' MenuItem14_Click read saved values.
    ''' </summary>
    Private LocalSetting As String

    Private pMode As eMode
    Private pMethod As eMethod

#Region " Main Buttons clicks"
    ''' <summary>
    ''' Shared by the MenuItem18 and btnExit handlers so both leave the application the same way.
    ''' </summary>
    Private Sub CloseApp()
        Me.Close()
    End Sub

    ''' <summary>
    ''' The description column takes whatever width the other columns do not use: the list width
    ''' minus a fixed 510, so a list 800 wide gives the column 290.
    ''' </summary>
    Private Sub RefreshControls()
        Me.colDescription.Width = Me.lstInfo.Width - 510
        Me.txtURL.Refresh()
    End Sub
    Private Sub MenuItem18_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        CloseApp()
    End Sub

    Private Sub frmMain_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CloseApp()
    End Sub
#End Region

#Region " Properties"
    Public Property Transfer() As eTransfer
        Get
            Return pTransfer
        End Get
        Set(ByVal Value As eTransfer)
            pTransfer = Value
        End Set
    End Property
    ''' <summary>
    ''' Setting Method also selects the matching entry in comMethod by using the enum value as the
    ''' index, so the enum order must match the combo box's item order.
    ''' </summary>
    Public Property Method() As eMethod
        Get
            Return pMethod
        End Get
        Set(ByVal Value As eMethod)
            pMethod = Value
            Me.comMethod.SelectedIndex = pMethod
        End Set
    End Property

    Public Property Mode() As eMode
        Get
            Return pMode
        End Get
        Set(ByVal Value As eMode)
            ' pMode is stored before the UI work, so the new mode stays in effect even if removing
            ' the Directory tab fails; such a failure is logged rather than thrown to the caller.
            pMode = Value
            Try
                ControlTabDirectory(False)
                Me.btnConnect.Visible = False
            Catch
                Me.AddInfoText(Err.Description, Now, Now, "Alert")
            End Try
        End Set
    End Property
    'resize window
#End Region

    Private Sub frmMain_Resize(ByVal sender As Object, _
                               ByVal e As System.EventArgs) _
                               Handles Me.Resize
        RefreshControls()
    End Sub

    ''' <summary>
    ''' Shows the password box's contents in a message box, with a separate message when the box is
    ''' empty so the user is not shown a blank value.
    ''' </summary>
    Private Sub MenuItem27_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                Handles MenuItem27.Click
        If Me.txtPassword.Text.Length = 0 Then
            MessageBox.Show("Password is blank", msgboxLORVATRO.dlg.Information)
        Else
            MessageBox.Show("Unmasked password is : " & Me.txtPassword.Text, msgboxLORVATRO.dlg.Information)
        End If
    End Sub

    ''' <summary>
    ''' With no fileXML the user picks a file in DLGopen, starting in the folder saved under
    ''' "savetxtXML"; a caller-supplied path skips the dialog. A cancelled dialog or an empty path
    ''' adds no tab.
    ''' </summary>
    Private Sub OpenFile(Optional ByVal fileXML As String = Nothing, Optional ByVal IsBinaryFile As Boolean = False)
        Dim openfilenew As Boolean = True
        Dim i As Integer
        Dim Caption As String
        Dim savetxtXML As String
        Try
            ' If the setting cannot be read, savetxtXML stays Nothing and DLGopen falls back to
            ' the log directory under WorkingDirectory.
            savetxtXML = options.returnValue("savetxtXML", Me.LocalSetting)
        Catch
            savetxtXML = Nothing
            Me.AddInfoText(Err.Description, Now, Now, "Alert")
        End Try

        If fileXML Is Nothing Then
            fileXML = DLGopen(dlgType.xml, savetxtXML)
        Else
            openfilenew = False
        End If

        ' Each tab's TagControlClass holds the full path it was opened from; a match means the
        ' file already has a tab, so no second tab is made for it.
        For i = 0 To Me.tabControlSend.TabCount - 1
            Dim TagControl As TagControlClass
            TagControl = Me.tabControlSend.TabPages.Item(i).Tag
            If Not TagControl Is Nothing Then

                If TagControl.FileName = fileXML Then
                    MessageBox.Show("File is opened.", msgboxLORVATRO.dlg.Information)
                    Exit Sub
                End If
            End If
        Next
        If Not fileXML Is Nothing And Not fileXML = "" Then
            Dim tab As New EPOtabPage
            ' The count is taken before the tab is added, so with two tabs already present this
            ' one is named "tab_2".
            tab.Name = "tab_" & Me.tabControlSend.TabPages.Count
            Dim tabTag As New TagControlClass
            tabTag.FileName = fileXML
            tab.Tag = tabTag
            Caption = IO.Path.GetFileNameWithoutExtension(fileXML)
            ' Long names are cut to 15 characters plus "...", so "ResponseFromServer01" becomes
            ' "ResponseFromSer...".
            If Caption.Length > 15 Then
                Caption = Caption.Substring(0, 15) & "..."
            End If
            tab.Text = " " & Caption
            Me.tabControlSend.TabPages.Add(tab)
            If openfilenew Then
                Me.tabControlSend.SelectedTab = tab
            End If
            Dim richt As New LORVATRO.UI.EPOrichtextBoxXML2
            richt.CollapsePanels()
            richt.rtx.BorderStyle = BorderStyle.None

            richt.Dock = Windows.Forms.DockStyle.Fill

            richt.Location = New System.Drawing.Point(0, 0)
            ' The tab is already added here, so Count - 1 gives the same number as the tab name,
            ' e.g. "rtxtSend2" for "tab_2".
            richt.Name = "rtxtSend" & Me.tabControlSend.TabPages.Count - 1
            richt.Size = New System.Drawing.Size(312, 190)
            richt.Text = ""
            richt.FileNameCaption = tab.Name & ".xml"
            tab.Controls.Add(richt)
            tab.Location = New System.Drawing.Point(4, 22)
            ' The handlers are attached through the class name rather than the instance richt, so
            ' these are shared events of EPOrichtextBoxXML2 and not of this editor alone.
            AddHandler EPOrichtextBoxXML2.TextChangedLORVATRO, AddressOf rtxtSend_TextChanged
            AddHandler EPOrichtextBoxXML2.XSLTChangedLORVATRO, AddressOf rtxtSend_XSLTChangedLORVATRO
            AddHandler EPOrichtextBoxXML2.OpenXMLEditorEvent, AddressOf OpenXMLEditor

            ' Binary files are not loaded into the editor; only a caption naming the file is
            ' shown. A load error shows a warning, but the tab stays open.
            If Not IsBinaryFile Then
                Try
                    richt.LoadSTREAM1(fileXML)
                Catch
                    MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.Warning)
                End Try
            Else
                richt.Caption = "Selected file " & fileXML & "- no display for binary files."
            End If
            Me.tabControlSend.SelectedTab = tab

        End If
    End Sub

    ''' <summary>
    ''' Returns True when every character passes Char.IsNumber, so "8080" gives True and "80a"
    ''' False; an empty string gives True because the loop never runs.
    ''' </summary>
    Private Function TestNumber(ByVal value As String) As Boolean
        Dim index As Integer
        For index = 0 To value.Length - 1
            If Not Char.IsNumber(value(index)) Then
                Return False
            End If
        Next
        Return True
    End Function


    'read from file
    Private Sub OpenPrograms()
        ' Reads the options DataSet kept in WorkingDirectory and passes its first table to the
        ' DataTable overload.
        Dim dsTable As DataSet
        'DataTable
        Dim dt As DataTable
        dsTable = options.GetTable(SharedVariables.WorkingDirectory)
        dt = dsTable.Tables(0)
        OpenPrograms(dt)
    End Sub
    ''' <summary>
    ''' Each fixed entry is added only when absent, so calling this more than once does not
    ''' duplicate items.
    ''' </summary>
    Private Sub OpenPrograms(ByVal dt As DataTable)
            Dim dr As DataRow
            'listexternal programs
            Dim index As Integer
            Dim ListBoxexternalPrograms, i As String
            If Me.ComboBoxOpenResponseIn.Items.IndexOf("XML Transmitter") = -1 Then
                Me.ComboBoxOpenResponseIn.Items.Add("XML Transmitter")
            End If

            If Me.ComboBoxOpenResponseIn.Items.IndexOf("notepad") = -1 Then
                Me.ComboBoxOpenResponseIn.Items.Add("notepad")
            End If

            If Me.ComboBoxOpenResponseIn.Items.IndexOf("excel") = -1 Then
                Me.ComboBoxOpenResponseIn.Items.Add("excel")
            End If

        'add external programs
        If dt.Rows.Count > 0 Then
            ' Only the first row is read. Its columns are looked up as ListBoxexternalPrograms0,
            ' ListBoxexternalPrograms1 and so on, up to the table's column count, and any lookup
            ' that throws is skipped by the empty Catch.
            dr = dt.Rows(0)
            ListBoxexternalPrograms = "ListBoxexternalPrograms"
            For index = 0 To dt.Columns.Count - 1
                Try
                    i = ListBoxexternalPrograms & index.ToString
                    ' An entry is listed if it names an existing file or is literally "excel" or
                    ' "notepad". Or evaluates all three tests, and a value that cannot be read as
                    ' a string throws and is skipped.
                    If IO.File.Exists(CStr(dr(i))) _
                    Or dr(i) = "excel" _
                    Or dr(i) = "notepad" Then
                        If Me.ComboBoxOpenResponseIn.Items.IndexOf(dr(i)) = -1 Then
                            Me.ComboBoxOpenResponseIn.Items.Add(dr(i))
                        End If
                     End If
                Catch
                End Try
            Next index
            ' Only when the table has rows is the first item, "XML Transmitter", selected and
            ' OpenNewCard set.
            Me.ComboBoxOpenResponseIn.SelectedIndex = 0
            OpenNewCard = True
        End If

    End Sub
    ''' <summary>
    ''' Reads the table named "OPTIONS" from the given configuration file. Any failure, including a
    ''' file without that table, is swallowed and the combo box keeps its current items.
    ''' </summary>
    Private Sub OpenPrograms(ByVal ConfigurationFileName As String)
        Try
            Dim dsTable As DataSet
            'DataTable
            Dim dt As DataTable
            dsTable = GetTable(ConfigurationFileName)
            dt = dsTable.Tables("OPTIONS")
            OpenPrograms(dt)
        Catch

        End Try
    End Sub


    ''' <summary>
    ''' Adds one row to lstInfo with sub-items for start, end, duration in seconds, message and
    ''' response; callers logging a plain error pass Now for both dates, so the duration is 0.
    ''' </summary>
    Private Sub AddInfoText(ByVal text As String, _
                            ByVal DateInput As Date, _
                            ByVal DateOutput As Date, _
                            ByVal Response As String)
        Try
            Dim Sentence As ListViewItem
            Dim span As TimeSpan
            Sentence = New ListViewItem
            span = DateOutput - DateInput
            Sentence.SubItems.Add(DateInput)
            Sentence.SubItems.Add(DateOutput)
            ' Duration is rounded to five decimals, so 1.23456789 seconds is shown as 1.23457.
            Sentence.SubItems.Add(Math.Round(span.TotalSeconds, 5))
            Sentence.SubItems.Add(text)
            Sentence.SubItems.Add(Response)

            Me.lstInfo.Select()
            Me.lstInfo.Items.Add(Sentence)
            ' The list is sorted after each add, and then its first item is selected and focused;
            ' that item exists because one was just added.
            Me.lstInfo.Sorting = SortOrder.Descending
            Me.lstInfo.Items(0).Selected = True
            Me.lstInfo.FocusedItem = Me.lstInfo.Items(0)
        Catch
            ' The list itself failed, so the error cannot go into it.
            Debug.WriteLine(Err.Description)
        End Try
    End Sub
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        OpenFile()
    End Sub

    ''' <summary>
    ''' The starting folder is WorkingDirectory + "XML\" + LogDirectory when initDir is Nothing,
    ''' initDir itself when rooted, and otherwise initDir appended straight to WorkingDirectory, so
    ''' WorkingDirectory is expected to end with a separator.
    ''' </summary>
    Private Function DLGopen(ByVal e As dlgType, _
                       Optional ByVal initDir As String = Nothing) As String
        Dim dlgTempfile As New OpenFileDialog
        dlgTempfile.CheckFileExists = True

        dlgTempfile.CheckPathExists = True

        dlgTempfile.AddExtension = True
        dlgTempfile.DefaultExt = "*.xml"
        dlgTempfile.Filter = "XML files (*.xml)|*.xml;|XSD files (*.xsd)|*.xsd;|WSDL files (*.wsdl)|*.wsdl;|txt files (*.txt)|*.txt;|All files (*.*)|*.*"

        If initDir Is Nothing Then
            dlgTempfile.InitialDirectory = SharedVariables.WorkingDirectory & "XML\" & Me.LogDirectory & "\"
        ElseIf IO.Path.IsPathRooted(initDir) Then
            dlgTempfile.InitialDirectory = initDir
        Else
            dlgTempfile.InitialDirectory = SharedVariables.WorkingDirectory & initDir
        End If
        ' Returns Nothing on cancel, which OpenFile treats as no file chosen.
        If dlgTempfile.ShowDialog <> DialogResult.OK Then
            Return Nothing
        End If
        ' A missing file produces a warning msgboxLORVATRO and a Nothing result instead of a path.
        If Not IO.File.Exists(dlgTempfile.FileName) Then
            Dim msg As New msgboxLORVATRO(msgboxLORVATRO.dlg.Warning, _
                       "Wrong load file name.", "File is missing", "", "")
            Return Nothing
        End If
        Return dlgTempfile.FileName
    End Function
    ''' <summary>
    ''' Same flow and starting-folder rule as DLGopen, but the filter lists zip archives first.
    ''' </summary>
    Private Function DLGopenConfig(ByVal e As dlgType, _
                   Optional ByVal initDir As String = Nothing) As String
        Dim dlgTempfile As New OpenFileDialog
        dlgTempfile.CheckFileExists = True

        dlgTempfile.CheckPathExists = True

        dlgTempfile.AddExtension = True
        dlgTempfile.DefaultExt = "*.zip"
        dlgTempfile.Filter = "zip files (*.zip)|*.zip|XML files (*.xml)|*.xml|All files (*.*)|*.*"

        If initDir Is Nothing Then
            dlgTempfile.InitialDirectory = SharedVariables.WorkingDirectory & "XML\" & Me.LogDirectory & "\"
        ElseIf IO.Path.IsPathRooted(initDir) Then
            dlgTempfile.InitialDirectory = initDir
        Else
            dlgTempfile.InitialDirectory = SharedVariables.WorkingDirectory & initDir
        End If
        If dlgTempfile.ShowDialog <> DialogResult.OK Then
            Return Nothing
        End If
        If Not IO.File.Exists(dlgTempfile.FileName) Then
            Dim msg As New msgboxLORVATRO(msgboxLORVATRO.dlg.Warning, _
                       "Wrong load file name.", "File is missing", "", "")
            Return Nothing
        End If
        Return dlgTempfile.FileName
    End Function

    ''' <summary>
    ''' The first filter entry is built from the suggested file's extension, so "reply.wsdl" gives
    ''' "wsdl files (*.wsdl)" at the top, and DefaultExt becomes "wsdl" instead of e.ToString.
    ''' </summary>
    Private Function DLGsave(ByVal e As dlgType, _
                         Optional ByVal init As String = Nothing, _
                         Optional ByVal fileName As String = Nothing) As String
        Dim dlgTempfile As New SaveFileDialog
        dlgTempfile.AddExtension = True
        dlgTempfile.DefaultExt = e.ToString
        Dim extension As String = Replace(IO.Path.GetExtension(fileName), ".", "")
        Dim s As String = extension & " files (*." & extension & ")|*." & extension & ";|"

        dlgTempfile.Filter = s & "XML files (*.xml)|*.xml;|XSD files (*.xsd)|*.xsd;|WSDL files (*.wsdl)|*.wsdl;|txt files (*.txt)|*.txt;|All files (*.*)|*.*"
        If Len(IO.Path.GetExtension(fileName)) > 0 Then
            dlgTempfile.DefaultExt = extension
        End If
        If Not fileName Is Nothing Then
            dlgTempfile.FileName = fileName
        End If
        dlgTempfile.AddExtension = True
        ' Nothing uses the log directory, a relative path is taken relative to
        ' WorkingDirectory, and a rooted one is used as it is.
        If init Is Nothing Then
            dlgTempfile.InitialDirectory = SharedVariables.WorkingDirectory & "XML\" & Me.LogDirectory & "\"
        ElseIf Not IO.Path.IsPathRooted(init) Then
            dlgTempfile.InitialDirectory = SharedVariables.WorkingDirectory & init
        Else
            dlgTempfile.InitialDirectory = init
        End If
        dlgTempfile.AddExtension = True
        If dlgTempfile.ShowDialog <> DialogResult.OK Then
            Return Nothing
        End If

        ' The chosen path is returned without an existence check; the caller creates or overwrites
        ' the file.
        Return dlgTempfile.FileName
    End Function

    ''' <summary>
    ''' Same starting-folder rule as DLGsave, with a fixed zip-first filter.
    ''' </summary>
    Private Function DLGsaveConfig(ByVal e As dlgType, _
                         Optional ByVal init As String = Nothing, _
                         Optional ByVal fileName As String = Nothing) As String
        Dim dlgTempfile As New SaveFileDialog
        dlgTempfile.AddExtension = True
        dlgTempfile.DefaultExt = "*.zip"
        dlgTempfile.Filter = "zip files (*.zip)|*.zip|XML files (*.xml)|*.xml|All files (*.*)|*.*"
        If Not fileName Is Nothing Then
            dlgTempfile.FileName = fileName
        End If
        dlgTempfile.AddExtension = True
        If init Is Nothing Then
            dlgTempfile.InitialDirectory = SharedVariables.WorkingDirectory & "XML\" & Me.LogDirectory & "\"
        ElseIf Not IO.Path.IsPathRooted(init) Then
            dlgTempfile.InitialDirectory = SharedVariables.WorkingDirectory & init
        Else
            dlgTempfile.InitialDirectory = init
        End If
        dlgTempfile.AddExtension = True
        If dlgTempfile.ShowDialog <> DialogResult.OK Then
            Return Nothing
        End If
        ' An existing file at the chosen path is deleted before returning, so the caller always
        ' writes a new file; the old one is already gone when the caller starts writing.
        If IO.File.Exists(dlgTempfile.FileName) Then
            IO.File.Delete(dlgTempfile.FileName)
        End If
        Return dlgTempfile.FileName
    End Function

    Private Sub MenuItem22_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        Dim dlg As New LORVATRO.config.frmOptionXMLTransmitter(True)
        dlg.ShowDialog()
    End Sub
    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        ' Opens the about box with the HomePage and email values.
        Dim display As New frmAbout2(HomePage, email)
        display.ShowDialog()
    End Sub


    ''' <summary>
    ''' Enter in a KeyDown that reaches the form runs FindPort; any exception from it is ignored.
    ''' </summary>
    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                FindPort()
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub MenuItem35_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        'abort connection
        AbortConnection()
    End Sub
    Private Sub AbortConnection()
        Try
            If Me.Mode = eMode.HTTP_POST_GET Or Me.Mode = eMode.SOAP Then
            ElseIf Me.Mode = eMode.FTP Then
            End If
            MessageBox.Show("Connection was aborted", msgboxLORVATRO.dlg.Critical)
        Catch
            MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.Warning)
        End Try
    End Sub
    Private Sub tabControlSend_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tabControlSend.MouseMove
        Try
        Catch
            MessageBox.Show(Err.Description, msgboxLORVATRO.dlg.Warning)
        End Try
    End Sub

    Private Sub tabControlReceived_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tabControlReceived.MouseMove
    End Sub

    ''' <summary>
    ''' True builds a tab named "tabDirectory" in tabControlReceived that hosts LorvatroBrowser2 and
    ''' a new LORVATROBrowser. False removes the first tab with that name.
    ''' </summary>
    Private Sub ControlTabDirectory(ByVal Add As Boolean)
        Dim tab As TabPage

        If Add = True Then
            Dim browser As New LORVATROBrowser
            LorvatroBrowser2.AppPath = WorkingDirectory
            LorvatroBrowser2.BackColor = System.Drawing.Color.FromArgb(203, 219, 234)
            LorvatroBrowser2.controlVisible = True
            LorvatroBrowser2.Cursor = System.Windows.Forms.Cursors.Default
            LorvatroBrowser2.Dock = System.Windows.Forms.DockStyle.Fill
            LorvatroBrowser2.Drive = "C:\"
            LorvatroBrowser2.Location = New System.Drawing.Point(0, 0)
            LorvatroBrowser2.MODE = LORVATRO.UI.LORVATROBrowser.eMODE.Browser
            LorvatroBrowser2.Name = "LorvatroBrowser2"
            LorvatroBrowser2.Size = New System.Drawing.Size(488, 60)
            LorvatroBrowser2.TabIndex = 0

            LorvatroRichtextBox2.BackColor = System.Drawing.Color.FromArgb(203, 219, 234)
            LorvatroRichtextBox2.Dock = System.Windows.Forms.DockStyle.Fill
            LorvatroRichtextBox2.Font = New System.Drawing.Font("Arial", 8.25!)
            LorvatroRichtextBox2.Location = New System.Drawing.Point(0, 0)
            LorvatroRichtextBox2.Name = "LorvatroRichtextBox2"
            LorvatroRichtextBox2.Ratio = 10
            LorvatroRichtextBox2.showMenu = True
            LorvatroRichtextBox2.showUndoLeft = True
            LorvatroRichtextBox2.showUndoRight = True
            LorvatroRichtextBox2.Size = New System.Drawing.Size(488, 60)
            LorvatroRichtextBox2.TabIndex = 0
            tab = New TabPage
            tab.BackColor = System.Drawing.Color.FromArgb(203, 219, 234)
            tab.Controls.Add(Me.LorvatroBrowser2)
            tab.Location = New System.Drawing.Point(4, 24)
            tab.Name = "tabDirectory"
            tab.Size = New System.Drawing.Size(488, 60)
            tab.TabIndex = 1
            tab.Text = "Directory"
            tab.Controls.Add(browser)
            Me.tabControlReceived.Controls.Add(tab)

        Else
            ' Exit Sub right after the removal keeps the loop from enumerating a collection it has
            ' just changed, which would throw.
            For Each tab In Me.tabControlReceived.TabPages
                If tab.Name = "tabDirectory" Then
                    Me.tabControlReceived.Controls.Remove(tab)
                    Exit Sub
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Only a selected tab whose name starts with "dynamic" is removed; for any other tab the user
    ''' is told it cannot be removed.
    ''' </summary>
    Private Sub removeXML()
        Dim tab As EPOtabPage
        tab = Me.tabControlSend.SelectedTab
        If tab.Name.StartsWith("dynamic") Then
            Me.tabControlSend.TabPages.Remove(tab)
        Else
            MessageBox.Show("This TabPage can not by removed!", msgboxLORVATRO.dlg.Critical)
        End If

    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        removeXML()
    End Sub

    Private Sub ReplacePort()
        'port
        If Me.txtURL.Text = "" Then Exit Sub
        Try
            Dim port As String
            ' A URL that Uri cannot parse throws here and ends in the catch, which logs it as an
            ' Alert.
            Dim address As New Uri(Me.txtURL.Text)
            Dim startHost As Integer = Me.txtURL.Text.IndexOf(address.Host)
            Dim endHost As Integer = startHost + address.Host.Length
            Dim pathStart As Integer = Me.txtURL.Text.IndexOf(address.AbsolutePath, endHost)
            If pathStart > endHost Then 'replace it
                port = Me.txtURL.Text.Substring(endHost + 1, pathStart - endHost - 1)
                Me.txtURL.Text = Me.txtURL.Text.Remove(endHost + 1, port.Length).Insert(endHost + 1, Me.numPort.Value)
            Else
                Me.txtURL.Text = Me.txtURL.Text.Insert(endHost, ":" & Me.numPort.Value)
            End If
        Catch
            Me.AddInfoText(Err.Description, Now, Now, "Alert")
        End Try
        'txtURL to address
    End Sub
    ''' <summary>
    ''' Return in the port box applies the new port to the URL at once.
    ''' </summary>
    Private Sub txtPort_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Return Then ReplacePort()
    End Sub

    ''' <summary>
    ''' The first tab, tab__0, is never closed. Disposing any other selected page removes it from
    ''' tabControlSend.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        If Me.tabControlSend.SelectedTab.Name = Me.tab__0.Name Then Exit Sub
        Me.tabControlSend.SelectedTab.Dispose() 'close card
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click

        Dim saveTxtXMLeditor As String = Nothing
        Dim FileWithoutExt As String = Nothing
        Try
            saveTxtXMLeditor = options.returnValue("saveTxtXMLeditor", Me.LocalSetting)
                If FileWithoutExt Is Nothing Then Exit Sub
                If UCase(FileWithoutExt) = UCase("clear") Then
                    MessageBox.Show("No file loaded", msgboxLORVATRO.dlg.Warning)
                    Exit Sub
                End If
            ' When the "saveChboxUseRegister" setting is true, the file is passed to the
            ' configured editor program; otherwise the system's file association opens it.
            If CBool(options.returnValue("saveChboxUseRegister", LocalSetting)) Then
                System.Diagnostics.Process.Start(saveTxtXMLeditor, FileWithoutExt)
            Else
                System.Diagnostics.Process.Start(FileWithoutExt)
            End If

        Catch
            Me.AddInfoText(Err.Description, Now, Now, "Alert")
            Try
                System.Diagnostics.Process.Start(FileWithoutExt)
            Catch
                Dim msg As New msgboxLORVATRO(msgboxLORVATRO.dlg.Warning, Err.Description, SharedVariables.ApplicationName, "", "")
            End Try
            If Not saveTxtXMLeditor = "notepad.exe" Then
            Else
            End If

        End Try
    End Sub
    ''' <summary>
    ''' Fills the login boxes with the conventional anonymous login: user name "anonymous" and an
    ''' e-mail style password.
    ''' </summary>
    Private Sub MenuItem36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.txtUsername.Text = "anonymous"
        Me.txtPassword.Text = "anonymous@yahoo.com"
    End Sub
End Class
