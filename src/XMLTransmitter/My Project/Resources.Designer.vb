Option Strict Off
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' The images of My Project\Resources.resx.
    ''' </summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("XMLTransmitter.Resources", GetType(Resources).Assembly)
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property EPOXMLConnector1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("EPOXMLConnector1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property XMLTransmitterPROAdvertisment1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("XMLTransmitterPROAdvertisment1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property EPOPDFMerge1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("EPOPDFMerge1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ProgressIndicator2() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ProgressIndicator2"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property logoLORVATROConsulting1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("logoLORVATROConsulting1"), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
