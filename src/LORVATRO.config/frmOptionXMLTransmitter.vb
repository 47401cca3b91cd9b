' Options dialog that loads settings from the first row of the table returned by options.GetTable,
' shows them in controls on its tab pages, and writes them back to config\options.xml under the
' working directory. The Load handler fills controls, supplies defaults for empty fields, and then
' sets which fields are enabled. Save asks for confirmation and calls SaveConfig, which copies
' every control's value into the same row and writes the whole DataSet. Text boxes tagged
' "Decrypt" go through myCode.makeCode in Decrypt mode on load and in Encrypt mode on save. The
' external programs list is stored as numbered columns named after the list box.
Imports LORVATRO.UI
Imports LORVATRO.Var
Imports LORVATRO.Secure
Imports System.IO

Partial Public Class frmOptionXMLTransmitter
    Inherits LORVATRO.UI.frmUI

    ''' <summary>
    ''' Set once from the constructor argument; when False, the external programs tab page is
    ''' hidden.
    ''' </summary>
    Dim pFullVersion As Boolean

    Public Sub New(Optional ByVal fullVersion As Boolean = True)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        pFullVersion = fullVersion
        If Not pFullVersion Then
            ' The page is looked up by its Name key in the TabPages collection.
            Me.LorvatroTabControl1.TabPages.Item("tabExternalPrograms").Hide()
        End If
    End Sub

    '##########################################################################################################################################################################################################
    'Option module
    '##########################################################################################################################################################################################################

#Region "_OPTION_MODULE_END_"

    'only way we can implement Option module is to use Windows Form 
    Private Sub frmOption_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Keeps the designer from reading the options file when it hosts the form.
        If DesignMode = False Then
            ' Both arguments are Nothing because the handler ignores them; it only applies the
            ' checkbox's current state to the editor path field and its label.
            saveChboxUseRegister_CheckedChanged(Nothing, Nothing)
            LoadOptions()
            ' Defaults are applied after LoadOptions so they only fill fields the stored row left
            ' empty.
            If savetxtConfig.Text = "" Then
                savetxtConfig.Text = "XML\"
            End If
            If savetxtXML.Text = "" Then
                savetxtXML.Text = "XML\"
            End If
            If savenumTimeOut.Value = "" Then
                savenumTimeOut.Value = 0
            End If
            ' A stored timeout of 0, which is also what LoadOptions sets when the column is
            ' missing or unreadable, becomes 10.
            Try
                If savenumTimeOut.Value = 0 Then
                    savenumTimeOut.Value = 10
                End If
            Catch
                savenumTimeOut.Value = 10
            End Try
            If saveTxtXMLeditor.Text = "" Then
                saveTxtXMLeditor.Text = "notepad.exe"
            End If
            ' Runs after loading so the firewall host and proxy fields follow the stored checkbox
            ' value.
            saveChboxUseFireWall_CheckedChanged(Nothing, Nothing)
        End If

    End Sub

#End Region

