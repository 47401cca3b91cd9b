' Stand-in for the maker's licensing service (not part of this build): the form for entering a
' licence code. Every code entered is refused with a message; nothing is written.
Public Class frmRegistrationCode
    Inherits frmStandIn

    Public Sub New(ByVal licenceName As String, ByVal workingDirectory As String, ByVal versionMajor As Integer, ByVal versionMinor As Integer, ByVal applicationName As String)
        MyBase.New("Enter Licence Code", "OK", "The licence code was refused: no licence code can be verified in this build.")
        AddField("Program:", applicationName & " " & versionMajor & "." & versionMinor)
        AddField("Licence:", licenceName)
        AddField("Licence code:", "")
    End Sub
End Class
