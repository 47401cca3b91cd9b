Partial Class frmMain
    Inherits LORVATRO.UI.frmUImain

    Friend WithEvents txtURL As LORVATRO.UI.EPOcombobox
    Friend WithEvents MenuItem28 As LORVATRO.UI.lorvatroItem1
    Friend WithEvents tabControlReceived As LORVATRO.UI.LORVATROTabControl
    Friend WithEvents MenuItem19 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents btnMore As LORVATRO.UI.EPObutton
    Friend WithEvents MenuItem3 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents btnSaveSend As LORVATRO.UI.EPObutton
    Friend WithEvents btnSaveReceived As LORVATRO.UI.EPObutton
    Friend WithEvents MenuItem16 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem32 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents ttLORVATRO As System.Windows.Forms.ToolTip
    Friend WithEvents MenuItem33 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem4 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem15 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem26 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem2 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem31 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents txtUsername As LORVATRO.UI.EPOtextbox
    Friend WithEvents MenuItem34 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents menuBegin As LORVATRO.UI.LorvatroItemStart
    Friend WithEvents menuStop1 As LORVATRO.UI.LorvaTroItemEnd
    Friend WithEvents btnGet As LORVATRO.UI.EPObutton
    Friend WithEvents btnSaveConfig As LORVATRO.UI.EPObutton
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents rtxtSendHttpHeader As LORVATRO.UI.EPOgrid
    Friend WithEvents DataGridTableStyle2 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents rtxtReceivedHttpHeader As LORVATRO.UI.EPOgrid
    Friend WithEvents MenuItem37 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem38 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents btnView As LORVATRO.UI.EPObutton
    Friend WithEvents btnImportWSDL As LORVATRO.UI.EPObutton
    Friend WithEvents Timer1 As System.Timers.Timer
    Friend WithEvents MenuItem40 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents btnConnect As LORVATRO.UI.EPObutton
    Friend WithEvents cmnuURL As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem43 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem44 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents tabControlSend As LORVATRO.UI.LORVATROTabControl
    Friend WithEvents LorvatroRichtextBox2 As LORVATRO.UI.EPOrichtextBoxXML2
    Friend WithEvents MenuItem49 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents btnClear As LORVATRO.UI.EPObutton
    Friend WithEvents btnCloseXML As LORVATRO.UI.EPObutton
    Friend WithEvents numTimeout As LORVATRO.UI.EPOtextbox
    Friend WithEvents numPort As LORVATRO.UI.EPOtextbox
End Class
