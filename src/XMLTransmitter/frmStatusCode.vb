''' <summary>
''' The HTTP status codes a server answers with, each with its reason phrase and what it means.
''' </summary>
Public Class frmStatusCode
    Inherits LORVATRO.UI.frmUI

    ''' <summary>
    ''' Each entry holds three fields separated by "|": code, reason phrase and meaning. The split
    ''' below turns them into the three cells of one row, in that column order. The rows appear in
    ''' array order, with no sorting. An entry with a fourth "|" would add a cell with no column to
    ''' show it, and one with fewer would leave the Meaning cell empty.
    ''' </summary>
    Private Shared ReadOnly codes() As String = {
        "100|Continue|The server has the request headers; the client sends the body.",
        "101|Switching Protocols|The server changes to the protocol named in the Upgrade header.",
        "200|OK|The request succeeded; the response carries the result.",
        "201|Created|A new resource was created.",
        "202|Accepted|The request was accepted for later processing.",
        "203|Non-Authoritative Information|The result comes from a copy, not from the origin server.",
        "204|No Content|The request succeeded and there is no body.",
        "205|Reset Content|The request succeeded; the client resets its form.",
        "206|Partial Content|Only the requested range is sent.",
        "300|Multiple Choices|The resource has several representations to choose from.",
        "301|Moved Permanently|The resource has a new permanent URL (Location).",
        "302|Found|The resource is for now at another URL (Location).",
        "303|See Other|The answer is at another URL, to be fetched with GET.",
        "304|Not Modified|The cached copy is still valid.",
        "305|Use Proxy|The resource must be reached through the proxy given in Location.",
        "307|Temporary Redirect|Repeat the request, same method, at the URL in Location.",
        "400|Bad Request|The server cannot understand the request.",
        "401|Unauthorized|The request needs authentication (user and password).",
        "402|Payment Required|Reserved.",
        "403|Forbidden|The server refuses the request.",
        "404|Not Found|Nothing was found at the URL.",
        "405|Method Not Allowed|The method (POST, GET, ...) is not allowed for this URL.",
        "406|Not Acceptable|No representation matches the request's Accept headers.",
        "407|Proxy Authentication Required|The proxy needs authentication.",
        "408|Request Timeout|The client did not send the request in time.",
        "409|Conflict|The request conflicts with the resource's current state.",
        "410|Gone|The resource is no longer there, for good.",
        "411|Length Required|The request needs a Content-Length header.",
        "412|Precondition Failed|A condition in the request headers is false.",
        "413|Request Entity Too Large|The request body is larger than the server accepts.",
        "414|Request-URI Too Long|The URL is longer than the server accepts.",
        "415|Unsupported Media Type|The server does not accept the body's content type.",
        "416|Requested Range Not Satisfiable|The requested range lies outside the resource.",
        "417|Expectation Failed|The server cannot meet the Expect header.",
        "500|Internal Server Error|The server failed while handling the request.",
        "501|Not Implemented|The server does not support the method.",
        "502|Bad Gateway|A gateway or proxy got an invalid answer from the next server.",
        "503|Service Unavailable|The server is overloaded or down for maintenance.",
        "504|Gateway Timeout|A gateway or proxy got no answer in time from the next server.",
        "505|HTTP Version Not Supported|The server does not support the request's HTTP version."}

    ''' <summary>
    ''' The whole dialog is built in code: one list fills most of the client area, and a single
    ''' Close button sits below it.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' The client area is 692 by 449. The list starts at (6, 12) and is 680 wide and 400 tall,
        ' so it ends at x 686 and y 412. That leaves a 6-pixel margin on the right, and the button
        ' runs from y 420 to 443.
        Me.ClientSize = New Size(692, 449)
        Dim list As New ListView
        list.View = View.Details
        list.FullRowSelect = True
        ' The column widths add up to 50 + 190 + 420 = 660, which leaves 20 pixels of the
        ' 680-pixel list unused.
        list.Columns.Add("Code", 50)
        list.Columns.Add("Status", 190)
        list.Columns.Add("Meaning", 420)
        For Each code As String In codes
            ' For example, "404|Not Found|Nothing was found at the URL." gives the item text "404"
            ' and the sub-items "Not Found" and the meaning.
            list.Items.Add(New ListViewItem(code.Split("|"c)))
        Next
        list.SetBounds(6, 12, 680, 400)
        ' Anchored on all four sides, the list grows and shrinks with the form. The button,
        ' anchored bottom-right, keeps its distance from that corner.
        list.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Dim btnClose As New Button
        btnClose.Text = "Close"
        ' With DialogResult set to Cancel and the button also made the CancelButton, both a click
        ' and the Esc key close the dialog when it is shown modally.
        btnClose.DialogResult = DialogResult.Cancel
        btnClose.SetBounds(611, 420, 75, 23)
        btnClose.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Me.Controls.AddRange(New Control() {list, btnClose})
        Me.CancelButton = btnClose
        Me.Caption = "HTTP Status Code"
    End Sub
End Class
