''' <summary>
''' The bookmark file behind frmAddFavoreties: favorites.xml in the working directory (outside
''' config\, whose other files are deleted at exit).
''' </summary>
Public Class cFavorities

    ''' <summary>Creates the file with an empty favorites element when it does not exist yet.</summary>
    Public Sub CreateXML()
        Dim file As String = LORVATRO.Var.SharedVariables.WorkingDirectory & "favorites.xml"
        If Not System.IO.File.Exists(file) Then
            System.IO.File.WriteAllText(file, "<?xml version=""1.0"" encoding=""utf-8""?>" & vbCrLf & "<favorites />" & vbCrLf)
        End If
    End Sub
End Class
