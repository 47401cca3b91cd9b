''' <summary>
''' The settings in options.xml: one table, one row, one column per key, in the layout
''' DataSet.WriteXml writes. A path ending in .xml (or an existing file) is the file itself;
''' any other path is a folder whose file is folder &amp; "config\options.xml".
''' </summary>
Public Module options

    ''' <summary>
    ''' A doubled separator ("\\" or "/\") becomes its first character, so
    ''' WorkingDirectory &amp; "\config\options.xml" names the same file as WorkingDirectory &amp; "config\options.xml".
    ''' </summary>
    Friend Function CleanPath(ByVal file As String) As String
        Return file.Replace("\\", "\").Replace("/\", "/")
    End Function

    Private Function OptionsFile(ByVal file As String) As String
        file = CleanPath(file)
        If file.ToLower.EndsWith(".xml") OrElse IO.File.Exists(file) Then Return file
        Return file & "config\options.xml"
    End Function

    ''' <summary>
    ''' The DataSet of the file; a missing file gives one empty table with one row.
    ''' </summary>
    Public Function GetTable(ByVal file As String) As DataSet
        Dim ds As New DataSet("options")
        file = OptionsFile(file)
        ' Read through a stream: ReadXml(path) goes through a URI, which under Mono turns a
        ' backslash in the file name into a folder.
        If IO.File.Exists(file) Then
            Using r As New IO.StreamReader(file)
                ds.ReadXml(r)
            End Using
        End If
        If ds.Tables.Count = 0 Then ds.Tables.Add("option")
        If ds.Tables(0).Rows.Count = 0 Then ds.Tables(0).Rows.Add(ds.Tables(0).NewRow)
        Return ds
    End Function

    Public Function GetTable1(ByVal file As String) As DataTable
        Return GetTable(file).Tables(0)
    End Function

    ''' <summary>
    ''' The value of column key in row 0; "" when the file, the column or the value is missing.
    ''' </summary>
    Public Function returnValue(ByVal key As String, ByVal file As String) As String
        Try
            Dim dt As DataTable = GetTable1(file)
            If dt.Columns.Contains(key) Then Return dt.Rows(0).Item(key).ToString
        Catch
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Sets column key of row 0 (adding the column when new) and writes the file back.
    ''' </summary>
    Public Sub saveValue(ByVal key As String, ByVal value As String, ByVal file As String)
        file = OptionsFile(file)
        Dim ds As DataSet = GetTable(file)
        If Not ds.Tables(0).Columns.Contains(key) Then ds.Tables(0).Columns.Add(key)
        ds.Tables(0).Rows(0).Item(key) = value
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(file))
        ds.WriteXml(file)
    End Sub

End Module
