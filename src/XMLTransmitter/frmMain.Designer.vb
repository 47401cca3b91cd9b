Partial Class frmMain
    Inherits LORVATRO.UI.frmUImain

    Private components As System.ComponentModel.IContainer
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    Friend WithEvents prBar As System.Windows.Forms.ProgressBar
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents lstInfo As System.Windows.Forms.ListView
    Friend WithEvents comMethod As System.Windows.Forms.ComboBox
    Friend WithEvents numRepeat As LORVATRO.UI.EPOtextbox
    Friend WithEvents lblRepeat As LORVATRO.UI.EPOlabel
    Friend WithEvents colSend As System.Windows.Forms.ColumnHeader
    Friend WithEvents colReceived As System.Windows.Forms.ColumnHeader
    Friend WithEvents colDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents colResponse As System.Windows.Forms.ColumnHeader
    Friend WithEvents colDiff As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnBlankLeft As LORVATRO.UI.EPObutton
    Friend WithEvents EpObutton2 As LORVATRO.UI.EPObutton
    Friend WithEvents btnDeleteSend As LORVATRO.UI.EPObutton
    Friend WithEvents btnDeleteReceived As LORVATRO.UI.EPObutton
    Friend WithEvents lblCertificate As LORVATRO.UI.EPOlabel
    Friend WithEvents txtCertificate As LORVATRO.UI.LORVATROFind
    Friend WithEvents lblHeaders As System.Windows.Forms.LinkLabel
    Friend WithEvents lblConfigFile As LORVATRO.UI.EPOlabel
    Friend WithEvents txtConfigurationFile As System.Windows.Forms.TextBox
    Friend WithEvents tab__0 As LORVATRO.UI.EPOtabPage
    Friend WithEvents ContextMenuClear As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ClientSideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ServerSideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddXMLFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveProgramLogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents POSTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents POSTAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GETToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ClearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ModifySendHeadersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
