''' <summary>
''' Holds three strings attached to a tab through its Tag: a display name, a file name and a config
''' file name, each starting empty. The WSDL-from-request handler casts the selected send tab's Tag
''' to this class and reads FileName to load the request file.
''' </summary>
Public Class TagControlClass
    Private pFileName As String = ""
    Private pFileNameConfig As String = ""
    Private pDisplayName As String = ""

    Public Property DisplayName() As String
        Get
            Return Me.pDisplayName
        End Get
        Set(ByVal Value As String)
            Me.pDisplayName = Value
        End Set
    End Property
    Public Property FileName() As String
        Get
            Return Me.pFileName
        End Get
        Set(ByVal Value As String)
            Me.pFileName = Value
        End Set
    End Property

    Public Property FileNameConfig() As String
        Get
            Return Me.pFileNameConfig
        End Get
        Set(ByVal Value As String)
            Me.pFileNameConfig = Value
        End Set
    End Property

End Class
