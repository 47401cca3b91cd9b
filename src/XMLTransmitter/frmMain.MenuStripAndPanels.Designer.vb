Partial Class frmMain
    Inherits LORVATRO.UI.frmUImain

    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImportWSDLFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BlankPageOnLeftSideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BlankPageOnRightSideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClientSideToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ServeSideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DefaultSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TemplatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HTTPStatusCodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SendFeedbackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LicenseAgreementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EnterLicenseCodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RequestActivationCodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnterActivationCodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HelpToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnStyleSheet As LORVATRO.UI.EPObutton
    Friend WithEvents btnStyleSheetReceived As LORVATRO.UI.EPObutton
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectedClientTabToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowHideXSLTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectedServerTabToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowHideXSLTToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents EpOlabel2 As LORVATRO.UI.EPOlabel
    Friend WithEvents txtCurrentFile As System.Windows.Forms.TextBox
    Friend WithEvents received_tab__0 As System.Windows.Forms.TabPage
    Friend WithEvents btnPost As LORVATRO.UI.EPObutton

    Friend WithEvents pictFirst As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents SplitContainerMain As System.Windows.Forms.SplitContainer
    Friend WithEvents lblAdvert As System.Windows.Forms.LinkLabel
    Friend WithEvents cmnuitemLog As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents itemLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents colRank As System.Windows.Forms.ColumnHeader
End Class
