' Shows an options dialog that fills its controls from the first row of a config\options.xml data
' set when it loads, and writes the controls' values back to that row on Save. Loading touches
' only controls named with a "save" prefix and reads the column named by the control's uppercased
' name. Saving visits every text box, numeric, check box, find and radio control and stores its
' value under its own name, adding any missing columns. The proxy-settings constructor pre-fills
' the proxy fields, but the Load event runs afterwards and can overwrite them with stored values.
Imports LORVATRO.UI
Public Class frmXMLOfficeOption
    Inherits LORVATRO.UI.frmUI
    ''' <summary>
    ''' Base folder for the options file: the first constructor's, or the working directory for the
    ''' proxy-settings constructor. "config\options.xml" is appended with no separator, so it must
    ''' end with one: "app\" gives "app\config\options.xml".
    ''' </summary>
    Private pFile As String
    Public Sub New(ByVal file As String)
        MyBase.New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregar cualquier inicialización después de la llamada a InitializeComponents()
        pFile = file
    End Sub
    Public Sub New(ByVal ShowHttpResponseInTXT As String, ByVal ShowHttpResponseInExcel As String, ByVal pUseProxy As String, ByVal pProxyHost As String, ByVal pProxyUserName As String, ByVal pProxyPassword As String)
        MyBase.New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregar cualquier inicialización después de la llamada a InitializeComponents()
        pFile = LORVATRO.Var.SharedVariables.WorkingDirectory
        Try
            ' Convert.ToBoolean accepts "True" or "False" in any case. Any other text throws and
            ' is ignored, leaving the box as designed, while Nothing gives False.
            saveChboxUseFireWall.Checked = Convert.ToBoolean(pUseProxy)
        Catch ex As Exception
        End Try
        savetxtfireHost.Caption = pProxyHost
        savetxtproxyUser.Caption = pProxyUserName
        savetxtproxyPass.Caption = pProxyPassword
    End Sub

    Private Sub btnSave_myClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.myClick
        Try
            SaveConfig(pFile)
        Catch
            ' A failed save is shown and the dialog stays open.
            Dim msg As New msgboxLORVATRO(msgboxLORVATRO.dlg.OK, "Saving was not successfull!" & ChrW(13) & ChrW(10) & Err.Description, LORVATRO.Var.SharedVariables.ApplicationName, "", "")
            Exit Sub
        End Try
        ' Reached only when SaveConfig returned without throwing.
        DialogResult = DialogResult.OK
        Close()
    End Sub
    Private Sub SaveConfig(ByVal file As String)
        Try
            ' A path that already ends in the file name passes through unchanged, so both "app\"
            ' and "app\config\options.xml" end up as "app\config\options.xml".
            If Not file.EndsWith("config\options.xml") Then
                file = file & "config\options.xml"
            End If
            Dim ds As DataSet = LORVATRO.config.options.GetTable(file)
            Dim bContinue As Boolean = False
            Dim value As String = Nothing
            ' Settings live only in row 0. An error reaches the caller.
            Dim dt As DataTable = ds.Tables(0)
            ' Me.Controls holds only the form's direct children, so controls placed inside panels
            ' or group boxes are neither saved here nor loaded.
            For Each cc As Object In Me.Controls
                value = Nothing
                ' Values are late-bound into a String. A checked box becomes "True", and a
                ' NumericUpDown at 2.5 becomes "2.5".
                If TypeOf cc Is LORVATRO.UI.EPOtextbox Then
                    value = cc.Text
                    bContinue = True
                ElseIf TypeOf cc Is NumericUpDown Then
                    value = cc.value
                    bContinue = True
                ElseIf TypeOf cc Is LORVATRO.UI.EPOcheckbox Then
                    value = cc.checked
                    bContinue = True
                ElseIf TypeOf cc Is LORVATRO.UI.LORVATROFind Then
                    value = cc.FileName
                    bContinue = True
                ElseIf TypeOf cc Is RadioButton Then
                    value = cc.checked
                    bContinue = True
                End If
                ' Control types not matched above leave value as Nothing and are skipped.
                If value IsNot Nothing Then
                    If Not dt.Columns.Contains(cc.name) Then
                        ' A new column gives existing rows DBNull; only row 0 receives the value.
                        dt.Columns.Add(cc.name)
                        dt.Rows(0).Item(cc.name) = value
                        bContinue = True
                    ElseIf dt.Rows(0).Item(cc.name) <> value Then
                        dt.Rows(0).Item(cc.name) = value
                        bContinue = True
                    End If
                End If
            Next
            ' bContinue turns true as soon as any handled control is seen, so the file is
            ' rewritten whenever the form holds one, even if no value changed.
            If bContinue Then ds.WriteXml(file)
            dt = Nothing
        Catch ex As Exception
            ' Rethrowing lets btnSave_myClick show Err.Description and keep the dialog open.
            Throw
        End Try
    End Sub

    Private Sub btnCancel_myClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.myClick
        ' Under ShowDialog, closing without setting DialogResult reports Cancel to the caller.
        Me.Close()
    End Sub

    Private Sub frmXMLOfficeOption_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadOptions()
    End Sub
    Private Sub LoadOptions()
        Try
            ' Unlike SaveConfig, this always appends the file name, so pFile must be the folder.
            Dim ds As DataSet = LORVATRO.config.options.GetTable(pFile & "config\options.xml")
            If ds Is Nothing Then Exit Sub
            ' A missing table or row throws here and is swallowed by the outer Catch, leaving
            ' every control as designed.
            Dim dr As DataRow = ds.Tables(0).Rows(0)
            For Each cc As Object In Me.Controls
                If cc.Name.StartsWith("save") Then
                    If TypeOf cc Is LORVATRO.UI.EPOtextbox Then
                        ' There is no inner Try here: a missing column or DBNull makes CStr throw,
                        ' which jumps to the outer Catch and stops loading all controls after this
                        ' one.
                        cc.Text = CStr(dr.Item(UCase(cc.name)))
                    ElseIf TypeOf cc Is NumericUpDown Then
                        Try
                            cc.value = CDbl(dr.Item(UCase(cc.name)))
                        Catch
                            cc.value = 0
                        End Try
                    ElseIf TypeOf cc Is LORVATRO.UI.EPOcheckbox Then
                        Try
                            ' A stored "True" or "False" string converts through late binding. Any
                            ' failure falls back to unchecked.
                            cc.checked = dr.Item(UCase(cc.name))
                        Catch
                            cc.checked = 0
                        End Try
                    ElseIf TypeOf cc Is LORVATRO.UI.LORVATROFind Then
                        Try
                            cc.FileName = dr.Item(UCase(cc.name))
                        Catch
                            cc.FileName = ""
                        End Try
                    ElseIf TypeOf cc Is RadioButton Then
                        Try
                            cc.checked = Convert.ToBoolean(dr.Item(UCase(cc.name)))
                        Catch ex As Exception
                            cc.checked = False
                        End Try

                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub saveChboxUseFireWall_myCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles saveChboxUseFireWall.myCheckedChanged
        ' The three proxy fields are editable only while the proxy box is checked.
        savetxtproxyUser.Enabled = saveChboxUseFireWall.Checked
        savetxtfireHost.Enabled = saveChboxUseFireWall.Checked
        savetxtproxyPass.Enabled = saveChboxUseFireWall.Checked
    End Sub

    Private Sub chboxResultExcelFile_myCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub radioResultExcelFile_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub saveradioResultExcelFileRandom_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label9.Click

    End Sub

    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label7.Click

    End Sub

    Private Sub savechboxShowResponseExcel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

End Class
