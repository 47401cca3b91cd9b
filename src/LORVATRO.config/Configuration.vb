Imports System.IO
Imports System.IO.Compression
Imports LORVATRO.config

Namespace Global.LORVATRO.Storage

    ''' <summary>
    ''' A configuration saved as a zip: the configuration XML together with the request and
    ''' response files its tab_N and received_tab_N columns name.
    ''' </summary>
    Public Class Configuration

        ''' <summary>
        ''' Writes a new zip at zipFile (whatever was there is replaced). The configuration goes in
        ''' under its own file name, each file it names that exists goes in beside it, and the
        ''' configuration in the zip names those files by their entry names.
        ''' </summary>
        Public Sub StoreConfigurationIntoZipFile(ByVal zipFile As String, ByVal file As String)
            Dim ds As New DataSet
            Dim entries As New Hashtable(StringComparer.OrdinalIgnoreCase)
            Using r As New StreamReader(CleanPath(file))
                ds.ReadXml(r)
            End Using
            Using zip As New ZipArchive(New FileStream(CleanPath(zipFile), FileMode.Create), ZipArchiveMode.Create)
                Dim t As DataTable = ds.Tables("Configuration")
                If t IsNot Nothing AndAlso t.Rows.Count > 0 Then
                    For Each c As DataColumn In t.Columns
                        Dim value As String = t.Rows(0).Item(c).ToString
                        If IsFileColumn(c) AndAlso value <> "" AndAlso IO.File.Exists(value) Then
                            If Not entries.ContainsKey(value) Then
                                Dim name As String = EntryName(value)
                                If entries.ContainsValue(name) Then name = entries.Count & "_" & name
                                entries(value) = name
                                zip.CreateEntryFromFile(value, name)
                            End If
                            t.Rows(0).Item(c) = entries(value)
                        End If
                    Next
                End If
                Using s As Stream = zip.CreateEntry(EntryName(file)).Open()
                    ds.WriteXml(s)
                End Using
            End Using
        End Sub

        ''' <summary>
        ''' Unpacks zipFile into targetDir, points the unpacked configuration's file columns at the
        ''' unpacked files, adds every unpacked path to files and returns the configuration's path
        ''' in configFile.
        ''' </summary>
        Public Sub LoadConfiguration(ByVal zipFile As String, ByVal files As ArrayList, ByVal targetDir As String, ByRef configFile As String)
            Dim config As String = Nothing
            Dim names As New ArrayList
            targetDir = CleanPath(targetDir)
            If Not targetDir.EndsWith(Path.DirectorySeparatorChar) Then targetDir &= Path.DirectorySeparatorChar
            Directory.CreateDirectory(targetDir)
            Using zip As ZipArchive = IO.Compression.ZipFile.OpenRead(CleanPath(zipFile))
                For Each e As ZipArchiveEntry In zip.Entries
                    e.ExtractToFile(targetDir & e.Name, True)
                    files.Add(targetDir & e.Name)
                    names.Add(e.Name)
                    If config Is Nothing AndAlso e.Name.ToLower.StartsWith("config_") Then config = targetDir & e.Name
                Next
            End Using
            If config Is Nothing Then Exit Sub
            Dim ds As New DataSet
            Using r As New StreamReader(config)
                ds.ReadXml(r)
            End Using
            Dim t As DataTable = ds.Tables("Configuration")
            If t IsNot Nothing AndAlso t.Rows.Count > 0 Then
                For Each c As DataColumn In t.Columns
                    If IsFileColumn(c) AndAlso names.Contains(t.Rows(0).Item(c).ToString) Then
                        t.Rows(0).Item(c) = targetDir & t.Rows(0).Item(c).ToString
                    End If
                Next
                ds.WriteXml(config)
            End If
            configFile = config
        End Sub

        ' The request and response tabs and their FileName* columns.
        Private Function IsFileColumn(ByVal c As DataColumn) As Boolean
            Return c.ColumnName.ToUpper.StartsWith("TAB_") OrElse c.ColumnName.ToUpper.StartsWith("RECEIVED_TAB_")
        End Function

        ' The name after the last "\" or "/" (under Mono, Path.GetFileName keeps a backslash).
        Private Function EntryName(ByVal file As String) As String
            Return file.Substring(file.LastIndexOfAny(New Char() {"\"c, "/"c}) + 1)
        End Function

    End Class

End Namespace
