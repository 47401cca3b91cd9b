Partial Public Class frmMain
    Inherits LORVATRO.UI.frmUImain
#Region " Designer "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ttLORVATRO = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnConnect = New LORVATRO.UI.EPObutton()
        Me.btnMore = New LORVATRO.UI.EPObutton()
        Me.btnCreateWSDL = New LORVATRO.UI.EPObutton()
        Me.btnFormating = New LORVATRO.UI.EPObutton()
        Me.btnValidateXMLRequest = New LORVATRO.UI.EPObutton()
        Me.btnOpenRequest = New LORVATRO.UI.EPObutton()
        Me.btnStyleSheet = New LORVATRO.UI.EPObutton()
        Me.btnDeleteSend = New LORVATRO.UI.EPObutton()
        Me.btnBlankLeft = New LORVATRO.UI.EPObutton()
        Me.btnSaveAS = New LORVATRO.UI.EPObutton()
        Me.btnSaveSend = New LORVATRO.UI.EPObutton()
        Me.EpObutton1 = New LORVATRO.UI.EPObutton()
        Me.btnValidateXMLResponse = New LORVATRO.UI.EPObutton()
        Me.btnOpenResponse = New LORVATRO.UI.EPObutton()
        Me.btnStyleSheetReceived = New LORVATRO.UI.EPObutton()
        Me.btnDeleteReceived = New LORVATRO.UI.EPObutton()
        Me.EpObutton2 = New LORVATRO.UI.EPObutton()
        Me.btnSaveReceived = New LORVATRO.UI.EPObutton()
        Me.btnView = New LORVATRO.UI.EPObutton()
        Me.btnOpenConfig = New LORVATRO.UI.EPObutton()
        Me.btnSaveConfig = New LORVATRO.UI.EPObutton()
        Me.btnClear = New LORVATRO.UI.EPObutton()
        Me.btnGet = New LORVATRO.UI.EPObutton()
        Me.btnPost = New LORVATRO.UI.EPObutton()
        Me.btnEXC = New LORVATRO.UI.EPObutton()
        Me.ContextMenuClear = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ClientSideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ServerSideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuURL = New System.Windows.Forms.ContextMenu()
        Me.MenuItem43 = New System.Windows.Forms.MenuItem()
        Me.Timer1 = New System.Timers.Timer()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.tabControlSend = New LORVATRO.UI.LORVATROTabControl()
        Me.tab__0 = New LORVATRO.UI.EPOtabPage()
        Me.rtxtSendRequest = New System.Windows.Forms.TextBox()
        Me.lblSend = New LORVATRO.UI.EPOlabel()
        Me.ComboBoxOpenResponseIn = New System.Windows.Forms.ComboBox()
        Me.EpOlabelProgram = New LORVATRO.UI.EPOlabel()
        Me.lblReceived = New LORVATRO.UI.EPOlabel()
        Me.tabControlReceived = New LORVATRO.UI.LORVATROTabControl()
        Me.received_tab__0 = New System.Windows.Forms.TabPage()
        Me.rtxReceivedRequest = New System.Windows.Forms.TextBox()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.lblHeaders = New System.Windows.Forms.LinkLabel()
        Me.rtxtSendHttpHeader = New LORVATRO.UI.EPOgrid()
        Me.rtxtReceivedHttpHeader = New LORVATRO.UI.EPOgrid()
        Me.lstInfo = New System.Windows.Forms.ListView()
        Me.colRank = New System.Windows.Forms.ColumnHeader()
        Me.colSend = New System.Windows.Forms.ColumnHeader()
        Me.colReceived = New System.Windows.Forms.ColumnHeader()
        Me.colDiff = New System.Windows.Forms.ColumnHeader()
        Me.colDescription = New System.Windows.Forms.ColumnHeader()
        Me.colResponse = New System.Windows.Forms.ColumnHeader()
        Me.cmnuitemLog = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.itemLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.comMethod = New System.Windows.Forms.ComboBox()
        Me.prBar = New System.Windows.Forms.ProgressBar()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.txtConfigurationFile = New System.Windows.Forms.TextBox()
        Me.lblConfigFile = New LORVATRO.UI.EPOlabel()
        Me.txtCertificate = New LORVATRO.UI.LORVATROFind()
        Me.lblCertificate = New LORVATRO.UI.EPOlabel()
        Me.numRepeat = New LORVATRO.UI.EPOtextbox()
        Me.lblRepeat = New LORVATRO.UI.EPOlabel()
        Me.numTimeout = New LORVATRO.UI.EPOtextbox()
        Me.numPort = New LORVATRO.UI.EPOtextbox()
        Me.txtUsername = New LORVATRO.UI.EPOtextbox()
        Me.txtURL = New LORVATRO.UI.EPOcombobox()
        Me.txtPassword = New LORVATRO.UI.EPOtextbox()
        Me.lblTimeout = New LORVATRO.UI.EPOlabel()
        Me.lblPort = New LORVATRO.UI.EPOlabel()
        Me.Label2 = New LORVATRO.UI.EPOlabel()
        Me.Label1 = New LORVATRO.UI.EPOlabel()
        Me.lblURL = New LORVATRO.UI.EPOlabel()
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle()
        Me.MenuMain = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddXMLFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveProgramLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.POSTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.POSTAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GETToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ClearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClientSideToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ServeSideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ModifySendHeadersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImportWSDLFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolCreateWSDLfile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.BlankPageOnLeftSideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BlankPageOnRightSideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectedClientTabToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowHideXSLTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectedServerTabToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowHideXSLTToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripSeparator()
        Me.EPOXMLConnectorEXCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateWSDLFromEXCXmlResponseGETToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateWSDLFromEXCXmlResponsePOSTToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateWSDLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateCustomSpecificWSDLFromEXCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EXCIntegrationWizardToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomWSDLCreationToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TalvozoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateTMIWSDLFromEXCToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateTMIWSDLGETToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefaultSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.TemplatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HTTPStatusCodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SendFeedbackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LicenseAgreementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator()
        Me.EnterLicenseCodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RequestActivationCodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnterActivationCodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator()
        Me.HelpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EpOlabel2 = New LORVATRO.UI.EPOlabel()
        Me.txtCurrentFile = New System.Windows.Forms.TextBox()
        Me.SplitContainerMain = New System.Windows.Forms.SplitContainer()
        Me.lblAdvert = New System.Windows.Forms.LinkLabel()
        Me.pictFirst = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.labelOtherMethods = New LORVATRO.UI.EPOlabel()
        Me.btnImportWSDL = New LORVATRO.UI.EPObutton()
        Me.ContextMenuPost = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuPost = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuPostAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuCreateWSDL = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItemCreateWSDL = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemXSD = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuGet = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuGet = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuGetCreateWSDL = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStripImportWSDL = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItemWSDLImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemResponse = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBoxLORVATRO = New System.Windows.Forms.PictureBox()
        Me.ContextMenuEXC = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItemCreateWSDLfromEXC = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemCreateWSDLfromEXCXSD = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripCreateWSDLfromResponse = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EXCIntegrationWizardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomWSDLCreationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TalvoZoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateTMIWSDLFromEXCToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreateTMIWSDLresponseTabToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuClear.SuspendLayout()
        CType(Me.Timer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.tabControlSend.SuspendLayout()
        Me.tab__0.SuspendLayout()
        Me.tabControlReceived.SuspendLayout()
        Me.received_tab__0.SuspendLayout()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        CType(Me.rtxtSendHttpHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rtxtReceivedHttpHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmnuitemLog.SuspendLayout()
        Me.MenuMain.SuspendLayout()
        Me.SplitContainerMain.Panel1.SuspendLayout()
        Me.SplitContainerMain.Panel2.SuspendLayout()
        Me.SplitContainerMain.SuspendLayout()
        CType(Me.pictFirst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuPost.SuspendLayout()
        Me.ContextMenuCreateWSDL.SuspendLayout()
        Me.ContextMenuGet.SuspendLayout()
        Me.ContextMenuStripImportWSDL.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxLORVATRO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuEXC.SuspendLayout()
        Me.SuspendLayout()
        'ttLORVATRO
        Me.ttLORVATRO.IsBalloon = True
        Me.ttLORVATRO.ShowAlways = True
        'btnConnect
        Me.btnConnect.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnConnect.Caption = "Connect"
        Me.btnConnect.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnConnect.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnConnect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnConnect.Image = Nothing
        Me.btnConnect.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnConnect.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnConnect.Info = Nothing
        Me.btnConnect.Location = New System.Drawing.Point(105, 4)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Ratio = 25
        Me.btnConnect.RectangleTextBox = False
        Me.btnConnect.Size = New System.Drawing.Size(19, 23)
        Me.btnConnect.TabIndex = 52
        Me.btnConnect.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttLORVATRO.SetToolTip(Me.btnConnect, "Modify headers")
        Me.btnConnect.UseBackColorSame = False
        Me.btnConnect.UseRectangle = True
        Me.btnConnect.useResolution = False
        Me.btnConnect.Visible = False
        'btnMore
        Me.btnMore.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnMore.Caption = "<<"
        Me.btnMore.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnMore.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnMore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMore.Image = Nothing
        Me.btnMore.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnMore.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnMore.Info = Nothing
        Me.btnMore.Location = New System.Drawing.Point(636, 33)
        Me.btnMore.Name = "btnMore"
        Me.btnMore.Ratio = 25
        Me.btnMore.RectangleTextBox = False
        Me.btnMore.Size = New System.Drawing.Size(40, 23)
        Me.btnMore.TabIndex = 24
        Me.btnMore.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttLORVATRO.SetToolTip(Me.btnMore, "Show / Hide other HTTP request parameters")
        Me.btnMore.UseBackColorSame = False
        Me.btnMore.UseRectangle = True
        Me.btnMore.useResolution = False
        'btnCreateWSDL
        Me.btnCreateWSDL.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnCreateWSDL.Caption = "    Create WSDL"
        Me.btnCreateWSDL.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnCreateWSDL.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnCreateWSDL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCreateWSDL.Image = CType(resources.GetObject("btnCreateWSDL.Image"), System.Drawing.Image)
        Me.btnCreateWSDL.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCreateWSDL.ImageAlingMy = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCreateWSDL.Info = "Create WSDL from current URI/request/response instance"
        Me.btnCreateWSDL.Location = New System.Drawing.Point(126, 60)
        Me.btnCreateWSDL.Name = "btnCreateWSDL"
        Me.btnCreateWSDL.Ratio = 25
        Me.btnCreateWSDL.RectangleTextBox = False
        Me.btnCreateWSDL.Size = New System.Drawing.Size(108, 23)
        Me.btnCreateWSDL.TabIndex = 91
        Me.btnCreateWSDL.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttLORVATRO.SetToolTip(Me.btnCreateWSDL, "Create WSDL file from the definition ( request, response)")
        Me.btnCreateWSDL.UseBackColorSame = False
        Me.btnCreateWSDL.UseRectangle = True
        Me.btnCreateWSDL.useResolution = False
        'btnFormating
        Me.btnFormating.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnFormating.Caption = Nothing
        Me.btnFormating.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnFormating.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnFormating.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFormating.Image = CType(resources.GetObject("btnFormating.Image"), System.Drawing.Image)
        Me.btnFormating.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnFormating.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnFormating.Info = "Indenting Format"
        Me.btnFormating.Location = New System.Drawing.Point(224, 4)
        Me.btnFormating.Name = "btnFormating"
        Me.btnFormating.Ratio = 25
        Me.btnFormating.RectangleTextBox = False
        Me.btnFormating.Size = New System.Drawing.Size(35, 23)
        Me.btnFormating.TabIndex = 94
        Me.btnFormating.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttLORVATRO.SetToolTip(Me.btnFormating, "Validate XML")
        Me.btnFormating.UseBackColorSame = False
        Me.btnFormating.UseRectangle = True
        Me.btnFormating.useResolution = False
        'btnValidateXMLRequest
        Me.btnValidateXMLRequest.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnValidateXMLRequest.Caption = Nothing
        Me.btnValidateXMLRequest.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnValidateXMLRequest.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnValidateXMLRequest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnValidateXMLRequest.Image = CType(resources.GetObject("btnValidateXMLRequest.Image"), System.Drawing.Image)
        Me.btnValidateXMLRequest.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnValidateXMLRequest.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnValidateXMLRequest.Info = "Validate XML"
        Me.btnValidateXMLRequest.Location = New System.Drawing.Point(262, 4)
        Me.btnValidateXMLRequest.Name = "btnValidateXMLRequest"
        Me.btnValidateXMLRequest.Ratio = 25
        Me.btnValidateXMLRequest.RectangleTextBox = False
        Me.btnValidateXMLRequest.Size = New System.Drawing.Size(35, 23)
        Me.btnValidateXMLRequest.TabIndex = 93
        Me.btnValidateXMLRequest.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttLORVATRO.SetToolTip(Me.btnValidateXMLRequest, "Validate XML")
        Me.btnValidateXMLRequest.UseBackColorSame = False
        Me.btnValidateXMLRequest.UseRectangle = True
        Me.btnValidateXMLRequest.useResolution = False
        'btnOpenRequest
        Me.btnOpenRequest.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnOpenRequest.Caption = Nothing
        Me.btnOpenRequest.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnOpenRequest.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnOpenRequest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpenRequest.Image = CType(resources.GetObject("btnOpenRequest.Image"), System.Drawing.Image)
        Me.btnOpenRequest.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnOpenRequest.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnOpenRequest.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.btnOpenRequest.Info = "Add XML file (client request)"
        Me.btnOpenRequest.Location = New System.Drawing.Point(72, 4)
        Me.btnOpenRequest.Name = "btnOpenRequest"
        Me.btnOpenRequest.Ratio = 25
        Me.btnOpenRequest.RectangleTextBox = False
        Me.btnOpenRequest.Size = New System.Drawing.Size(35, 23)
        Me.btnOpenRequest.TabIndex = 92
        Me.btnOpenRequest.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttLORVATRO.SetToolTip(Me.btnOpenRequest, "Save selected XML files")
        Me.btnOpenRequest.UseBackColorSame = False
        Me.btnOpenRequest.UseRectangle = True
        Me.btnOpenRequest.useResolution = False
        'btnStyleSheet
        Me.btnStyleSheet.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnStyleSheet.Caption = Nothing
        Me.btnStyleSheet.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnStyleSheet.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnStyleSheet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStyleSheet.Image = CType(resources.GetObject("btnStyleSheet.Image"), System.Drawing.Image)
        Me.btnStyleSheet.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnStyleSheet.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnStyleSheet.Info = "Show/ hide XSTL"
        Me.btnStyleSheet.Location = New System.Drawing.Point(300, 4)
        Me.btnStyleSheet.Name = "btnStyleSheet"
        Me.btnStyleSheet.Ratio = 25
        Me.btnStyleSheet.RectangleTextBox = False
        Me.btnStyleSheet.Size = New System.Drawing.Size(35, 23)
        Me.btnStyleSheet.TabIndex = 71
        Me.btnStyleSheet.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttLORVATRO.SetToolTip(Me.btnStyleSheet, "Save selected XML files")
        Me.btnStyleSheet.UseBackColorSame = False
        Me.btnStyleSheet.UseRectangle = True
        Me.btnStyleSheet.useResolution = False
        'btnDeleteSend
        Me.btnDeleteSend.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnDeleteSend.Caption = Nothing
        Me.btnDeleteSend.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnDeleteSend.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnDeleteSend.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteSend.Image = CType(resources.GetObject("btnDeleteSend.Image"), System.Drawing.Image)
        Me.btnDeleteSend.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnDeleteSend.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnDeleteSend.Info = "Delete selected tab"
        Me.btnDeleteSend.Location = New System.Drawing.Point(338, 4)
        Me.btnDeleteSend.Name = "btnDeleteSend"
        Me.btnDeleteSend.Ratio = 25
        Me.btnDeleteSend.RectangleTextBox = False
        Me.btnDeleteSend.Size = New System.Drawing.Size(35, 23)
        Me.btnDeleteSend.TabIndex = 70
        Me.btnDeleteSend.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttLORVATRO.SetToolTip(Me.btnDeleteSend, "Save selected XML files")
        Me.btnDeleteSend.UseBackColorSame = False
        Me.btnDeleteSend.UseRectangle = True
        Me.btnDeleteSend.useResolution = False
        'btnBlankLeft
        Me.btnBlankLeft.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnBlankLeft.Caption = Nothing
        Me.btnBlankLeft.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnBlankLeft.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnBlankLeft.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBlankLeft.Image = CType(resources.GetObject("btnBlankLeft.Image"), System.Drawing.Image)
        Me.btnBlankLeft.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnBlankLeft.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnBlankLeft.Info = "Add blank page on client side "
        Me.btnBlankLeft.Location = New System.Drawing.Point(186, 4)
        Me.btnBlankLeft.Name = "btnBlankLeft"
        Me.btnBlankLeft.Ratio = 25
        Me.btnBlankLeft.RectangleTextBox = False
        Me.btnBlankLeft.Size = New System.Drawing.Size(35, 23)
        Me.btnBlankLeft.TabIndex = 69
        Me.btnBlankLeft.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttLORVATRO.SetToolTip(Me.btnBlankLeft, "Save selected XML files")
        Me.btnBlankLeft.UseBackColorSame = False
        Me.btnBlankLeft.UseRectangle = True
        Me.btnBlankLeft.useResolution = False
        'btnSaveAS
        Me.btnSaveAS.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnSaveAS.Caption = Nothing
        Me.btnSaveAS.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnSaveAS.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnSaveAS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveAS.Image = CType(resources.GetObject("btnSaveAS.Image"), System.Drawing.Image)
        Me.btnSaveAS.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnSaveAS.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnSaveAS.Info = "Save as for selected tab"
        Me.btnSaveAS.Location = New System.Drawing.Point(148, 4)
        Me.btnSaveAS.Name = "btnSaveAS"
        Me.btnSaveAS.Ratio = 25
        Me.btnSaveAS.RectangleTextBox = False
        Me.btnSaveAS.Size = New System.Drawing.Size(35, 23)
        Me.btnSaveAS.TabIndex = 64
        Me.btnSaveAS.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttLORVATRO.SetToolTip(Me.btnSaveAS, "Save selected XML files")
        Me.btnSaveAS.UseBackColorSame = False
        Me.btnSaveAS.UseRectangle = True
        Me.btnSaveAS.useResolution = False
        'btnSaveSend
        Me.btnSaveSend.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnSaveSend.Caption = Nothing
        Me.btnSaveSend.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnSaveSend.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnSaveSend.Enabled = False
        Me.btnSaveSend.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveSend.Image = CType(resources.GetObject("btnSaveSend.Image"), System.Drawing.Image)
        Me.btnSaveSend.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnSaveSend.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnSaveSend.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.btnSaveSend.Info = "Save for selected tab"
        Me.btnSaveSend.Location = New System.Drawing.Point(110, 4)
        Me.btnSaveSend.Name = "btnSaveSend"
        Me.btnSaveSend.Ratio = 25
        Me.btnSaveSend.RectangleTextBox = False
        Me.btnSaveSend.Size = New System.Drawing.Size(35, 23)
        Me.btnSaveSend.TabIndex = 34
        Me.btnSaveSend.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttLORVATRO.SetToolTip(Me.btnSaveSend, "Save selected XML files")
        Me.btnSaveSend.UseBackColorSame = False
        Me.btnSaveSend.UseRectangle = True
        Me.btnSaveSend.useResolution = False
        'EpObutton1
        Me.EpObutton1.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.EpObutton1.Caption = Nothing
        Me.EpObutton1.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.EpObutton1.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.EpObutton1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.EpObutton1.Image = CType(resources.GetObject("EpObutton1.Image"), System.Drawing.Image)
        Me.EpObutton1.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.EpObutton1.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.EpObutton1.Info = "Indenting Format"
        Me.EpObutton1.Location = New System.Drawing.Point(186, 5)
        Me.EpObutton1.Name = "EpObutton1"
        Me.EpObutton1.Ratio = 25
        Me.EpObutton1.RectangleTextBox = False
        Me.EpObutton1.Size = New System.Drawing.Size(35, 23)
        Me.EpObutton1.TabIndex = 95
        Me.EpObutton1.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttLORVATRO.SetToolTip(Me.EpObutton1, "Validate XML")
        Me.EpObutton1.UseBackColorSame = False
        Me.EpObutton1.UseRectangle = True
        Me.EpObutton1.useResolution = False
        'btnValidateXMLResponse
        Me.btnValidateXMLResponse.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnValidateXMLResponse.Caption = Nothing
        Me.btnValidateXMLResponse.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnValidateXMLResponse.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnValidateXMLResponse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnValidateXMLResponse.Image = CType(resources.GetObject("btnValidateXMLResponse.Image"), System.Drawing.Image)
        Me.btnValidateXMLResponse.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnValidateXMLResponse.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnValidateXMLResponse.Info = "Validate XML"
        Me.btnValidateXMLResponse.Location = New System.Drawing.Point(223, 5)
        Me.btnValidateXMLResponse.Name = "btnValidateXMLResponse"
        Me.btnValidateXMLResponse.Ratio = 25
        Me.btnValidateXMLResponse.RectangleTextBox = False
        Me.btnValidateXMLResponse.Size = New System.Drawing.Size(35, 23)
        Me.btnValidateXMLResponse.TabIndex = 76
        Me.btnValidateXMLResponse.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttLORVATRO.SetToolTip(Me.btnValidateXMLResponse, "Validate XML")
        Me.btnValidateXMLResponse.UseBackColorSame = False
        Me.btnValidateXMLResponse.UseRectangle = True
        Me.btnValidateXMLResponse.useResolution = False
        'btnOpenResponse
        Me.btnOpenResponse.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnOpenResponse.Caption = Nothing
        Me.btnOpenResponse.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnOpenResponse.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnOpenResponse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpenResponse.Image = CType(resources.GetObject("btnOpenResponse.Image"), System.Drawing.Image)
        Me.btnOpenResponse.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnOpenResponse.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnOpenResponse.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.btnOpenResponse.Info = "Add XML file (server request)"
        Me.btnOpenResponse.Location = New System.Drawing.Point(75, 5)
        Me.btnOpenResponse.Name = "btnOpenResponse"
        Me.btnOpenResponse.Ratio = 25
        Me.btnOpenResponse.RectangleTextBox = False
        Me.btnOpenResponse.Size = New System.Drawing.Size(35, 23)
        Me.btnOpenResponse.TabIndex = 73
        Me.btnOpenResponse.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttLORVATRO.SetToolTip(Me.btnOpenResponse, "Save selected XML files")
        Me.btnOpenResponse.UseBackColorSame = False
        Me.btnOpenResponse.UseRectangle = True
        Me.btnOpenResponse.useResolution = False
        'btnStyleSheetReceived
        Me.btnStyleSheetReceived.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnStyleSheetReceived.Caption = Nothing
        Me.btnStyleSheetReceived.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnStyleSheetReceived.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnStyleSheetReceived.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStyleSheetReceived.Image = CType(resources.GetObject("btnStyleSheetReceived.Image"), System.Drawing.Image)
        Me.btnStyleSheetReceived.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnStyleSheetReceived.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnStyleSheetReceived.Info = "Show/ hide XSTL"
        Me.btnStyleSheetReceived.Location = New System.Drawing.Point(260, 5)
        Me.btnStyleSheetReceived.Name = "btnStyleSheetReceived"
        Me.btnStyleSheetReceived.Ratio = 25
        Me.btnStyleSheetReceived.RectangleTextBox = False
        Me.btnStyleSheetReceived.Size = New System.Drawing.Size(35, 23)
        Me.btnStyleSheetReceived.TabIndex = 72
        Me.btnStyleSheetReceived.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttLORVATRO.SetToolTip(Me.btnStyleSheetReceived, "Save selected XML files")
        Me.btnStyleSheetReceived.UseBackColorSame = False
        Me.btnStyleSheetReceived.UseRectangle = True
        Me.btnStyleSheetReceived.useResolution = False
        'btnDeleteReceived
        Me.btnDeleteReceived.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnDeleteReceived.Caption = Nothing
        Me.btnDeleteReceived.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnDeleteReceived.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnDeleteReceived.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteReceived.Image = CType(resources.GetObject("btnDeleteReceived.Image"), System.Drawing.Image)
        Me.btnDeleteReceived.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnDeleteReceived.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnDeleteReceived.Info = "Delete selected tab"
        Me.btnDeleteReceived.Location = New System.Drawing.Point(297, 5)
        Me.btnDeleteReceived.Name = "btnDeleteReceived"
        Me.btnDeleteReceived.Ratio = 25
        Me.btnDeleteReceived.RectangleTextBox = False
        Me.btnDeleteReceived.Size = New System.Drawing.Size(35, 23)
        Me.btnDeleteReceived.TabIndex = 68
        Me.btnDeleteReceived.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttLORVATRO.SetToolTip(Me.btnDeleteReceived, "Save response XML file ")
        Me.btnDeleteReceived.UseBackColorSame = False
        Me.btnDeleteReceived.UseRectangle = True
        Me.btnDeleteReceived.useResolution = False
        'EpObutton2
        Me.EpObutton2.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.EpObutton2.Caption = Nothing
        Me.EpObutton2.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.EpObutton2.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.EpObutton2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.EpObutton2.Image = CType(resources.GetObject("EpObutton2.Image"), System.Drawing.Image)
        Me.EpObutton2.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.EpObutton2.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.EpObutton2.Info = "Add blank page on server side "
        Me.EpObutton2.Location = New System.Drawing.Point(149, 5)
        Me.EpObutton2.Name = "EpObutton2"
        Me.EpObutton2.Ratio = 25
        Me.EpObutton2.RectangleTextBox = False
        Me.EpObutton2.Size = New System.Drawing.Size(35, 23)
        Me.EpObutton2.TabIndex = 67
        Me.EpObutton2.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttLORVATRO.SetToolTip(Me.EpObutton2, "Save response XML file ")
        Me.EpObutton2.UseBackColorSame = False
        Me.EpObutton2.UseRectangle = True
        Me.EpObutton2.useResolution = False
        'btnSaveReceived
        Me.btnSaveReceived.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnSaveReceived.Caption = Nothing
        Me.btnSaveReceived.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnSaveReceived.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnSaveReceived.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveReceived.Image = CType(resources.GetObject("btnSaveReceived.Image"), System.Drawing.Image)
        Me.btnSaveReceived.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnSaveReceived.ImageAlingMy = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnSaveReceived.Info = "Save as for selected tab"
        Me.btnSaveReceived.Location = New System.Drawing.Point(112, 5)
        Me.btnSaveReceived.Name = "btnSaveReceived"
        Me.btnSaveReceived.Ratio = 25
        Me.btnSaveReceived.RectangleTextBox = False
        Me.btnSaveReceived.Size = New System.Drawing.Size(35, 23)
        Me.btnSaveReceived.TabIndex = 35
        Me.btnSaveReceived.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttLORVATRO.SetToolTip(Me.btnSaveReceived, "Save response XML file ")
        Me.btnSaveReceived.UseBackColorSame = False
        Me.btnSaveReceived.UseRectangle = True
        Me.btnSaveReceived.useResolution = False
        'btnView
        Me.btnView.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnView.Caption = "Display"
        Me.btnView.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnView.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnView.Image = CType(resources.GetObject("btnView.Image"), System.Drawing.Image)
        Me.btnView.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnView.ImageAlingMy = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnView.Info = "Show / hide windows"
        Me.btnView.Location = New System.Drawing.Point(1075, 60)
        Me.btnView.Name = "btnView"
        Me.btnView.Ratio = 25
        Me.btnView.RectangleTextBox = False
        Me.btnView.Size = New System.Drawing.Size(90, 23)
        Me.btnView.TabIndex = 49
        Me.btnView.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttLORVATRO.SetToolTip(Me.btnView, "View")
        Me.btnView.UseBackColorSame = False
        Me.btnView.UseRectangle = True
        Me.btnView.useResolution = False
        'btnOpenConfig
        Me.btnOpenConfig.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnOpenConfig.Caption = "      Open Config"
        Me.btnOpenConfig.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnOpenConfig.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnOpenConfig.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpenConfig.Image = CType(resources.GetObject("btnOpenConfig.Image"), System.Drawing.Image)
        Me.btnOpenConfig.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOpenConfig.ImageAlingMy = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOpenConfig.Info = "Open a XML Transmitter configuration file containing a previously stored setup."
        Me.btnOpenConfig.Location = New System.Drawing.Point(241, 60)
        Me.btnOpenConfig.Name = "btnOpenConfig"
        Me.btnOpenConfig.Ratio = 25
        Me.btnOpenConfig.RectangleTextBox = False
        Me.btnOpenConfig.Size = New System.Drawing.Size(105, 23)
        Me.btnOpenConfig.TabIndex = 26
        Me.btnOpenConfig.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttLORVATRO.SetToolTip(Me.btnOpenConfig, "Open configuration with XML files to client side")
        Me.btnOpenConfig.UseBackColorSame = False
        Me.btnOpenConfig.UseRectangle = True
        Me.btnOpenConfig.useResolution = False
        'btnSaveConfig
        Me.btnSaveConfig.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnSaveConfig.Caption = "     Save Config"
        Me.btnSaveConfig.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnSaveConfig.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnSaveConfig.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveConfig.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSaveConfig.Image = CType(resources.GetObject("btnSaveConfig.Image"), System.Drawing.Image)
        Me.btnSaveConfig.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSaveConfig.ImageAlingMy = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSaveConfig.Info = "Save current XML Transmitter setup including URI, tabs etc."
        Me.btnSaveConfig.Location = New System.Drawing.Point(353, 60)
        Me.btnSaveConfig.Name = "btnSaveConfig"
        Me.btnSaveConfig.Ratio = 25
        Me.btnSaveConfig.RectangleTextBox = False
        Me.btnSaveConfig.Size = New System.Drawing.Size(105, 23)
        Me.btnSaveConfig.TabIndex = 28
        Me.btnSaveConfig.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttLORVATRO.SetToolTip(Me.btnSaveConfig, "Save all open XML files to configuration XML file")
        Me.btnSaveConfig.UseBackColorSame = False
        Me.btnSaveConfig.UseRectangle = True
        Me.btnSaveConfig.useResolution = False
        'btnClear
        Me.btnClear.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnClear.Caption = "    Clear"
        Me.btnClear.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnClear.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClear.ForeColor = System.Drawing.Color.Black
        Me.btnClear.Image = CType(resources.GetObject("btnClear.Image"), System.Drawing.Image)
        Me.btnClear.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClear.ImageAlingMy = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClear.Info = "Clear tabs and log"
        Me.btnClear.Location = New System.Drawing.Point(985, 60)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Ratio = 25
        Me.btnClear.RectangleTextBox = False
        Me.btnClear.Size = New System.Drawing.Size(80, 23)
        Me.btnClear.TabIndex = 33
        Me.btnClear.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttLORVATRO.SetToolTip(Me.btnClear, "Clear strings")
        Me.btnClear.UseBackColorSame = False
        Me.btnClear.UseRectangle = True
        Me.btnClear.useResolution = False
        'btnGet
        Me.btnGet.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnGet.Caption = " GET"
        Me.btnGet.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnGet.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnGet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGet.Image = CType(resources.GetObject("btnGet.Image"), System.Drawing.Image)
        Me.btnGet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGet.ImageAlingMy = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGet.Info = "Perform HTTP GET"
        Me.btnGet.Location = New System.Drawing.Point(465, 60)
        Me.btnGet.Name = "btnGet"
        Me.btnGet.Ratio = 25
        Me.btnGet.RectangleTextBox = False
        Me.btnGet.Size = New System.Drawing.Size(95, 23)
        Me.btnGet.TabIndex = 35
        Me.btnGet.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttLORVATRO.SetToolTip(Me.btnGet, "Post selected tab with XML file from client side to server ")
        Me.btnGet.UseBackColorSame = False
        Me.btnGet.UseRectangle = True
        Me.btnGet.useResolution = False
        'btnPost
        Me.btnPost.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnPost.Caption = " POST"
        Me.btnPost.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnPost.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnPost.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPost.Image = CType(resources.GetObject("btnPost.Image"), System.Drawing.Image)
        Me.btnPost.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPost.ImageAlingMy = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPost.Info = "Perform HTTP POST & SOAP"
        Me.btnPost.Location = New System.Drawing.Point(567, 60)
        Me.btnPost.Name = "btnPost"
        Me.btnPost.Ratio = 25
        Me.btnPost.RectangleTextBox = False
        Me.btnPost.Size = New System.Drawing.Size(95, 23)
        Me.btnPost.TabIndex = 5
        Me.btnPost.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttLORVATRO.SetToolTip(Me.btnPost, "Post selected tab with XML file from client side to server ")
        Me.btnPost.UseBackColorSame = False
        Me.btnPost.UseRectangle = True
        Me.btnPost.useResolution = False
        'btnEXC
        Me.btnEXC.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnEXC.Caption = " EXC"
        Me.btnEXC.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnEXC.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnEXC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEXC.Image = CType(resources.GetObject("btnEXC.Image"), System.Drawing.Image)
        Me.btnEXC.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEXC.ImageAlingMy = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEXC.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.btnEXC.Info = "LORVATRO XML Connector"
        Me.btnEXC.Location = New System.Drawing.Point(669, 60)
        Me.btnEXC.Name = "btnEXC"
        Me.btnEXC.Ratio = 25
        Me.btnEXC.RectangleTextBox = False
        Me.btnEXC.Size = New System.Drawing.Size(95, 23)
        Me.btnEXC.TabIndex = 93
        Me.btnEXC.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.ttLORVATRO.SetToolTip(Me.btnEXC, "LORVATRO XML Connector")
        Me.btnEXC.UseBackColorSame = False
        Me.btnEXC.UseRectangle = True
        Me.btnEXC.useResolution = False
        'ContextMenuClear
        Me.ContextMenuClear.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ContextMenuClear.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClientSideToolStripMenuItem, Me.ServerSideToolStripMenuItem, Me.LogFileToolStripMenuItem, Me.AllToolStripMenuItem})
        Me.ContextMenuClear.Name = "ContextMenuClear"
        Me.ContextMenuClear.Size = New System.Drawing.Size(153, 92)
        'ClientSideToolStripMenuItem
        Me.ClientSideToolStripMenuItem.Name = "ClientSideToolStripMenuItem"
        Me.ClientSideToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ClientSideToolStripMenuItem.Text = "Client Side"
        'ServerSideToolStripMenuItem
        Me.ServerSideToolStripMenuItem.Name = "ServerSideToolStripMenuItem"
        Me.ServerSideToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ServerSideToolStripMenuItem.Text = "Server Side"
        'LogFileToolStripMenuItem
        Me.LogFileToolStripMenuItem.Name = "LogFileToolStripMenuItem"
        Me.LogFileToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.LogFileToolStripMenuItem.Text = "Log"
        'AllToolStripMenuItem
        Me.AllToolStripMenuItem.Name = "AllToolStripMenuItem"
        Me.AllToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AllToolStripMenuItem.Text = "All Tabs && Log"
        'cmnuURL
        Me.cmnuURL.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem43})
        'MenuItem43
        Me.MenuItem43.Index = 0
        Me.MenuItem43.Text = "Generate WSDL"
        'Timer1
        Me.Timer1.Interval = 500.0R
        Me.Timer1.SynchronizingObject = Me
        'SplitContainer1
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 98)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        'SplitContainer1.Panel1
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        'SplitContainer1.Panel2
        Me.SplitContainer1.Panel2.Controls.Add(Me.lstInfo)
        Me.SplitContainer1.Panel2Collapsed = True
        Me.SplitContainer1.Size = New System.Drawing.Size(1205, 332)
        Me.SplitContainer1.SplitterDistance = 287
        Me.SplitContainer1.TabIndex = 68
        'SplitContainer2
        Me.SplitContainer2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        'SplitContainer2.Panel1
        Me.SplitContainer2.Panel1.Controls.Add(Me.SplitContainer3)
        'SplitContainer2.Panel2
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer4)
        Me.SplitContainer2.Size = New System.Drawing.Size(1202, 329)
        Me.SplitContainer2.SplitterDistance = 271
        Me.SplitContainer2.TabIndex = 0
        'SplitContainer3
        Me.SplitContainer3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer3.Location = New System.Drawing.Point(4, 3)
        Me.SplitContainer3.Name = "SplitContainer3"
        'SplitContainer3.Panel1
        Me.SplitContainer3.Panel1.Controls.Add(Me.btnFormating)
        Me.SplitContainer3.Panel1.Controls.Add(Me.btnValidateXMLRequest)
        Me.SplitContainer3.Panel1.Controls.Add(Me.btnOpenRequest)
        Me.SplitContainer3.Panel1.Controls.Add(Me.btnStyleSheet)
        Me.SplitContainer3.Panel1.Controls.Add(Me.btnDeleteSend)
        Me.SplitContainer3.Panel1.Controls.Add(Me.btnBlankLeft)
        Me.SplitContainer3.Panel1.Controls.Add(Me.tabControlSend)
        Me.SplitContainer3.Panel1.Controls.Add(Me.lblSend)
        Me.SplitContainer3.Panel1.Controls.Add(Me.btnSaveAS)
        Me.SplitContainer3.Panel1.Controls.Add(Me.btnSaveSend)
        Me.SplitContainer3.Panel1.Controls.Add(Me.btnConnect)
        'SplitContainer3.Panel2
        Me.SplitContainer3.Panel2.Controls.Add(Me.EpObutton1)
        Me.SplitContainer3.Panel2.Controls.Add(Me.btnValidateXMLResponse)
        Me.SplitContainer3.Panel2.Controls.Add(Me.ComboBoxOpenResponseIn)
        Me.SplitContainer3.Panel2.Controls.Add(Me.EpOlabelProgram)
        Me.SplitContainer3.Panel2.Controls.Add(Me.btnOpenResponse)
        Me.SplitContainer3.Panel2.Controls.Add(Me.btnStyleSheetReceived)
        Me.SplitContainer3.Panel2.Controls.Add(Me.btnDeleteReceived)
        Me.SplitContainer3.Panel2.Controls.Add(Me.EpObutton2)
        Me.SplitContainer3.Panel2.Controls.Add(Me.btnSaveReceived)
        Me.SplitContainer3.Panel2.Controls.Add(Me.lblReceived)
        Me.SplitContainer3.Panel2.Controls.Add(Me.tabControlReceived)
        Me.SplitContainer3.Size = New System.Drawing.Size(1194, 265)
        Me.SplitContainer3.SplitterDistance = 577
        Me.SplitContainer3.TabIndex = 0
        'tabControlSend
        Me.tabControlSend.AllowDrop = True
        Me.tabControlSend.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabControlSend.Controls.Add(Me.tab__0)
        Me.tabControlSend.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.tabControlSend.ItemSize = New System.Drawing.Size(60, 20)
        Me.tabControlSend.Location = New System.Drawing.Point(0, 29)
        Me.tabControlSend.Margin = New System.Windows.Forms.Padding(5)
        Me.tabControlSend.Name = "tabControlSend"
        Me.tabControlSend.Padding = New System.Drawing.Point(10, 10)
        Me.tabControlSend.SelectedIndex = 0
        Me.tabControlSend.Size = New System.Drawing.Size(577, 231)
        Me.tabControlSend.TabIndex = 21
        Me.tabControlSend.Tag = "CLEAR"
        'tab__0
        Me.tab__0.BackColor = System.Drawing.Color.Transparent
        Me.tab__0.Controls.Add(Me.rtxtSendRequest)
        Me.tab__0.Location = New System.Drawing.Point(4, 24)
        Me.tab__0.Name = "tab__0"
        Me.tab__0.Size = New System.Drawing.Size(569, 203)
        Me.tab__0.TabIndex = 1
        Me.tab__0.Text = " Client Request"
        Me.tab__0.UseVisualStyleBackColor = True
        'rtxtSendRequest
        Me.rtxtSendRequest.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtxtSendRequest.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtxtSendRequest.Enabled = False
        Me.rtxtSendRequest.Location = New System.Drawing.Point(0, 3)
        Me.rtxtSendRequest.Multiline = True
        Me.rtxtSendRequest.Name = "rtxtSendRequest"
        Me.rtxtSendRequest.Size = New System.Drawing.Size(566, 197)
        Me.rtxtSendRequest.TabIndex = 0
        'lblSend
        Me.lblSend.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.lblSend.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lblSend.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblSend.ForeColor = System.Drawing.Color.Black
        Me.lblSend.Location = New System.Drawing.Point(6, 4)
        Me.lblSend.Name = "lblSend"
        Me.lblSend.Size = New System.Drawing.Size(86, 20)
        Me.lblSend.TabIndex = 14
        Me.lblSend.Text = "Request"
        Me.lblSend.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSend.useResolution = False
        'ComboBoxOpenResponseIn
        Me.ComboBoxOpenResponseIn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxOpenResponseIn.BackColor = System.Drawing.Color.White
        Me.ComboBoxOpenResponseIn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxOpenResponseIn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxOpenResponseIn.FormattingEnabled = True
        Me.ComboBoxOpenResponseIn.Location = New System.Drawing.Point(460, 5)
        Me.ComboBoxOpenResponseIn.Name = "ComboBoxOpenResponseIn"
        Me.ComboBoxOpenResponseIn.Size = New System.Drawing.Size(149, 21)
        Me.ComboBoxOpenResponseIn.TabIndex = 75
        'EpOlabelProgram
        Me.EpOlabelProgram.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.EpOlabelProgram.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.EpOlabelProgram.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.EpOlabelProgram.ForeColor = System.Drawing.Color.Black
        Me.EpOlabelProgram.Location = New System.Drawing.Point(335, 5)
        Me.EpOlabelProgram.Name = "EpOlabelProgram"
        Me.EpOlabelProgram.Size = New System.Drawing.Size(120, 20)
        Me.EpOlabelProgram.TabIndex = 74
        Me.EpOlabelProgram.Text = "Open Response In:"
        Me.EpOlabelProgram.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.EpOlabelProgram.useResolution = False
        'lblReceived
        Me.lblReceived.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.lblReceived.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lblReceived.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblReceived.ForeColor = System.Drawing.Color.Black
        Me.lblReceived.Location = New System.Drawing.Point(2, 4)
        Me.lblReceived.Name = "lblReceived"
        Me.lblReceived.Size = New System.Drawing.Size(86, 20)
        Me.lblReceived.TabIndex = 15
        Me.lblReceived.Text = "Response"
        Me.lblReceived.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblReceived.useResolution = False
        'tabControlReceived
        Me.tabControlReceived.AllowDrop = True
        Me.tabControlReceived.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabControlReceived.Controls.Add(Me.received_tab__0)
        Me.tabControlReceived.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.tabControlReceived.ItemSize = New System.Drawing.Size(60, 20)
        Me.tabControlReceived.Location = New System.Drawing.Point(0, 29)
        Me.tabControlReceived.Margin = New System.Windows.Forms.Padding(5)
        Me.tabControlReceived.Name = "tabControlReceived"
        Me.tabControlReceived.Padding = New System.Drawing.Point(10, 10)
        Me.tabControlReceived.SelectedIndex = 0
        Me.tabControlReceived.Size = New System.Drawing.Size(613, 231)
        Me.tabControlReceived.TabIndex = 22
        'received_tab__0
        Me.received_tab__0.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.received_tab__0.Controls.Add(Me.rtxReceivedRequest)
        Me.received_tab__0.Location = New System.Drawing.Point(4, 24)
        Me.received_tab__0.Name = "received_tab__0"
        Me.received_tab__0.Size = New System.Drawing.Size(605, 203)
        Me.received_tab__0.TabIndex = 0
        Me.received_tab__0.Text = "Server Response"
        Me.received_tab__0.UseVisualStyleBackColor = True
        'rtxReceivedRequest
        Me.rtxReceivedRequest.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtxReceivedRequest.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtxReceivedRequest.Enabled = False
        Me.rtxReceivedRequest.Location = New System.Drawing.Point(0, 0)
        Me.rtxReceivedRequest.Multiline = True
        Me.rtxReceivedRequest.Name = "rtxReceivedRequest"
        Me.rtxReceivedRequest.Size = New System.Drawing.Size(605, 200)
        Me.rtxReceivedRequest.TabIndex = 0
        'SplitContainer4
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Name = "SplitContainer4"
        'SplitContainer4.Panel1
        Me.SplitContainer4.Panel1.Controls.Add(Me.lblHeaders)
        Me.SplitContainer4.Panel1.Controls.Add(Me.rtxtSendHttpHeader)
        'SplitContainer4.Panel2
        Me.SplitContainer4.Panel2.Controls.Add(Me.rtxtReceivedHttpHeader)
        Me.SplitContainer4.Size = New System.Drawing.Size(1202, 54)
        Me.SplitContainer4.SplitterDistance = 581
        Me.SplitContainer4.TabIndex = 0
        'lblHeaders
        Me.lblHeaders.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHeaders.AutoSize = True
        Me.lblHeaders.BackColor = System.Drawing.Color.FromArgb(CType(CType(163, Byte), Integer), CType(CType(193, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.lblHeaders.Location = New System.Drawing.Point(407, 5)
        Me.lblHeaders.Name = "lblHeaders"
        Me.lblHeaders.Size = New System.Drawing.Size(87, 13)
        Me.lblHeaders.TabIndex = 62
        Me.lblHeaders.TabStop = True
        Me.lblHeaders.Text = "Change Headers"
        'rtxtSendHttpHeader
        Me.rtxtSendHttpHeader.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtxtSendHttpHeader.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.rtxtSendHttpHeader.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtxtSendHttpHeader.CaptionVisible = False
        Me.rtxtSendHttpHeader.DataMember = ""
        Me.rtxtSendHttpHeader.FlatMode = True
        Me.rtxtSendHttpHeader.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.rtxtSendHttpHeader.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.rtxtSendHttpHeader.Location = New System.Drawing.Point(4, 3)
        Me.rtxtSendHttpHeader.Name = "rtxtSendHttpHeader"
        Me.rtxtSendHttpHeader.RowHeaderWidth = 0
        Me.rtxtSendHttpHeader.Size = New System.Drawing.Size(572, 51)
        Me.rtxtSendHttpHeader.TabIndex = 44
        'rtxtReceivedHttpHeader
        Me.rtxtReceivedHttpHeader.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtxtReceivedHttpHeader.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.rtxtReceivedHttpHeader.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtxtReceivedHttpHeader.CaptionVisible = False
        Me.rtxtReceivedHttpHeader.DataMember = ""
        Me.rtxtReceivedHttpHeader.FlatMode = True
        Me.rtxtReceivedHttpHeader.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.rtxtReceivedHttpHeader.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.rtxtReceivedHttpHeader.Location = New System.Drawing.Point(3, 3)
        Me.rtxtReceivedHttpHeader.Name = "rtxtReceivedHttpHeader"
        Me.rtxtReceivedHttpHeader.ReadOnly = True
        Me.rtxtReceivedHttpHeader.RowHeaderWidth = 0
        Me.rtxtReceivedHttpHeader.Size = New System.Drawing.Size(610, 51)
        Me.rtxtReceivedHttpHeader.TabIndex = 45
        'lstInfo
        Me.lstInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.lstInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstInfo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colRank, Me.colSend, Me.colReceived, Me.colDiff, Me.colDescription, Me.colResponse})
        Me.lstInfo.ContextMenuStrip = Me.cmnuitemLog
        Me.lstInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstInfo.FullRowSelect = True
        Me.lstInfo.GridLines = True
        Me.lstInfo.Location = New System.Drawing.Point(0, 0)
        Me.lstInfo.MultiSelect = False
        Me.lstInfo.Name = "lstInfo"
        Me.lstInfo.Size = New System.Drawing.Size(150, 46)
        Me.lstInfo.TabIndex = 0
        Me.lstInfo.UseCompatibleStateImageBehavior = False
        Me.lstInfo.View = System.Windows.Forms.View.Details
        'colRank
        Me.colRank.Text = "Rank"
        Me.colRank.Width = 0
        'colSend
        Me.colSend.Text = "Send"
        Me.colSend.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.colSend.Width = 130
        'colReceived
        Me.colReceived.Text = "Received"
        Me.colReceived.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.colReceived.Width = 130
        'colDiff
        Me.colDiff.Text = "Diff"
        Me.colDiff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'colDescription
        Me.colDescription.Text = "Description"
        'colResponse
        Me.colResponse.Text = "Response"
        Me.colResponse.Width = 150
        'cmnuitemLog
        Me.cmnuitemLog.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.cmnuitemLog.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.itemLog})
        Me.cmnuitemLog.Name = "cmnuitemLog"
        Me.cmnuitemLog.Size = New System.Drawing.Size(125, 26)
        'itemLog
        Me.itemLog.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.itemLog.Name = "itemLog"
        Me.itemLog.Size = New System.Drawing.Size(124, 22)
        Me.itemLog.Text = "Clear Log"
        'comMethod
        Me.comMethod.BackColor = System.Drawing.Color.White
        Me.comMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comMethod.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.comMethod.FormattingEnabled = True
        Me.comMethod.Items.AddRange(New Object() {"---", "PUT", "OPTIONS", "HEAD", "DELETE", "TRACE", "CONNECT"})
        Me.comMethod.Location = New System.Drawing.Point(863, 60)
        Me.comMethod.Name = "comMethod"
        Me.comMethod.Size = New System.Drawing.Size(112, 21)
        Me.comMethod.TabIndex = 68
        'prBar
        Me.prBar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.prBar.Location = New System.Drawing.Point(1110, 557)
        Me.prBar.Name = "prBar"
        Me.prBar.Size = New System.Drawing.Size(100, 15)
        Me.prBar.Step = 1
        Me.prBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.prBar.TabIndex = 69
        'lblInfo
        Me.lblInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Location = New System.Drawing.Point(6, 554)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(0, 13)
        Me.lblInfo.TabIndex = 70
        'txtConfigurationFile
        Me.txtConfigurationFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtConfigurationFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.txtConfigurationFile.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtConfigurationFile.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.txtConfigurationFile.Location = New System.Drawing.Point(112, 539)
        Me.txtConfigurationFile.Name = "txtConfigurationFile"
        Me.txtConfigurationFile.ReadOnly = True
        Me.txtConfigurationFile.Size = New System.Drawing.Size(725, 13)
        Me.txtConfigurationFile.TabIndex = 6
        'lblConfigFile
        Me.lblConfigFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblConfigFile.AutoSize = True
        Me.lblConfigFile.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lblConfigFile.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblConfigFile.Location = New System.Drawing.Point(20, 538)
        Me.lblConfigFile.Name = "lblConfigFile"
        Me.lblConfigFile.Size = New System.Drawing.Size(91, 13)
        Me.lblConfigFile.TabIndex = 5
        Me.lblConfigFile.Text = "Configuration File:"
        Me.lblConfigFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblConfigFile.useResolution = False
        'txtCertificate
        Me.txtCertificate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCertificate.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.txtCertificate.Caption = Nothing
        Me.txtCertificate.DefaultExt = "*.cer"
        Me.txtCertificate.FileName = ""
        Me.txtCertificate.InitDir = Nothing
        Me.txtCertificate.Location = New System.Drawing.Point(860, 35)
        Me.txtCertificate.Name = "txtCertificate"
        Me.txtCertificate.Ratio = 60
        Me.txtCertificate.RectangleTextBox = False
        Me.txtCertificate.Size = New System.Drawing.Size(339, 20)
        Me.txtCertificate.TabIndex = 74
        Me.txtCertificate.Type = LORVATRO.UI.LORVATROFind.eAction.Exist
        'lblCertificate
        Me.lblCertificate.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.lblCertificate.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lblCertificate.Location = New System.Drawing.Point(790, 36)
        Me.lblCertificate.Name = "lblCertificate"
        Me.lblCertificate.Size = New System.Drawing.Size(66, 20)
        Me.lblCertificate.TabIndex = 73
        Me.lblCertificate.Text = "Certificate:"
        Me.lblCertificate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCertificate.useResolution = False
        'numRepeat
        Me.numRepeat.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.numRepeat.CanBeBlank = True
        Me.numRepeat.Caption = "1"
        Me.numRepeat.Color = System.Drawing.Color.White
        Me.numRepeat.IsEmail = False
        Me.numRepeat.Location = New System.Drawing.Point(737, 34)
        Me.numRepeat.Multiline = False
        Me.numRepeat.Name = "numRepeat"
        Me.numRepeat.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.numRepeat.Ratio = 60
        Me.numRepeat.RectangleTextBox = False
        Me.numRepeat.Size = New System.Drawing.Size(40, 20)
        Me.numRepeat.TabIndex = 7
        Me.numRepeat.TextAling = System.Windows.Forms.HorizontalAlignment.Right
        Me.numRepeat.useResolution = False
        Me.numRepeat.Value = "1"
        Me.numRepeat.Visible = False
        'lblRepeat
        Me.lblRepeat.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.lblRepeat.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lblRepeat.Location = New System.Drawing.Point(683, 34)
        Me.lblRepeat.Name = "lblRepeat"
        Me.lblRepeat.Size = New System.Drawing.Size(55, 20)
        Me.lblRepeat.TabIndex = 71
        Me.lblRepeat.Text = "Repeat:"
        Me.lblRepeat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblRepeat.useResolution = False
        Me.lblRepeat.Visible = False
        'numTimeout
        Me.numTimeout.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.numTimeout.CanBeBlank = True
        Me.numTimeout.Caption = "10"
        Me.numTimeout.Color = System.Drawing.Color.White
        Me.numTimeout.IsEmail = False
        Me.numTimeout.Location = New System.Drawing.Point(590, 34)
        Me.numTimeout.Multiline = False
        Me.numTimeout.Name = "numTimeout"
        Me.numTimeout.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.numTimeout.Ratio = 60
        Me.numTimeout.RectangleTextBox = False
        Me.numTimeout.Size = New System.Drawing.Size(40, 20)
        Me.numTimeout.TabIndex = 6
        Me.numTimeout.TextAling = System.Windows.Forms.HorizontalAlignment.Right
        Me.numTimeout.useResolution = False
        Me.numTimeout.Value = "10"
        'numPort
        Me.numPort.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.numPort.CanBeBlank = True
        Me.numPort.Caption = ""
        Me.numPort.Color = System.Drawing.Color.Gainsboro
        Me.numPort.Enabled = False
        Me.numPort.IsEmail = False
        Me.numPort.Location = New System.Drawing.Point(459, 34)
        Me.numPort.Multiline = False
        Me.numPort.Name = "numPort"
        Me.numPort.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.numPort.Ratio = 60
        Me.numPort.RectangleTextBox = False
        Me.numPort.Size = New System.Drawing.Size(56, 20)
        Me.numPort.TabIndex = 5
        Me.numPort.TextAling = System.Windows.Forms.HorizontalAlignment.Right
        Me.numPort.useResolution = True
        Me.numPort.Value = ""
        'txtUsername
        Me.txtUsername.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.txtUsername.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUsername.CanBeBlank = True
        Me.txtUsername.Caption = ""
        Me.txtUsername.Color = System.Drawing.Color.White
        Me.txtUsername.IsEmail = False
        Me.txtUsername.Location = New System.Drawing.Point(84, 35)
        Me.txtUsername.Multiline = False
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtUsername.Ratio = 60
        Me.txtUsername.RectangleTextBox = False
        Me.txtUsername.Size = New System.Drawing.Size(133, 20)
        Me.txtUsername.TabIndex = 2
        Me.txtUsername.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtUsername.useResolution = False
        Me.txtUsername.Value = ""
        'txtURL
        Me.txtURL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtURL.BackColor = System.Drawing.Color.White
        Me.txtURL.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(163, Byte), Integer), CType(CType(193, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.txtURL.Caption = ""
        Me.txtURL.Color = System.Drawing.Color.White
        Me.txtURL.ColorBB = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.txtURL.ComboVisible = True
        Me.txtURL.Location = New System.Drawing.Point(84, 9)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(1000, 21)
        Me.txtURL.TabIndex = 0
        'txtPassword
        Me.txtPassword.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.txtPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPassword.CanBeBlank = True
        Me.txtPassword.Caption = ""
        Me.txtPassword.Color = System.Drawing.Color.White
        Me.txtPassword.IsEmail = False
        Me.txtPassword.Location = New System.Drawing.Point(293, 34)
        Me.txtPassword.Multiline = False
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Ratio = 60
        Me.txtPassword.RectangleTextBox = False
        Me.txtPassword.Size = New System.Drawing.Size(124, 20)
        Me.txtPassword.TabIndex = 4
        Me.txtPassword.TextAling = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtPassword.useResolution = False
        Me.txtPassword.Value = ""
        'lblTimeout
        Me.lblTimeout.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.lblTimeout.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lblTimeout.Location = New System.Drawing.Point(521, 34)
        Me.lblTimeout.Name = "lblTimeout"
        Me.lblTimeout.Size = New System.Drawing.Size(66, 20)
        Me.lblTimeout.TabIndex = 59
        Me.lblTimeout.Text = "Timeout(s):"
        Me.lblTimeout.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTimeout.useResolution = False
        'lblPort
        Me.lblPort.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.lblPort.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lblPort.Location = New System.Drawing.Point(419, 34)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(36, 20)
        Me.lblPort.TabIndex = 57
        Me.lblPort.Text = "Port:"
        Me.lblPort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPort.useResolution = False
        'Label2
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Label2.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(14, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 20)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Username:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.useResolution = False
        'Label1
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Label1.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(223, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 20)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Password:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.useResolution = False
        'lblURL
        Me.lblURL.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.lblURL.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lblURL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblURL.Location = New System.Drawing.Point(8, 9)
        Me.lblURL.Name = "lblURL"
        Me.lblURL.Size = New System.Drawing.Size(70, 20)
        Me.lblURL.TabIndex = 4
        Me.lblURL.Text = "Destination:"
        Me.lblURL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblURL.useResolution = False
        'DataGridTableStyle1
        Me.DataGridTableStyle1.DataGrid = Me.rtxtSendHttpHeader
        Me.DataGridTableStyle1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        'MenuMain
        Me.MenuMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.MenuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ActionsToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuMain.Location = New System.Drawing.Point(0, 0)
        Me.MenuMain.Name = "MenuMain"
        Me.MenuMain.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuMain.Size = New System.Drawing.Size(1214, 24)
        Me.MenuMain.TabIndex = 2
        Me.MenuMain.Text = "MenuStrip1"
        'FileToolStripMenuItem
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddXMLFileToolStripMenuItem, Me.RemoveToolStripMenuItem, Me.ToolStripMenuItem1, Me.OpenConfigurationToolStripMenuItem, Me.SaveConfigurationToolStripMenuItem, Me.ToolStripMenuItem2, Me.SaveProgramLogToolStripMenuItem, Me.ToolStripMenuItem3, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        'AddXMLFileToolStripMenuItem
        Me.AddXMLFileToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.AddXMLFileToolStripMenuItem.Name = "AddXMLFileToolStripMenuItem"
        Me.AddXMLFileToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.AddXMLFileToolStripMenuItem.Text = "Add XML file"
        'RemoveToolStripMenuItem
        Me.RemoveToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.RemoveToolStripMenuItem.Name = "RemoveToolStripMenuItem"
        Me.RemoveToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.RemoveToolStripMenuItem.Text = "Remove XML file"
        'ToolStripMenuItem1
        Me.ToolStripMenuItem1.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ToolStripMenuItem1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(177, 6)
        'OpenConfigurationToolStripMenuItem
        Me.OpenConfigurationToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.OpenConfigurationToolStripMenuItem.Name = "OpenConfigurationToolStripMenuItem"
        Me.OpenConfigurationToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.OpenConfigurationToolStripMenuItem.Text = "Open Configuration"
        'SaveConfigurationToolStripMenuItem
        Me.SaveConfigurationToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.SaveConfigurationToolStripMenuItem.Name = "SaveConfigurationToolStripMenuItem"
        Me.SaveConfigurationToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SaveConfigurationToolStripMenuItem.Text = "Save Configuration"
        'ToolStripMenuItem2
        Me.ToolStripMenuItem2.AutoSize = False
        Me.ToolStripMenuItem2.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(177, 1)
        'SaveProgramLogToolStripMenuItem
        Me.SaveProgramLogToolStripMenuItem.AutoSize = False
        Me.SaveProgramLogToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.SaveProgramLogToolStripMenuItem.Name = "SaveProgramLogToolStripMenuItem"
        Me.SaveProgramLogToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.SaveProgramLogToolStripMenuItem.Text = "Save Program Log"
        'ToolStripMenuItem3
        Me.ToolStripMenuItem3.AutoSize = False
        Me.ToolStripMenuItem3.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(177, 1)
        'ExitToolStripMenuItem
        Me.ExitToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        'ActionsToolStripMenuItem
        Me.ActionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.POSTToolStripMenuItem, Me.POSTAllToolStripMenuItem, Me.GETToolStripMenuItem, Me.ToolStripMenuItem5, Me.ClearToolStripMenuItem, Me.ToolStripMenuItem6, Me.ModifySendHeadersToolStripMenuItem, Me.ToolStripMenuItem7, Me.ImportWSDLFileToolStripMenuItem, Me.toolCreateWSDLfile, Me.ToolStripMenuItem8, Me.BlankPageOnLeftSideToolStripMenuItem, Me.BlankPageOnRightSideToolStripMenuItem, Me.ToolStripMenuItem14, Me.SelectedClientTabToolStripMenuItem, Me.SelectedServerTabToolStripMenuItem, Me.ToolStripMenuItem21, Me.EPOXMLConnectorEXCToolStripMenuItem})
        Me.ActionsToolStripMenuItem.Name = "ActionsToolStripMenuItem"
        Me.ActionsToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.ActionsToolStripMenuItem.Text = "Actions"
        'POSTToolStripMenuItem
        Me.POSTToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.POSTToolStripMenuItem.Name = "POSTToolStripMenuItem"
        Me.POSTToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.POSTToolStripMenuItem.Text = "Post"
        'POSTAllToolStripMenuItem
        Me.POSTAllToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.POSTAllToolStripMenuItem.Name = "POSTAllToolStripMenuItem"
        Me.POSTAllToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.POSTAllToolStripMenuItem.Text = "Post All"
        'GETToolStripMenuItem
        Me.GETToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.GETToolStripMenuItem.Name = "GETToolStripMenuItem"
        Me.GETToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.GETToolStripMenuItem.Text = "Get"
        'ToolStripMenuItem5
        Me.ToolStripMenuItem5.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(227, 6)
        'ClearToolStripMenuItem
        Me.ClearToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.ClearToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClientSideToolStripMenuItem1, Me.ServeSideToolStripMenuItem, Me.LogToolStripMenuItem, Me.AllToolStripMenuItem1})
        Me.ClearToolStripMenuItem.Name = "ClearToolStripMenuItem"
        Me.ClearToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.ClearToolStripMenuItem.Text = "Clear"
        'ClientSideToolStripMenuItem1
        Me.ClientSideToolStripMenuItem1.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSideToolStripMenuItem1.Name = "ClientSideToolStripMenuItem1"
        Me.ClientSideToolStripMenuItem1.Size = New System.Drawing.Size(146, 22)
        Me.ClientSideToolStripMenuItem1.Text = "Client side"
        'ServeSideToolStripMenuItem
        Me.ServeSideToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.ServeSideToolStripMenuItem.Name = "ServeSideToolStripMenuItem"
        Me.ServeSideToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.ServeSideToolStripMenuItem.Text = "Serve side"
        'LogToolStripMenuItem
        Me.LogToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.LogToolStripMenuItem.Name = "LogToolStripMenuItem"
        Me.LogToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.LogToolStripMenuItem.Text = "Log"
        'AllToolStripMenuItem1
        Me.AllToolStripMenuItem1.BackColor = System.Drawing.SystemColors.Control
        Me.AllToolStripMenuItem1.Name = "AllToolStripMenuItem1"
        Me.AllToolStripMenuItem1.Size = New System.Drawing.Size(146, 22)
        Me.AllToolStripMenuItem1.Text = "All tabs && log"
        'ToolStripMenuItem6
        Me.ToolStripMenuItem6.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(227, 6)
        'ModifySendHeadersToolStripMenuItem
        Me.ModifySendHeadersToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.ModifySendHeadersToolStripMenuItem.Name = "ModifySendHeadersToolStripMenuItem"
        Me.ModifySendHeadersToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.ModifySendHeadersToolStripMenuItem.Text = "Modify Send Headers"
        'ToolStripMenuItem7
        Me.ToolStripMenuItem7.AutoSize = False
        Me.ToolStripMenuItem7.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(227, 1)
        'ImportWSDLFileToolStripMenuItem
        Me.ImportWSDLFileToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.ImportWSDLFileToolStripMenuItem.Name = "ImportWSDLFileToolStripMenuItem"
        Me.ImportWSDLFileToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.ImportWSDLFileToolStripMenuItem.Text = "Import WSDL File"
        'toolCreateWSDLfile
        Me.toolCreateWSDLfile.Name = "toolCreateWSDLfile"
        Me.toolCreateWSDLfile.Size = New System.Drawing.Size(230, 22)
        Me.toolCreateWSDLfile.Text = "Create WSDL File"
        'ToolStripMenuItem8
        Me.ToolStripMenuItem8.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(227, 6)
        'BlankPageOnLeftSideToolStripMenuItem
        Me.BlankPageOnLeftSideToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.BlankPageOnLeftSideToolStripMenuItem.Name = "BlankPageOnLeftSideToolStripMenuItem"
        Me.BlankPageOnLeftSideToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.BlankPageOnLeftSideToolStripMenuItem.Text = "Add Blank Tab On Client Side"
        'BlankPageOnRightSideToolStripMenuItem
        Me.BlankPageOnRightSideToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.BlankPageOnRightSideToolStripMenuItem.Name = "BlankPageOnRightSideToolStripMenuItem"
        Me.BlankPageOnRightSideToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.BlankPageOnRightSideToolStripMenuItem.Text = "Add Blank Tab On Server Side"
        'ToolStripMenuItem14
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(227, 6)
        'SelectedClientTabToolStripMenuItem
        Me.SelectedClientTabToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowHideXSLTToolStripMenuItem})
        Me.SelectedClientTabToolStripMenuItem.Name = "SelectedClientTabToolStripMenuItem"
        Me.SelectedClientTabToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.SelectedClientTabToolStripMenuItem.Text = "Selected Client Tab"
        'ShowHideXSLTToolStripMenuItem
        Me.ShowHideXSLTToolStripMenuItem.Name = "ShowHideXSLTToolStripMenuItem"
        Me.ShowHideXSLTToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.ShowHideXSLTToolStripMenuItem.Text = "Show / hide XSLT"
        'SelectedServerTabToolStripMenuItem
        Me.SelectedServerTabToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowHideXSLTToolStripMenuItem1})
        Me.SelectedServerTabToolStripMenuItem.Name = "SelectedServerTabToolStripMenuItem"
        Me.SelectedServerTabToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.SelectedServerTabToolStripMenuItem.Text = "Selected Server Tab"
        'ShowHideXSLTToolStripMenuItem1
        Me.ShowHideXSLTToolStripMenuItem1.Name = "ShowHideXSLTToolStripMenuItem1"
        Me.ShowHideXSLTToolStripMenuItem1.Size = New System.Drawing.Size(166, 22)
        Me.ShowHideXSLTToolStripMenuItem1.Text = "Show / hide XSLT"
        'ToolStripMenuItem21
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(227, 6)
        Me.ToolStripMenuItem21.Visible = False
        'EPOXMLConnectorEXCToolStripMenuItem
        Me.EPOXMLConnectorEXCToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateWSDLFromEXCXmlResponseGETToolStripMenuItem, Me.CreateWSDLFromEXCXmlResponsePOSTToolStripMenuItem, Me.CreateWSDLToolStripMenuItem, Me.CreateCustomSpecificWSDLFromEXCToolStripMenuItem, Me.EXCIntegrationWizardToolStripMenuItem1, Me.CustomWSDLCreationToolStripMenuItem1})
        Me.EPOXMLConnectorEXCToolStripMenuItem.Name = "EPOXMLConnectorEXCToolStripMenuItem"
        Me.EPOXMLConnectorEXCToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.EPOXMLConnectorEXCToolStripMenuItem.Text = "LORVATRO XML Connector (EXC)"
        'CreateWSDLFromEXCXmlResponseGETToolStripMenuItem
        Me.CreateWSDLFromEXCXmlResponseGETToolStripMenuItem.Name = "CreateWSDLFromEXCXmlResponseGETToolStripMenuItem"
        Me.CreateWSDLFromEXCXmlResponseGETToolStripMenuItem.Size = New System.Drawing.Size(395, 22)
        Me.CreateWSDLFromEXCXmlResponseGETToolStripMenuItem.Text = "Create WSDL from LORVATRO XML Connector (GET)"
        'CreateWSDLFromEXCXmlResponsePOSTToolStripMenuItem
        Me.CreateWSDLFromEXCXmlResponsePOSTToolStripMenuItem.Name = "CreateWSDLFromEXCXmlResponsePOSTToolStripMenuItem"
        Me.CreateWSDLFromEXCXmlResponsePOSTToolStripMenuItem.Size = New System.Drawing.Size(395, 22)
        Me.CreateWSDLFromEXCXmlResponsePOSTToolStripMenuItem.Text = "Create WSDL from LORVATRO XML Connector (GET) + XSD"
        'CreateWSDLToolStripMenuItem
        Me.CreateWSDLToolStripMenuItem.Name = "CreateWSDLToolStripMenuItem"
        Me.CreateWSDLToolStripMenuItem.Size = New System.Drawing.Size(395, 22)
        Me.CreateWSDLToolStripMenuItem.Text = "Create WSDL from LORVATRO XML Connector (response tab)"
        'CreateCustomSpecificWSDLFromEXCToolStripMenuItem
        Me.CreateCustomSpecificWSDLFromEXCToolStripMenuItem.Name = "CreateCustomSpecificWSDLFromEXCToolStripMenuItem"
        Me.CreateCustomSpecificWSDLFromEXCToolStripMenuItem.Size = New System.Drawing.Size(395, 22)
        Me.CreateCustomSpecificWSDLFromEXCToolStripMenuItem.Text = "Create WSDL from LORVATRO XML Connector (response tab) + XSD"
        'EXCIntegrationWizardToolStripMenuItem1
        Me.EXCIntegrationWizardToolStripMenuItem1.Name = "EXCIntegrationWizardToolStripMenuItem1"
        Me.EXCIntegrationWizardToolStripMenuItem1.Size = New System.Drawing.Size(395, 22)
        Me.EXCIntegrationWizardToolStripMenuItem1.Text = "EXC Integration Wizard"
        'CustomWSDLCreationToolStripMenuItem1
        Me.CustomWSDLCreationToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TalvozoToolStripMenuItem})
        Me.CustomWSDLCreationToolStripMenuItem1.Name = "CustomWSDLCreationToolStripMenuItem1"
        Me.CustomWSDLCreationToolStripMenuItem1.Size = New System.Drawing.Size(395, 22)
        Me.CustomWSDLCreationToolStripMenuItem1.Text = "Custom WSDL Creation"
        'TalvozoToolStripMenuItem
        Me.TalvozoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateTMIWSDLFromEXCToolStripMenuItem1, Me.CreateTMIWSDLGETToolStripMenuItem})
        Me.TalvozoToolStripMenuItem.Name = "TalvozoToolStripMenuItem"
        Me.TalvozoToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.TalvozoToolStripMenuItem.Text = "Talvozo"
        'CreateTMIWSDLFromEXCToolStripMenuItem1
        Me.CreateTMIWSDLFromEXCToolStripMenuItem1.Name = "CreateTMIWSDLFromEXCToolStripMenuItem1"
        Me.CreateTMIWSDLFromEXCToolStripMenuItem1.Size = New System.Drawing.Size(244, 22)
        Me.CreateTMIWSDLFromEXCToolStripMenuItem1.Text = "Create BRAVIBEX WSDL (response tab)"
        'CreateTMIWSDLGETToolStripMenuItem
        Me.CreateTMIWSDLGETToolStripMenuItem.Name = "CreateTMIWSDLGETToolStripMenuItem"
        Me.CreateTMIWSDLGETToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.CreateTMIWSDLGETToolStripMenuItem.Text = "Create BRAVIBEX WSDL (GET)"
        'OptionsToolStripMenuItem
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DefaultSettingsToolStripMenuItem, Me.ToolStripMenuItem9, Me.ViewToolStripMenuItem, Me.ToolStripMenuItem10, Me.TemplatesToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.OptionsToolStripMenuItem.Text = "Tools"
        'DefaultSettingsToolStripMenuItem
        Me.DefaultSettingsToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.DefaultSettingsToolStripMenuItem.Name = "DefaultSettingsToolStripMenuItem"
        Me.DefaultSettingsToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.DefaultSettingsToolStripMenuItem.Text = "Options"
        'ToolStripMenuItem9
        Me.ToolStripMenuItem9.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(126, 6)
        'ViewToolStripMenuItem
        Me.ViewToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.ViewToolStripMenuItem.Text = "Display"
        'ToolStripMenuItem10
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(126, 6)
        Me.ToolStripMenuItem10.Visible = False
        'TemplatesToolStripMenuItem
        Me.TemplatesToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.TemplatesToolStripMenuItem.Name = "TemplatesToolStripMenuItem"
        Me.TemplatesToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.TemplatesToolStripMenuItem.Text = "Templates"
        Me.TemplatesToolStripMenuItem.Visible = False
        'HelpToolStripMenuItem
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HTTPStatusCodeToolStripMenuItem, Me.ToolStripMenuItem11, Me.ToolStripSeparator1, Me.SendFeedbackToolStripMenuItem, Me.LicenseAgreementToolStripMenuItem, Me.ToolStripMenuItem12, Me.EnterLicenseCodeToolStripMenuItem, Me.RequestActivationCodeToolStripMenuItem, Me.EnterActivationCodeToolStripMenuItem, Me.ToolStripMenuItem13, Me.HelpToolStripMenuItem1, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        'HTTPStatusCodeToolStripMenuItem
        Me.HTTPStatusCodeToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.HTTPStatusCodeToolStripMenuItem.Name = "HTTPStatusCodeToolStripMenuItem"
        Me.HTTPStatusCodeToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.HTTPStatusCodeToolStripMenuItem.Text = "HTTP Status Code"
        'ToolStripMenuItem11
        Me.ToolStripMenuItem11.AutoSize = False
        Me.ToolStripMenuItem11.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(201, 1)
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(201, 6)
        Me.ToolStripSeparator1.Visible = False
        'SendFeedbackToolStripMenuItem
        Me.SendFeedbackToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.SendFeedbackToolStripMenuItem.Name = "SendFeedbackToolStripMenuItem"
        Me.SendFeedbackToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.SendFeedbackToolStripMenuItem.Text = "Send Feedback"
        'LicenseAgreementToolStripMenuItem
        Me.LicenseAgreementToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.LicenseAgreementToolStripMenuItem.Name = "LicenseAgreementToolStripMenuItem"
        Me.LicenseAgreementToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.LicenseAgreementToolStripMenuItem.Text = "License Agreement"
        'ToolStripMenuItem12
        Me.ToolStripMenuItem12.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(201, 6)
        'EnterLicenseCodeToolStripMenuItem
        Me.EnterLicenseCodeToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.EnterLicenseCodeToolStripMenuItem.Name = "EnterLicenseCodeToolStripMenuItem"
        Me.EnterLicenseCodeToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.EnterLicenseCodeToolStripMenuItem.Text = "Enter Licence Code"
        'RequestActivationCodeToolStripMenuItem
        Me.RequestActivationCodeToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.RequestActivationCodeToolStripMenuItem.Name = "RequestActivationCodeToolStripMenuItem"
        Me.RequestActivationCodeToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.RequestActivationCodeToolStripMenuItem.Text = "Request Activation Code"
        'EnterActivationCodeToolStripMenuItem
        Me.EnterActivationCodeToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.EnterActivationCodeToolStripMenuItem.Name = "EnterActivationCodeToolStripMenuItem"
        Me.EnterActivationCodeToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.EnterActivationCodeToolStripMenuItem.Text = "Enter Activation Code"
        'ToolStripMenuItem13
        Me.ToolStripMenuItem13.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(201, 6)
        'HelpToolStripMenuItem1
        Me.HelpToolStripMenuItem1.BackColor = System.Drawing.SystemColors.Control
        Me.HelpToolStripMenuItem1.Name = "HelpToolStripMenuItem1"
        Me.HelpToolStripMenuItem1.Size = New System.Drawing.Size(204, 22)
        Me.HelpToolStripMenuItem1.Text = "Help"
        'AboutToolStripMenuItem
        Me.AboutToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        'EpOlabel2
        Me.EpOlabel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.EpOlabel2.AutoSize = True
        Me.EpOlabel2.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.EpOlabel2.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.EpOlabel2.Location = New System.Drawing.Point(48, 556)
        Me.EpOlabel2.Name = "EpOlabel2"
        Me.EpOlabel2.Size = New System.Drawing.Size(63, 13)
        Me.EpOlabel2.TabIndex = 83
        Me.EpOlabel2.Text = "Current File:"
        Me.EpOlabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.EpOlabel2.useResolution = False
        'txtCurrentFile
        Me.txtCurrentFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCurrentFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.txtCurrentFile.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCurrentFile.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.txtCurrentFile.Location = New System.Drawing.Point(112, 557)
        Me.txtCurrentFile.Name = "txtCurrentFile"
        Me.txtCurrentFile.ReadOnly = True
        Me.txtCurrentFile.Size = New System.Drawing.Size(888, 13)
        Me.txtCurrentFile.TabIndex = 7
        'SplitContainerMain
        Me.SplitContainerMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainerMain.Location = New System.Drawing.Point(0, 27)
        Me.SplitContainerMain.Name = "SplitContainerMain"
        Me.SplitContainerMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        'SplitContainerMain.Panel1
        Me.SplitContainerMain.Panel1.Controls.Add(Me.lblAdvert)
        Me.SplitContainerMain.Panel1.Controls.Add(Me.pictFirst)
        Me.SplitContainerMain.Panel1.Controls.Add(Me.PictureBox2)
        Me.SplitContainerMain.Panel1.Controls.Add(Me.PictureBox3)
        Me.SplitContainerMain.Panel1MinSize = 67
        'SplitContainerMain.Panel2
        Me.SplitContainerMain.Panel2.Controls.Add(Me.btnEXC)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.labelOtherMethods)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.btnCreateWSDL)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.txtCertificate)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.SplitContainer1)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.lblCertificate)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.comMethod)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.txtURL)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.lblURL)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.btnMore)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.Label2)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.lblPort)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.lblTimeout)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.txtPassword)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.btnView)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.numRepeat)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.txtUsername)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.btnOpenConfig)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.lblRepeat)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.btnSaveConfig)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.numPort)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.btnClear)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.numTimeout)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.btnGet)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.btnImportWSDL)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.btnPost)
        Me.SplitContainerMain.Panel2MinSize = 100
        Me.SplitContainerMain.Size = New System.Drawing.Size(1211, 508)
        Me.SplitContainerMain.SplitterDistance = 71
        Me.SplitContainerMain.TabIndex = 88
        'lblAdvert
        Me.lblAdvert.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblAdvert.Location = New System.Drawing.Point(736, 4)
        Me.lblAdvert.Name = "lblAdvert"
        Me.lblAdvert.Size = New System.Drawing.Size(356, 62)
        Me.lblAdvert.TabIndex = 88
        Me.lblAdvert.TabStop = True
        Me.lblAdvert.Text = resources.GetString("lblAdvert.Text")
        'pictFirst
        Me.pictFirst.Image = My.Resources.Resources.EPOXMLConnector1
        Me.pictFirst.Location = New System.Drawing.Point(447, 0)
        Me.pictFirst.Name = "pictFirst"
        Me.pictFirst.Size = New System.Drawing.Size(286, 73)
        Me.pictFirst.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pictFirst.TabIndex = 85
        Me.pictFirst.TabStop = False
        'PictureBox2
        Me.PictureBox2.Image = My.Resources.Resources.XMLTransmitterPROAdvertisment1
        Me.PictureBox2.Location = New System.Drawing.Point(4, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(224, 71)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 86
        Me.PictureBox2.TabStop = False
        'PictureBox3
        Me.PictureBox3.Image = My.Resources.Resources.EPOPDFMerge1
        Me.PictureBox3.Location = New System.Drawing.Point(226, -2)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(228, 77)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 87
        Me.PictureBox3.TabStop = False
        'labelOtherMethods
        Me.labelOtherMethods.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.labelOtherMethods.Color = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.labelOtherMethods.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.labelOtherMethods.ForeColor = System.Drawing.Color.Black
        Me.labelOtherMethods.Location = New System.Drawing.Point(774, 60)
        Me.labelOtherMethods.Name = "labelOtherMethods"
        Me.labelOtherMethods.Size = New System.Drawing.Size(88, 20)
        Me.labelOtherMethods.TabIndex = 92
        Me.labelOtherMethods.Text = "Other Methods:"
        Me.labelOtherMethods.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.labelOtherMethods.useResolution = False
        'btnImportWSDL
        Me.btnImportWSDL.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnImportWSDL.Caption = "     Import WSDL"
        Me.btnImportWSDL.Color = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnImportWSDL.ColorBack = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.btnImportWSDL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportWSDL.Image = CType(resources.GetObject("btnImportWSDL.Image"), System.Drawing.Image)
        Me.btnImportWSDL.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImportWSDL.ImageAlingMy = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImportWSDL.Info = "Import WSDL into XML Transmitter for calling web services (creates an URI/request/" & _
            "response instance)"
        Me.btnImportWSDL.Location = New System.Drawing.Point(11, 60)
        Me.btnImportWSDL.Name = "btnImportWSDL"
        Me.btnImportWSDL.Ratio = 25
        Me.btnImportWSDL.RectangleTextBox = False
        Me.btnImportWSDL.Size = New System.Drawing.Size(108, 23)
        Me.btnImportWSDL.TabIndex = 50
        Me.btnImportWSDL.TextAling = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnImportWSDL.UseBackColorSame = False
        Me.btnImportWSDL.UseRectangle = True
        Me.btnImportWSDL.useResolution = False
        'ContextMenuPost
        Me.ContextMenuPost.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ContextMenuPost.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuPost, Me.menuPostAll})
        Me.ContextMenuPost.Name = "ContextMenuPost"
        Me.ContextMenuPost.Size = New System.Drawing.Size(115, 48)
        'menuPost
        Me.menuPost.Name = "menuPost"
        Me.menuPost.Size = New System.Drawing.Size(114, 22)
        Me.menuPost.Text = "Post"
        'menuPostAll
        Me.menuPostAll.Name = "menuPostAll"
        Me.menuPostAll.Size = New System.Drawing.Size(114, 22)
        Me.menuPostAll.Text = "Post All"
        'ContextMenuCreateWSDL
        Me.ContextMenuCreateWSDL.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ContextMenuCreateWSDL.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemCreateWSDL, Me.ToolStripMenuItemXSD})
        Me.ContextMenuCreateWSDL.Name = "ContextMenuCreateWSDL"
        Me.ContextMenuCreateWSDL.Size = New System.Drawing.Size(197, 48)
        'ToolStripMenuItemCreateWSDL
        Me.ToolStripMenuItemCreateWSDL.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ToolStripMenuItemCreateWSDL.Name = "ToolStripMenuItemCreateWSDL"
        Me.ToolStripMenuItemCreateWSDL.Size = New System.Drawing.Size(196, 22)
        Me.ToolStripMenuItemCreateWSDL.Text = "Create WSDL"
        'ToolStripMenuItemXSD
        Me.ToolStripMenuItemXSD.Name = "ToolStripMenuItemXSD"
        Me.ToolStripMenuItemXSD.Size = New System.Drawing.Size(196, 22)
        Me.ToolStripMenuItemXSD.Text = "Create WSDL ( XSD file)"
        'ContextMenuGet
        Me.ContextMenuGet.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ContextMenuGet.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuGet, Me.ToolStripMenuGetCreateWSDL})
        Me.ContextMenuGet.Name = "ContextMenuGet"
        Me.ContextMenuGet.Size = New System.Drawing.Size(283, 48)
        'ToolStripMenuGet
        Me.ToolStripMenuGet.Name = "ToolStripMenuGet"
        Me.ToolStripMenuGet.Size = New System.Drawing.Size(282, 22)
        Me.ToolStripMenuGet.Text = "Get"
        'ToolStripMenuGetCreateWSDL
        Me.ToolStripMenuGetCreateWSDL.Name = "ToolStripMenuGetCreateWSDL"
        Me.ToolStripMenuGetCreateWSDL.Size = New System.Drawing.Size(282, 22)
        Me.ToolStripMenuGetCreateWSDL.Text = "Create WSDL from LORVATRO XML Connector"
        Me.ToolStripMenuGetCreateWSDL.Visible = False
        'ContextMenuStripImportWSDL
        Me.ContextMenuStripImportWSDL.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ContextMenuStripImportWSDL.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemWSDLImport, Me.ToolStripMenuItemResponse})
        Me.ContextMenuStripImportWSDL.Name = "ContextMenuStripImportWSDL"
        Me.ContextMenuStripImportWSDL.Size = New System.Drawing.Size(287, 70)
        'ToolStripMenuItemWSDLImport
        Me.ToolStripMenuItemWSDLImport.Name = "ToolStripMenuItemWSDLImport"
        Me.ToolStripMenuItemWSDLImport.Size = New System.Drawing.Size(286, 22)
        Me.ToolStripMenuItemWSDLImport.Text = "Import WSDL Using Wizard"
        'ToolStripMenuItemResponse
        Me.ToolStripMenuItemResponse.Name = "ToolStripMenuItemResponse"
        Me.ToolStripMenuItemResponse.Size = New System.Drawing.Size(286, 22)
        Me.ToolStripMenuItemResponse.Text = "Import WSDL From Server Response Tab"
        'PictureBox1
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = My.Resources.Resources.ProgressIndicator2
        Me.PictureBox1.Location = New System.Drawing.Point(1008, 557)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 15)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 105
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        'PictureBoxLORVATRO
        Me.PictureBoxLORVATRO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxLORVATRO.Image = My.Resources.Resources.logoLORVATROConsulting1
        Me.PictureBoxLORVATRO.Location = New System.Drawing.Point(1097, 2)
        Me.PictureBoxLORVATRO.Name = "PictureBoxLORVATRO"
        Me.PictureBoxLORVATRO.Size = New System.Drawing.Size(113, 56)
        Me.PictureBoxLORVATRO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBoxLORVATRO.TabIndex = 104
        Me.PictureBoxLORVATRO.TabStop = False
        'ContextMenuEXC
        Me.ContextMenuEXC.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemCreateWSDLfromEXC, Me.ToolStripMenuItemCreateWSDLfromEXCXSD, Me.ToolStripCreateWSDLfromResponse, Me.ToolStripMenuItem4, Me.EXCIntegrationWizardToolStripMenuItem, Me.CustomWSDLCreationToolStripMenuItem})
        Me.ContextMenuEXC.Name = "ContextMenuEXC"
        Me.ContextMenuEXC.Size = New System.Drawing.Size(430, 136)
        'ToolStripMenuItemCreateWSDLfromEXC
        Me.ToolStripMenuItemCreateWSDLfromEXC.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ToolStripMenuItemCreateWSDLfromEXC.Name = "ToolStripMenuItemCreateWSDLfromEXC"
        Me.ToolStripMenuItemCreateWSDLfromEXC.Size = New System.Drawing.Size(429, 22)
        Me.ToolStripMenuItemCreateWSDLfromEXC.Text = "Create WSDL from LORVATRO XML Connector (GET)"
        'ToolStripMenuItemCreateWSDLfromEXCXSD
        Me.ToolStripMenuItemCreateWSDLfromEXCXSD.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ToolStripMenuItemCreateWSDLfromEXCXSD.Name = "ToolStripMenuItemCreateWSDLfromEXCXSD"
        Me.ToolStripMenuItemCreateWSDLfromEXCXSD.Size = New System.Drawing.Size(429, 22)
        Me.ToolStripMenuItemCreateWSDLfromEXCXSD.Text = "Create WSDL from LORVATRO XML Connector (GET) + XSD"
        'ToolStripCreateWSDLfromResponse
        Me.ToolStripCreateWSDLfromResponse.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ToolStripCreateWSDLfromResponse.Name = "ToolStripCreateWSDLfromResponse"
        Me.ToolStripCreateWSDLfromResponse.Size = New System.Drawing.Size(429, 22)
        Me.ToolStripCreateWSDLfromResponse.Text = "Create WSDL from LORVATRO XML Connector (response tab ifwsdl)"
        'ToolStripMenuItem4
        Me.ToolStripMenuItem4.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(429, 22)
        Me.ToolStripMenuItem4.Text = "Create WSDL from LORVATRO XML Connector (response tab ifwsdl) + XSD"
        'EXCIntegrationWizardToolStripMenuItem
        Me.EXCIntegrationWizardToolStripMenuItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.EXCIntegrationWizardToolStripMenuItem.Name = "EXCIntegrationWizardToolStripMenuItem"
        Me.EXCIntegrationWizardToolStripMenuItem.Size = New System.Drawing.Size(429, 22)
        Me.EXCIntegrationWizardToolStripMenuItem.Text = "EXC Integration Wizard"
        'CustomWSDLCreationToolStripMenuItem
        Me.CustomWSDLCreationToolStripMenuItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.CustomWSDLCreationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TalvoZoToolStripMenuItem1})
        Me.CustomWSDLCreationToolStripMenuItem.Name = "CustomWSDLCreationToolStripMenuItem"
        Me.CustomWSDLCreationToolStripMenuItem.Size = New System.Drawing.Size(429, 22)
        Me.CustomWSDLCreationToolStripMenuItem.Text = "Custom WSDL Creation"
        'TalvoZoToolStripMenuItem1
        Me.TalvoZoToolStripMenuItem1.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.TalvoZoToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CreateTMIWSDLFromEXCToolStripMenuItem2, Me.CreateTMIWSDLresponseTabToolStripMenuItem})
        Me.TalvoZoToolStripMenuItem1.Name = "TalvoZoToolStripMenuItem1"
        Me.TalvoZoToolStripMenuItem1.Size = New System.Drawing.Size(123, 22)
        Me.TalvoZoToolStripMenuItem1.Text = "TalvoZo"
        'CreateTMIWSDLFromEXCToolStripMenuItem2
        Me.CreateTMIWSDLFromEXCToolStripMenuItem2.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.CreateTMIWSDLFromEXCToolStripMenuItem2.Name = "CreateTMIWSDLFromEXCToolStripMenuItem2"
        Me.CreateTMIWSDLFromEXCToolStripMenuItem2.Size = New System.Drawing.Size(278, 22)
        Me.CreateTMIWSDLFromEXCToolStripMenuItem2.Text = "Create BRAVIBEX WSDL (response tab ifwsdl)"
        'CreateTMIWSDLresponseTabToolStripMenuItem
        Me.CreateTMIWSDLresponseTabToolStripMenuItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.CreateTMIWSDLresponseTabToolStripMenuItem.Name = "CreateTMIWSDLresponseTabToolStripMenuItem"
        Me.CreateTMIWSDLresponseTabToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.CreateTMIWSDLresponseTabToolStripMenuItem.Text = "Create BRAVIBEX WSDL (GET)"
        'frmMain
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(203, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1214, 573)
        Me.Controls.Add(Me.PictureBoxLORVATRO)
        Me.Controls.Add(Me.EpOlabel2)
        Me.Controls.Add(Me.txtCurrentFile)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.txtConfigurationFile)
        Me.Controls.Add(Me.lblConfigFile)
        Me.Controls.Add(Me.prBar)
        Me.Controls.Add(Me.SplitContainerMain)
        Me.Controls.Add(Me.MenuMain)
        Me.Controls.Add(Me.PictureBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuMain
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "XML Transmitter"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ContextMenuClear.ResumeLayout(False)
        CType(Me.Timer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.ResumeLayout(False)
        Me.tabControlSend.ResumeLayout(False)
        Me.tab__0.ResumeLayout(False)
        Me.tab__0.PerformLayout()
        Me.tabControlReceived.ResumeLayout(False)
        Me.received_tab__0.ResumeLayout(False)
        Me.received_tab__0.PerformLayout()
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel1.PerformLayout()
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        Me.SplitContainer4.ResumeLayout(False)
        CType(Me.rtxtSendHttpHeader, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rtxtReceivedHttpHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmnuitemLog.ResumeLayout(False)
        Me.MenuMain.ResumeLayout(False)
        Me.MenuMain.PerformLayout()
        Me.SplitContainerMain.Panel1.ResumeLayout(False)
        Me.SplitContainerMain.Panel1.PerformLayout()
        Me.SplitContainerMain.Panel2.ResumeLayout(False)
        Me.SplitContainerMain.ResumeLayout(False)
        CType(Me.pictFirst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuPost.ResumeLayout(False)
        Me.ContextMenuCreateWSDL.ResumeLayout(False)
        Me.ContextMenuGet.ResumeLayout(False)
        Me.ContextMenuStripImportWSDL.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxLORVATRO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuEXC.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
