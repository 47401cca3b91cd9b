Option Strict Off
Option Explicit On

Namespace My

    ''' <summary>
    ''' The start: XMLTransmitter.exe [configuration-file [request-file]]
    ''' </summary>
    Partial Friend Class MyApplication

        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            If Me.CommandLineArgs.Count > 0 Then LORVATRO.Var.SharedVariables.ConfigFile = Me.CommandLineArgs(0)
            If Me.CommandLineArgs.Count > 1 Then LORVATRO.Var.SharedVariables.SendFile = Me.CommandLineArgs(1)
            Me.MainForm = New Global.XMLTransmitter.frmMain
        End Sub

    End Class

End Namespace
