Imports System.IO
Imports System.Linq
Imports System.Net
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports LORVATRO.Var

' Drives the program as a user does: the main form on a fresh working folder, its handlers, the dialogs they
' open, and a web service on 127.0.0.1.
Friend Module Driver

    Friend Function NewFolder() As String
        Dim d = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(d)
        Return d
    End Function

    ' A new working folder with its config and XML folders, as the program has them.
    Friend Function NewWorkingDirectory() As String
        Dim wd = NewFolder()
        Directory.CreateDirectory(wd & "config")
        Directory.CreateDirectory(wd & "XML")
        SharedVariables.WorkingDirectory = wd
        Return wd
    End Function

    ' Starts the main form. The editor's events are Shared: a main form of an earlier test must not hear them.
    Friend Function Start() As XMLTransmitter.frmMain
        For Each name In {"textChanged", "xsltChanged", "openXMLEditor"}
            GetType(LORVATRO.UI.EPOrichtextBoxXML2).GetField(name, BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, Nothing)
        Next
        Dim f As New XMLTransmitter.frmMain
        f.Show()
        Pump(Function() False, 0.3)
        Return f
    End Function

    ' Pumps messages until the condition holds or the time is up; returns the condition.
    Friend Function Pump(ByVal done As Func(Of Boolean), Optional ByVal seconds As Double = 15) As Boolean
        Dim until = DateTime.Now.AddSeconds(seconds)
        Do
            Application.DoEvents()
            If done() Then Return True
            Thread.Sleep(10)
        Loop While DateTime.Now < until
        Return done()
    End Function

    ' Runs a handler as its button or menu item does. Each dialog or message box it opens goes to answer
    ' (by default it is closed with OK, and Yes for a question).
    Friend Sub Run(ByVal target As Object, ByVal handler As String, Optional ByVal answer As Action(Of Form) = Nothing)
        Dim known = Application.OpenForms.Cast(Of Form)().ToList()
        Dim t As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each o In Application.OpenForms.Cast(Of Form)().Except(known).ToList()
                                   known.Add(o)
                                   If answer IsNot Nothing Then answer(o) Else o.DialogResult = If(o.GetType().Name.Contains("MessageBox"), DialogResult.Yes, DialogResult.OK)
                               Next
                           End Sub
        t.Start()
        Try
            Dim m = target.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
            m.Invoke(target, If(m.GetParameters().Length = 0, Nothing, {target, EventArgs.Empty}))
        Finally
            t.Stop()
        End Try
    End Sub

    ' A web service on 127.0.0.1: each request is kept in Requests and answered by respond.
    Friend Class Service
        Implements IDisposable
        Public ReadOnly Url As String
        Public ReadOnly Requests As New List(Of String)
        Private ReadOnly listener As New HttpListener

        Public Sub New(ByVal respond As Func(Of HttpListenerContext, String, String))
            Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
            probe.Start()
            Url = "http://127.0.0.1:" & CType(probe.LocalEndpoint, IPEndPoint).Port & "/"
            probe.Stop()
            listener.Prefixes.Add(Url)
            listener.Start()
            Dim worker As New Thread(Sub()
                                         While listener.IsListening
                                             Try
                                                 Dim c = listener.GetContext()
                                                 Dim body = New StreamReader(c.Request.InputStream).ReadToEnd()
                                                 Dim head = c.Request.HttpMethod & " " & c.Request.RawUrl & vbLf & String.Join(vbLf, c.Request.Headers.AllKeys.Select(Function(k) k & ": " & c.Request.Headers(k))) & vbLf & vbLf & body
                                                 SyncLock Requests : Requests.Add(head) : End SyncLock
                                                 Dim answer = Text.Encoding.UTF8.GetBytes(respond(c, body))
                                                 c.Response.OutputStream.Write(answer, 0, answer.Length)
                                                 c.Response.Close()
                                             Catch
                                             End Try
                                         End While
                                     End Sub) With {.IsBackground = True}
            worker.Start()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            listener.Stop()
            listener.Close()
        End Sub
    End Class

End Module
