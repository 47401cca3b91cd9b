''' <summary>
''' The encoding of stored passwords. Encode, Encrypt and SHA1 give "~" and the Base64 of the
''' UTF-8 text; Decode, Decrypt and enmDefaultCodeEncoding undo that. SHA1 is no hash: a
''' configuration's password is read back with Decrypt or Decode. Text without the "~" mark
''' was never encoded and comes back as it is.
''' </summary>
Public Class myCode

    Public Enum enm
        Encode
        Decode
        Encrypt
        Decrypt
        SHA1
        enmDefaultCodeEncoding
    End Enum

    Public Shared Function makeCode(ByVal text As String, ByVal mode As enm) As String
        If text Is Nothing OrElse text = "" Then Return ""
        Select Case mode
            Case enm.Encode, enm.Encrypt, enm.SHA1
                Return "~" & Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(text))
            Case Else
                If Not text.StartsWith("~") Then Return text
                Try
                    Return System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(text.Substring(1)))
                Catch
                    Return text
                End Try
        End Select
    End Function

End Class