#Region "_PROPERTIES_OBJECT_"

    ''' <summary>
    ''' Only the form's direct controls are checked. The named one is shown, and every other control
    ''' whose name starts with "panel" is hidden; for example ChangeVisible("panelA") shows panelA,
    ''' hides panelB and leaves btnSave untouched.
    ''' </summary>
    Public Sub ChangeVisible(ByVal panelName As String)
        Dim obj As Object
        For Each obj In Me.Controls
            If CType(obj, Control).Name = panelName Then
                CType(obj, Control).Visible = True
            Else
                If CType(obj, Control).Name.StartsWith("panel") Then
                    CType(obj, Control).Visible = False
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Reads the single settings row and pushes each value into the matching control; the column is
    ''' the upper-cased control name, e.g. savetxtXML reads SAVETXTXML.
    ''' </summary>
    Private Sub LoadOptions()
        ' Get the DataSet
        Dim ds As DataSet = options.GetTable(Var.SharedVariables.WorkingDirectory)
        Dim obj As Object
        Dim TabPage As TabPage
        ' Only row 0 is used, so a table with no rows throws here.
        Dim row As DataRow = ds.Tables(0).Rows(0)

        For Each TabPage In Me.LorvatroTabControl1.TabPages

            ' The tab page's controls are visited, and those inside a group box on the page.
            For Each obj In TabPage.Controls.Cast(Of Control).SelectMany(Function(c) If(TypeOf c Is GroupBox, c.Controls.Cast(Of Control), {c}))
                ' Only controls named with the "save" prefix are loaded; a missing column or
                ' failed conversion lands in the Catch and leaves an empty, zero or unchecked
                ' value.
                If CType(obj, Control).Name.StartsWith("save") Then
                    If TypeOf obj Is EPOtextbox Then
                        Try
                            ' The Tag comparison ignores case, so "decrypt" also triggers
                            ' decryption.
                            If UCase(obj.tag) = UCase("Decrypt") Then
                                obj.Text = myCode.makeCode(row.Item(UCase(obj.name)), myCode.enm.Decrypt)
                            Else
                                obj.Text = row.Item(UCase(obj.name))
                            End If
                        Catch
                            obj.Text = ""
                        End Try
                    Else
                        If TypeOf obj Is NumericUpDown Then
                            Try
                                ' The stored text is converted with CDbl before it is given to the
                                ' control's value.
                                obj.value = CDbl(row.Item(UCase(obj.name)))
                            Catch
                                obj.value = 0
                            End Try
                        Else
                            If TypeOf obj Is EPOcheckbox Then
                                Try
                                    obj.checked = row.Item(UCase(obj.name))
                                Catch
                                    obj.checked = 0
                                End Try
                            Else
                                If TypeOf obj Is LORVATROFind Then
                                    Try
                                        obj.FileName = row.Item(UCase(obj.name))
                                    Catch
                                        obj.FileName = ""
                                    End Try
                                End If

                            End If

                        End If

                    End If
                End If

                ' List boxes are read whatever their name. Columns named list name plus 0, 1, 2
                ' and so on are read in order; the first missing one throws and the empty Catch
                ' ends the loop. For example, columns ...0 and ...1 with no ...2 give two items.
                If TypeOf obj Is ListBox Then 'this is external editors
                    Dim columnName As String
                    Try
                        For i As Integer = 0 To ds.Tables(0).Columns.Count - 1
                            columnName = UCase(obj.name) & i.ToString
                            obj.Items.Add(row(columnName))
                        Next
                    Catch
                    End Try

                End If

            Next
        Next

    End Sub

    ''' <summary>
    ''' The host, proxy user and proxy password fields are editable only while the firewall option
    ''' is checked.
    ''' </summary>
    Private Sub saveChboxUseFireWall_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveChboxUseFireWall.CheckedChanged

        If saveChboxUseFireWall.Checked Then
            savetxtfireHost.Enabled = True
            savetxtproxyUser.Enabled = True
            savetxtproxyPass.Enabled = True
        Else
            savetxtfireHost.Enabled = False
            savetxtproxyUser.Enabled = False
            savetxtproxyPass.Enabled = False
        End If

    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.myClick

        ' Cancel tells the caller that nothing was saved.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.myClick

        ' No saves nothing, and the dialog stays open.
        If LORVATRO.UI.MessageBox.Show("Save changes?", msgboxLORVATRO.dlg.YesNo) <> MsgBoxResult.Yes Then Exit Sub

        Try
            ' On failure the error is shown and the dialog stays open.
            SaveConfig()
        Catch
            ' The error description is shown on a new line, after CR LF, below the message.
            Dim msg1 As New msgboxLORVATRO(msgboxLORVATRO.dlg.OK, "Saving was not successfull!" & ChrW(13) & ChrW(10) & Err.Description, Var.SharedVariables.ApplicationName, "", "")
            Exit Sub
        End Try

        ' OK is returned only after SaveConfig finished without an exception.
        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' Unlike LoadOptions, this has no "save" prefix filter. Every textbox, checkbox, find control
    ''' and list box on a tab page, or in a group box on it, is written under its own Name.
    ''' </summary>
    Private Sub SaveConfig()
        Dim obj As Object
        ' Almost every recognised control sets this, so in practice the file is rewritten whenever
        ' the page holds any such control.
        Dim ischange As Boolean = False
        Dim value As String = Nothing
        Dim listOfExternalEditorColumns As New ArrayList
        Dim TabPage As TabPage
        Dim rowName As String
        Dim itemValue As String
        Dim i As Integer

        ' Get the DataSet
        Dim ds As DataSet = options.GetTable(Var.SharedVariables.WorkingDirectory)
        ' Use the table
        Dim optionsTable As DataTable = ds.Tables(0)

        ' Column names are collected first and removed in a second loop, so the Columns collection
        ' is not changed while it is being walked.
        For i = 0 To optionsTable.Columns.Count - 1
            If optionsTable.Columns(i).ColumnName.StartsWith("ListBoxexternalPrograms") Then
                listOfExternalEditorColumns.Add(optionsTable.Columns(i).ColumnName)
            End If
        Next

        ' Dropping the old list columns means entries deleted from the list do not survive. For
        ' example, three stored items with two left in the list are saved as columns 0 and 1 only.
        For i = 0 To listOfExternalEditorColumns.Count - 1
            optionsTable.Columns.Remove(listOfExternalEditorColumns(i))
        Next

        For Each TabPage In Me.LorvatroTabControl1.TabPages
            For Each obj In TabPage.Controls.Cast(Of Control).SelectMany(Function(c) If(TypeOf c Is GroupBox, c.Controls.Cast(Of Control), {c}))
                ' Reset for each control, so a list box or other control does not write the
                ' previous control's value under its own name.
                value = Nothing
                If TypeOf obj Is EPOtextbox Then
                    If UCase(obj.tag) = UCase("Decrypt") Then
                        ' The stored form is the encrypted text, matching the decryption in
                        ' LoadOptions.
                        value = myCode.makeCode(obj.Text, myCode.enm.Encrypt)
                        ischange = True
                    Else
                        value = obj.Text
                        ischange = True
                    End If
                Else
                    If TypeOf obj Is NumericUpDown Then
                        ' The numeric value is stored as its string form through late binding.
                        value = obj.value
                        ischange = True
                    Else
                        If TypeOf obj Is EPOcheckbox Then
                            value = obj.checked
                            ischange = True
                        Else
                            If TypeOf obj Is LORVATROFind Then
                                value = obj.FileName
                                ischange = True
                            Else
                                ' The list items are written straight into numbered columns here,
                                ' and value stays Nothing, so the block after this chain skips the
                                ' list box.
                                If TypeOf obj Is ListBox Then 'this is external editors
                                    Try
                                        For i = 0 To obj.Items.Count - 1
                                            rowName = obj.name.ToString & i.ToString
                                            itemValue = obj.Items(i).ToString
                                            ' For the list whose columns were removed above this
                                            ' is False, so each item gets a new column.
                                            If optionsTable.Columns.Contains(rowName) = False Then
                                                optionsTable.Columns.Add(rowName)
                                                optionsTable.Rows(0).Item(rowName) = itemValue
                                                ischange = True
                                            Else
                                                If optionsTable.Rows(0).Item(rowName) <> itemValue Then
                                                    optionsTable.Rows(0).Item(rowName) = itemValue
                                                    ischange = True
                                                End If
                                            End If
                                        Next
                                        ischange = True
                                    Catch

                                    End Try

                                End If

                            End If

                        End If

                    End If

                End If

                ' Controls of other types leave value as Nothing and are not written.
                If value Is Nothing = False Then
                    ' A control with no column yet gets one on its first save, stored under its
                    ' Name as is.
                    If optionsTable.Columns.Contains(obj.name) = False Then
                        optionsTable.Columns.Add(obj.name)
                        optionsTable.Rows(0).Item(obj.name) = value
                        ischange = True
                    Else
                        ' Only a changed value is assigned, but ischange has already been set by
                        ' the type checks above.
                        If optionsTable.Rows(0).Item(obj.name) <> value Then
                            optionsTable.Rows(0).Item(obj.name) = value
                            ischange = True
                        End If
                    End If
                End If
            Next
        Next

        ' The path is built by plain concatenation, so WorkingDirectory must end with a path
        ' separator. The whole DataSet is written, including columns no control on the form uses.
        If ischange Then
            ' Write the DataSet
            ds.WriteXml(Var.SharedVariables.WorkingDirectory & "config\options.xml")
        End If
        optionsTable = Nothing

    End Sub

    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Lets the user pick an existing .exe as the XML editor. The text box is updated only if
        ' OK was chosen and the file exists.
        Dim dlg As New OpenFileDialog()
        dlg.CheckFileExists = True
        dlg.CheckPathExists = True
        dlg.AddExtension = True
        dlg.DefaultExt = "*.exe"
        dlg.Filter = "*.exe | *.exe"
        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' A second existence check after the dialog; a missing file produces a message and leaves
        ' the text unchanged.
        If Not File.Exists(dlg.FileName) Then
            Dim msg As New msgboxLORVATRO(msgboxLORVATRO.dlg.OK, "Wrong load file name.", Var.SharedVariables.ApplicationName, "", "")
        Else
            saveTxtXMLeditor.Text = dlg.FileName
        End If
    End Sub

    ''' <summary>
    ''' The Load handler calls this directly; the checkbox's own event is handled by
    ''' saveChboxUseRegister_myCheckedChanged, which does the same.
    ''' </summary>
    Private Sub saveChboxUseRegister_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If saveChboxUseRegister.Checked Then
            saveTxtXMLeditor.Enabled = True
            Label2.Enabled = True
        Else
            saveTxtXMLeditor.Enabled = False
            Label2.Enabled = False
        End If
        ' Forces a redraw so the new enabled state shows at once.
        saveTxtXMLeditor.Refresh()

    End Sub

    ''' <summary>
    ''' Folder picker for the XML path; a cancelled dialog leaves the text as it was.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim obj As New FolderBrowserDialog

        obj.ShowNewFolderButton = False
        Dim result As DialogResult
        result = obj.ShowDialog

        If result = DialogResult.OK Then
            savetxtXML.Text = obj.SelectedPath
        End If

    End Sub

    ''' <summary>
    ''' Folder picker for the config path, which works the same way as Button2_Click.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim obj As New FolderBrowserDialog

        obj.ShowNewFolderButton = False
        Dim result As DialogResult
        result = obj.ShowDialog

        If result = DialogResult.OK Then
            savetxtConfig.Text = obj.SelectedPath
        End If

    End Sub

    Private Sub btnColorXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim obj As New ColorDialog()
        ' FullOpen opens the dialog with the custom color section expanded.
        obj.FullOpen = True
        obj.ShowDialog()

    End Sub

    Private Sub btnColorWSDL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim obj As New ColorDialog
        obj.FullOpen = True
        obj.ShowDialog()

    End Sub

    Private Sub btnColorOther_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim obj As New ColorDialog
        obj.FullOpen = True
        obj.ShowDialog()

    End Sub

    Private Sub saveChboxHtmlEncoding_myCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub btnDelete_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Load

    End Sub

    Private Sub btnAddExternalProgram_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnAddExternalProgram_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' A file name is added only if it is not already in the list.
        If ListBoxexternalPrograms.Items.IndexOf(TxtExternaleditor.FileName) = -1 Then
            ListBoxexternalPrograms.Items.Add(TxtExternaleditor.FileName)
        End If

    End Sub

    Private Sub btnDelete_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.myClick
        ' Removes the selected entry. The change reaches the file only when SaveConfig rewrites
        ' the list columns.
        ListBoxexternalPrograms.Items.Remove(ListBoxexternalPrograms.SelectedItem)
    End Sub

    Private Sub tabExternalPrograms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabExternalPrograms.Click

    End Sub

    Private Sub btnClose_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Load

    End Sub

    Private Sub tabGeneral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabGeneral.Click

    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub EpOlabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Adds the chosen external file, if it is not empty and not listed yet, and then the selected
    ''' internal program, if it is not listed yet.
    ''' </summary>
    Private Sub btnAddExternalProgram_myClick_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddExternalProgram.myClick
        Try
            If ListBoxexternalPrograms.Items.IndexOf(TxtExternaleditor.FileName) = -1 Then
                If TxtExternaleditor.FileName.Length > 0 Then
                    ListBoxexternalPrograms.Items.Add(TxtExternaleditor.FileName)
                End If

            End If

            ' With no internal program selected, SelectedItem is Nothing and this throws. The
            ' empty Catch swallows it, and the external file added above stays in the list.
            If ComboBoxInternalPrograms.SelectedItem.ToString.Length > 0 Then
                If ListBoxexternalPrograms.Items.IndexOf(ComboBoxInternalPrograms.SelectedItem) = -1 Then
                    ListBoxexternalPrograms.Items.Add(ComboBoxInternalPrograms.SelectedItem)
                End If

            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub saveTxtXMLeditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub saveChboxUseRegister_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub savetxtXML_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles savetxtXML.Load

    End Sub

    Private Sub savetxtConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles savetxtConfig.Load

    End Sub

    Private Sub Label10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label10.Click

    End Sub

    Private Sub ListBoxexternalPrograms_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxexternalPrograms.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Same enabling rule as saveChboxUseRegister_CheckedChanged, applied each time the user
    ''' toggles the checkbox.
    ''' </summary>
    Private Sub saveChboxUseRegister_myCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles saveChboxUseRegister.myCheckedChanged
        If saveChboxUseRegister.Checked Then
            saveTxtXMLeditor.Enabled = True
            Label2.Enabled = True
        Else
            saveTxtXMLeditor.Enabled = False
            Label2.Enabled = False
        End If
        saveTxtXMLeditor.Refresh()
    End Sub


#End Region


End Class
