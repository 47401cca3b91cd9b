' Stand-in for the maker's licensing service (not part of this build): the form for entering an
' activation code. Every code entered is refused with a message; nothing is written.
Public Class frmActivateCode
    Inherits frmStandIn

    Public Sub New(ByVal licenceName As String, ByVal workingDirectory As String, ByVal versionMajor As Integer, ByVal versionMinor As Integer, ByVal applicationName As String)
        MyBase.New("Enter Activation Code", "OK", "The activation code was refused: no activation code can be verified in this build.")
        AddField("Program:", applicationName & " " & versionMajor & "." & versionMinor)
        AddField("Licence:", licenceName)
        AddField("Activation code:", "")
    End Sub
End Class
