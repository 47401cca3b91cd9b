Partial Public Class frmMain
    Inherits LORVATRO.UI.frmUImain

    Friend WithEvents btnCreateWSDL As LORVATRO.UI.EPObutton
    Friend WithEvents toolCreateWSDLfile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnOpenResponse As LORVATRO.UI.EPObutton
    Friend WithEvents ContextMenuPost As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents menuPost As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuPostAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuCreateWSDL As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItemCreateWSDL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuGet As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuGet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuGetCreateWSDL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStripImportWSDL As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItemWSDLImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemResponse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EPOXMLConnectorEXCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateWSDLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateWSDLFromEXCXmlResponseGETToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateWSDLFromEXCXmlResponsePOSTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnOpenRequest As LORVATRO.UI.EPObutton
    Friend WithEvents PictureBoxLORVATRO As System.Windows.Forms.PictureBox
    Friend WithEvents EpOlabelProgram As LORVATRO.UI.EPOlabel
    Friend WithEvents ComboBoxOpenResponseIn As System.Windows.Forms.ComboBox
    Friend WithEvents btnValidateXMLRequest As LORVATRO.UI.EPObutton
    Friend WithEvents btnValidateXMLResponse As LORVATRO.UI.EPObutton
    Friend WithEvents labelOtherMethods As LORVATRO.UI.EPOlabel
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents rtxtSendRequest As System.Windows.Forms.TextBox
    Friend WithEvents rtxReceivedRequest As System.Windows.Forms.TextBox
    Friend WithEvents btnFormating As LORVATRO.UI.EPObutton
    Friend WithEvents EpObutton1 As LORVATRO.UI.EPObutton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents CreateCustomSpecificWSDLFromEXCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemXSD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnEXC As LORVATRO.UI.EPObutton
    Friend WithEvents ContextMenuEXC As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItemCreateWSDLfromEXC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EXCIntegrationWizardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripCreateWSDLfromResponse As System.Windows.Forms.ToolStripMenuItem

End Class
