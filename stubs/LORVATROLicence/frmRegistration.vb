' Stand-in for the maker's licensing service (not part of this build): the form that requests an
' activation code. It shows the request's fields; sending is refused with a message, and nothing
' is written.
Public Class frmRegistration
    Inherits frmStandIn

    Public Sub New(ByVal applicationName As String, ByVal workingDirectory As String, ByVal email As String, ByVal licenceName As String, ByVal versionMajor As Integer, ByVal versionMinor As Integer, ByVal workingDirectoryLicence As String)
        MyBase.New("Request Activation Code", "Send", "No activation code can be requested: the licensing service is not available in this build.")
        AddField("Program:", applicationName & " " & versionMajor & "." & versionMinor)
        AddField("Licence:", licenceName)
        AddField("Name:", "")
        AddField("Organization:", "")
        AddField("E-mail:", "")
        AddField("Send to:", email)
    End Sub
End Class
