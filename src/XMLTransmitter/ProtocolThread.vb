' Runs one HTTP or FTP exchange on a worker thread and hands the result back to a form. The
' constructor copies every request setting into private fields, and no method reassigns them, so
' all values must be passed in before the thread starts. Each of the four parameterless
' BeginProcessing methods is written to run as a thread's entry point. Each one reads the saved
' proxy options and performs its request through the HTTP helper or an FTP client. It ends with
' BeginInvoke on the sender control, so CallBackMethod runs on that control's UI thread with the
' response text, its length, the header list, the thread's name, the start date and the create-new
' flag.
Imports System.Threading
Imports EPOXMLProtocolModuleSSL
Imports EPOXMLProtocolModuleSSL.Sock

Imports System.IO
Imports System.Net


Public Class ProtocolThread
    Dim CallBackMethod As CallBackProtocol
    Dim pUserName As String
    Dim pCertificateFile As String
    Dim pPassword As String
    Dim pUrl As String
    ''' <summary>
    ''' The default of 10 is always replaced, because the single constructor stores the given value
    ''' times 1000.
    ''' </summary>
    Dim pTimeOut As Integer = 10
    Dim pUseFireWall As Boolean = False
    ''' <summary>
    ''' Response header list handed to the HTTP helper to fill. After GetData it holds HTTPheaders
    ''' items, which BeginProcessingGET reads back, and it goes to the callback as is.
    ''' </summary>
    Dim aLORVATRO_R As New ArrayList()
    ''' <summary>
    ''' Control whose BeginInvoke posts the callback onto its UI thread. Its window handle must
    ''' exist when the callback is posted.
    ''' </summary>
    Dim m_sender As ContainerControl = Nothing
    Dim pData As String
    Dim pLORVATRO_H As New ArrayList()
    Dim pStartDate As Date
    Dim pCreateNEw As Boolean
    ''' <summary>
    ''' The enum name minus its first character becomes the HTTP verb, so ePOST gives "POST".
    ''' </summary>
    Dim pMethod As eMethod
    Dim pIsText As Boolean
    Dim pHttpText As String
    Dim pCharSet As String
    Dim pFileName As String

    ''' <summary>
    ''' Stores the arguments without checks, except that TimeOut is multiplied by 1000: 30 is kept
    ''' as 30000. aLORVATRO_H is kept by reference, so changes the caller makes to that list before
    ''' the thread reads it are seen.
    ''' </summary>
    Sub New(ByVal sender As ContainerControl, ByVal Username As String, ByVal Password As String, ByVal Url As String, ByVal TimeOut As Integer, ByVal useFireWall As Boolean, ByVal CertificateFile As String, ByVal aLORVATRO_H As ArrayList, ByVal StartDate As Date, ByVal CreateNew As Boolean, ByVal data As String, ByVal Method As eMethod, ByVal IsText As Boolean, ByVal FileName As String, ByVal HttpText As String, ByVal cb As CallBackProtocol)

        Me.pIsText = IsText
        Me.pMethod = Method
        pUserName = Username
        pPassword = Password
        pUrl = Url
        pTimeOut = TimeOut * 1000
        pUseFireWall = useFireWall
        Me.pCertificateFile = CertificateFile
        CallBackMethod = cb
        pLORVATRO_H = aLORVATRO_H
        Me.pStartDate = StartDate
        pCreateNEw = CreateNew
        Me.m_sender = sender
        pData = data
        pFileName = FileName
        Me.pHttpText = HttpText
    End Sub

    ''' <summary>
    ''' Sends a request with a body. With ePUT, the file named by pFileName is uploaded through
    ''' SendFile. With any other value, pData goes through SendData.
    ''' </summary>
    Sub BeginProcessingPOST()
        Dim RespXML As String = ""
        Dim nChar As Integer = 0
        ' Background threads do not keep the process alive, so closing the application ends a
        ' request that is still waiting on the network.
        System.Threading.Thread.CurrentThread.IsBackground = True
        Dim HttpMethod As String
        Dim ok As Boolean

        Dim HTTP1 As New HTTP
        HttpMethod = pMethod.ToString.Substring(1)

        Dim dlgUser As String = LORVATRO.config.options.returnValue("savetxtproxyUser", LORVATRO.Var.SharedVariables.WorkingDirectory)
        Dim _saveChboxUseFireWall As Boolean
        ' Convert.ToBoolean throws on text other than a true/false word, and the Catch then turns
        ' the proxy off.
        Try
            _saveChboxUseFireWall = Convert.ToBoolean(LORVATRO.config.options.returnValue("saveChboxUseFireWall", LORVATRO.Var.SharedVariables.WorkingDirectory))
        Catch
            _saveChboxUseFireWall = False
        End Try

        ' The saved proxy password goes through makeCode with Decrypt before it is handed to the
        ' helper.
        Dim dlgPass As String = LORVATRO.Secure.myCode.makeCode(LORVATRO.config.options.returnValue("savetxtproxyPass", LORVATRO.Var.SharedVariables.WorkingDirectory), LORVATRO.Secure.myCode.enm.Decrypt)

        Dim dlgHost As String = LORVATRO.config.options.returnValue("savetxtfireHost", LORVATRO.Var.SharedVariables.WorkingDirectory)
        Dim socketDialog As String = ""
        Dim HttpStatusCode As Integer = 0

        ' socketDialog is passed only to SendData. After SendFile it reaches the callback still
        ' empty.
        If Not pMethod = eMethod.ePUT Then
            RespXML = HTTP1.SendData(pUrl, pUserName, pPassword, pTimeOut, aLORVATRO_R, HttpMethod, pLORVATRO_H, pData, ok, pCertificateFile, pIsText, _saveChboxUseFireWall, dlgHost, dlgUser, dlgPass, socketDialog, HttpStatusCode)
            nChar = RespXML.Length
        Else
            RespXML = HTTP1.SendFile(pUrl, pUserName, pPassword, pTimeOut, aLORVATRO_R, HttpMethod, pLORVATRO_H, pFileName, ok, pCertificateFile, _saveChboxUseFireWall, dlgHost, dlgUser, dlgPass)
            nChar = RespXML.Length
        End If
        ' BeginInvoke returns at once. The nine arguments must match CallBackProtocol's parameters
        ' in order and type. The last slot carries socketDialog here but pHttpText in the GET
        ' methods.
        m_sender.BeginInvoke(CallBackMethod, RespXML, nChar, pCharSet, aLORVATRO_R, Nothing, Thread.CurrentThread.Name, pStartDate, pCreateNEw, socketDialog)
    End Sub

    ''' <summary>
    ''' Sends a request without a body through GetData. For OPTIONS or HEAD, the collected response
    ''' headers are appended to the text, since such replies carry little or no body.
    ''' </summary>
    Sub BeginProcessingGET()
        Dim RespXML As String = ""
        Dim nChar As Integer = 0
        System.Threading.Thread.CurrentThread.IsBackground = True
        Dim header As EPOXMLProtocolModuleSSL.HTTPheaders
        Dim HTTP1 As New HTTP
        Dim HttpMethod As String
        Dim ok As Boolean

        HttpMethod = pMethod.ToString.Substring(1)

        Dim dlgUser As String = LORVATRO.config.options.returnValue("savetxtproxyUser", LORVATRO.Var.SharedVariables.WorkingDirectory)
        Dim _saveChboxUseFireWall As Boolean
        Try
            _saveChboxUseFireWall = Convert.ToBoolean(LORVATRO.config.options.returnValue("saveChboxUseFireWall", LORVATRO.Var.SharedVariables.WorkingDirectory))
        Catch
            _saveChboxUseFireWall = False
        End Try

        Dim dlgPass As String = LORVATRO.Secure.myCode.makeCode(LORVATRO.config.options.returnValue("savetxtproxyPass", LORVATRO.Var.SharedVariables.WorkingDirectory), LORVATRO.Secure.myCode.enm.Decrypt)

        Dim dlgHost As String = LORVATRO.config.options.returnValue("savetxtfireHost", LORVATRO.Var.SharedVariables.WorkingDirectory)

        RespXML = HTTP1.GetData(pUrl, pUserName, pPassword, pTimeOut, aLORVATRO_R, HttpMethod, pLORVATRO_H, ok, pCertificateFile, _saveChboxUseFireWall, dlgHost, dlgUser, dlgPass)
        ' nChar is taken before the headers are appended, so it counts the body only. A
        ' 40-character body followed by one "Allow : GET" line still reports 40.
        nChar = RespXML.Length
        If pMethod = eMethod.eOPTIONS Or pMethod = eMethod.eHEAD Then
            For c As Integer = 0 To aLORVATRO_R.Count - 1
                header = aLORVATRO_R(c)
                RespXML = RespXML & header.Name & " : " & header.Value & vbCrLf
            Next

        End If
        m_sender.BeginInvoke(CallBackMethod, RespXML, nChar, pCharSet, aLORVATRO_R, Nothing, Thread.CurrentThread.Name, pStartDate, pCreateNEw, pHttpText)

    End Sub

    ''' <summary>
    ''' Follows the SendData branch of BeginProcessingPOST without the PUT split, so pData is sent
    ''' whatever pMethod is.
    ''' </summary>
    Sub BeginProcessingPOSTftp()
        Dim RespXML As String = ""
        Dim nChar As Integer = 0
        System.Threading.Thread.CurrentThread.IsBackground = True

        Dim HttpMethod As String
        Dim ok As Boolean
        Dim HTTP1 As New HTTP

        HttpMethod = pMethod.ToString.Substring(1)

        Dim dlgUser As String = LORVATRO.config.options.returnValue("savetxtproxyUser", LORVATRO.Var.SharedVariables.WorkingDirectory)
        Dim _saveChboxUseFireWall As Boolean
        Try
            _saveChboxUseFireWall = Convert.ToBoolean(LORVATRO.config.options.returnValue("saveChboxUseFireWall", LORVATRO.Var.SharedVariables.WorkingDirectory))
        Catch
            _saveChboxUseFireWall = False
        End Try

        Dim dlgPass As String = LORVATRO.config.options.returnValue("savetxtproxyPass", LORVATRO.Var.SharedVariables.WorkingDirectory)

        Dim dlgHost As String = LORVATRO.config.options.returnValue("savetxtfireHost", LORVATRO.Var.SharedVariables.WorkingDirectory)

        Dim socketDialog As String = ""
        Dim HttpStatusCode As Integer = 0

        RespXML = HTTP1.SendData(pUrl, pUserName, pPassword, pTimeOut, aLORVATRO_R, HttpMethod, pLORVATRO_H, pData, ok, pCertificateFile, pIsText, _saveChboxUseFireWall, dlgHost, dlgUser, dlgPass, socketDialog, HttpStatusCode)
        nChar = RespXML.Length
        m_sender.BeginInvoke(CallBackMethod, RespXML, nChar, pCharSet, aLORVATRO_R, Nothing, Thread.CurrentThread.Name, pStartDate, pCreateNEw, socketDialog)
    End Sub

    ''' <summary>
    ''' Lists an FTP directory rather than transferring a file. The path comes from pUrl, and the
    ''' entries are joined one per line. Any failure returns the error text with ok set to False.
    ''' </summary>
    Sub BeginProcessingGETftp()
        Dim RespXML As String = ""
        Dim nChar As Integer = 0
        Dim ok As Boolean
        Dim ftpUri As System.Uri
        System.Threading.Thread.CurrentThread.IsBackground = True
        Dim i As Integer
        Try
            ' An invalid pUrl throws here, and its error reaches the form as the listing.
            ftpUri = New System.Uri(pUrl)
            Dim path As String = ftpUri.AbsolutePath

            If (Not ftpUri.Segments(ftpUri.Segments.Length - 1).IndexOf(".") = -1) Then
                path = ""
                For i = 0 To ftpUri.Segments.Length - 2
                    path = path + ftpUri.Segments(i)
                Next i
            Else
                ' Otherwise the path names a directory and gets a trailing slash, so /pub becomes
                ' /pub/ and a bare host gives /.
                If (Not path.EndsWith("/")) Then
                    path = path + "/"
                End If

            End If
            ' Only the scheme and host are rebuilt, so a port or user info in pUrl does not reach
            ' the client.
            Dim ftp As New LORVATRO.XMLProtocolModule.FTPclient("ftp://" + ftpUri.Host, pUserName, pPassword)
            Dim aItems As List(Of String) = ftp.ListDirectory(path)
            RespXML = ""

            ' Each entry is followed by CRLF, so the entries a and b give "a", CRLF, "b", CRLF,
            ' and nChar is 6. An empty listing gives "" and 0.
            For Each item As String In aItems
                RespXML = RespXML + item
                RespXML = RespXML + vbCrLf
            Next
            nChar = RespXML.Length
            ok = True
        Catch
            RespXML = Err.Description
            ok = False

        End Try
        ' On failure nChar is still 0, while RespXML holds the error text.
        m_sender.BeginInvoke(CallBackMethod, RespXML, nChar, pCharSet, aLORVATRO_R, Nothing, Thread.CurrentThread.Name, pStartDate, pCreateNEw, pHttpText)

    End Sub

End Class
