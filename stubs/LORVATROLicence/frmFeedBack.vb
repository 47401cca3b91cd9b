' Stand-in for the maker's feedback service (not part of this build): the feedback form. It shows
' the fields; sending is refused with a message naming the address to write to; nothing is sent or
' written.
Public Class frmFeedBack
    Inherits frmStandIn

    Public Sub New(ByVal email As String, ByVal workingDirectory As String)
        MyBase.New("Send Feedback", "Send", "Feedback cannot be sent from this build; please write to " & email & ".")
        AddField("To:", email)
        AddField("Your e-mail:", "")
        AddField("Message:", "", True)
    End Sub
End Class
