' Sets up the transmitter's main window: the constructor shows a start form, builds the controls
' and then restores saved connection settings from config\options.xml. It also creates a per-day
' log folder, wires the header and view forms' update events, picks the send mode, builds the send
' headers and reopens a configuration. Most startup steps sit in their own Try block, so a failure
' is logged through AddInfoText as an "Alert" and startup goes on. The fields hold state shared
' with the rest of this partial class, such as the header lists, the FTP lists and the transfer
' and progress-bar modes.
Option Explicit On
Option Strict Off
Imports LORVATRO
Imports LORVATRO.Config
Imports System.Xml
Imports System.Linq
Imports System.IO
Imports System.ComponentModel
Imports Var.SharedVariables
Imports LORVATRO.UI
Imports System.Net.Mail


Partial Public Class frmMain
    Inherits LORVATRO.UI.frmUImain


    Friend WithEvents ToolStripMenuItemCreateWSDLfromEXCXSD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomWSDLCreationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TalvoZoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateTMIWSDLFromEXCToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EXCIntegrationWizardToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomWSDLCreationToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TalvozoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateTMIWSDLFromEXCToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateTMIWSDLresponseTabToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateTMIWSDLGETToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

#Region "Declarations"
    Private WithEvents LorvatroBrowser2 As LorvatroBrowser

    ''' <summary>
    ''' The field initializer runs before the constructor body, so frmStart already exists when New
    ''' shows it.
    ''' </summary>
    Dim WithEvents frmStart As New frmStart


    ''' <summary>
    ''' frmStart is shown and refreshed before InitializeComponent, so it is painted while the rest
    ''' of construction runs.
    ''' </summary>
    Public Sub New()
        With frmStart
            .Show()
            .Refresh()
        End With

        Me.WindowState = FormWindowState.Maximized
        InitializeComponent()

        ' Setting 10 here leaves a usable timeout if the Try block below fails before it reaches
        ' the saved timeout.
        numTimeout.Value = 10

        Me.BackColor = EPOcolors.backColorControls
        tab__0.BackColor = EPOcolors.backColorControls

        LocalSetting = Var.SharedVariables.WorkingDirectory & "\config\options.xml"
        Try
            ' One Try covers every read, so the first read or conversion that throws skips the
            ' rest and leaves those controls and useFireWall at their earlier values.
            txtURL.Text = config.options.returnValue("savetxtlastURL", LocalSetting)
            numPort.Value = config.options.returnValue("savetxtPort", LocalSetting)
            ' The stored password goes through Secure.myCode.makeCode with the default encoding
            ' before it is put in the text box.
            txtPassword.Text = Secure.myCode.makeCode(config.options.returnValue("savetxtPassword", LocalSetting), Secure.myCode.enm.enmDefaultCodeEncoding)
            txtUsername.Text = config.options.returnValue("savetxtLogin", LocalSetting)
            ' An empty saved timeout falls back to 10; otherwise the string is converted
            ' implicitly because Option Strict is Off.
            If config.options.returnValue("savenumTimeOut", LocalSetting) <> "" Then
                numTimeout.Value = config.options.returnValue("savenumTimeOut", LocalSetting)
            Else
                numTimeout.Value = 10
            End If
            ' CType from a string accepts "True" or "False"; any other text throws into the Catch.
            useFireWall = CType(config.options.returnValue("saveChboxUseFireWall", LocalSetting), Boolean)
        Catch
            Debug.WriteLine(Err.Description)
            AddInfoText(Err.Description, Now, Now, "Alert")
        End Try
        ' Months and days are not zero-padded, so month 3, day 7 ends in "_3_7".
        LogDirectory = Now.Year.ToString & "_" + Now.Month.ToString + "_" + Now.Day.ToString
        If Not System.IO.Directory.Exists(WorkingDirectory & "XML\" & LogDirectory) Then System.IO.Directory.CreateDirectory(WorkingDirectory & "XML\" & LogDirectory)
        Try
            SetMyNAME()
        Catch
            Debug.WriteLine(Err.Description)
            AddInfoText(Err.Description, Now, Now, "Alert")
        End Try


        ' Scale factor against a 1024-pixel-wide screen: a 1280-pixel primary screen gives 0.8 and
        ' a 1024-pixel one gives 1.
        ClassSharedVariables.ResolutionConst = 1024 / System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width

        ' These handlers let frmHeaders and frmView push their edits back into this form through
        ' events.
        AddHandler frmHeaders.UpdateSendHeaders, AddressOf UpdateSendHeaders
        AddHandler frmView.UpdateView, AddressOf UpdateView
        Try
            ' If the saved mode is missing or cannot be converted to eMode, HTTP_POST_GET is used.
            Mode = CType(config.options.returnValue("saveMode", LocalSetting), eMode)
        Catch
            Mode = eMode.HTTP_POST_GET
            AddInfoText(Err.Description, Now, Now, "Alert")
        End Try

        aLORVATRO_H = MakeHeaders()
        'Carico gli Headers di invio (stessi di default)
        Try
            If txtURL.Text.Length = 0 Then
                ' A default URL is filled in only when no saved URL was restored.
                txtURL.Text = "http://www.transmitter.example"
            End If
            RefreshControls()
        Catch
            Debug.WriteLine(Err.Description)
            AddInfoText(Err.Description, Now, Now, "Alert")
        End Try

        MakeHeaders_R_Blank()
        txtURL.Focus()

        Try
            OpenPrograms()
        Catch ex As Exception
            AddInfoText(Err.Description, Now, Now, "Alert")
        End Try
        Try
            ' Without a ConfigFile the last saved config_last.zip is reopened if it exists; with
            ' one, that file is opened and a set SendFile is opened as well.
            If ConfigFile Is Nothing Then
                If System.IO.File.Exists(WorkingDirectory & "config\config_last.zip") Then OpenConfiguration(WorkingDirectory & "config\config_last.zip")
            Else
                If System.IO.File.Exists(ConfigFile) Then OpenConfiguration(ConfigFile)
                If Not LORVATRO.Var.SharedVariables.SendFile Is Nothing Then OpenFile(LORVATRO.Var.SharedVariables.SendFile, False)
            End If
        Catch
            AddInfoText(Err.Description, Now, Now, "Alert")
        End Try
        Try
            ' OpenNewCard is read only when the combo box's selected index is above 0; if the
            ' conversion fails it becomes True, like its field default.
            If ComboBoxOpenResponseIn.SelectedIndex > 0 Then
                OpenNewCard = Convert.ToBoolean(config.options.returnValue("saveChboxOpenSource", WorkingDirectory))
            End If
        Catch ex2 As Exception
            OpenNewCard = True
        End Try
        comMethod.SelectedIndex = 0
        If StartUP Then OpenTemplate()

        Try
            ' The tab handlers are called directly with Nothing arguments so the controls that
            ' depend on the selected tabs match at startup; any exception is ignored.
            Call tabControlSend_SelectedIndexChanged(Nothing, Nothing)
            Call tabControlReceived_SelectedIndexChanged(Nothing, Nothing)
        Catch ex3 As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The designer components container is released only on an explicit Dispose; the base form
    ''' always runs its own cleanup.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents MenuItem1 As LORVATRO.UI.lorvatroItem1
    Friend WithEvents MenuItem5 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem6 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem7 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem8 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem9 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem10 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem14 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem17 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem18 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem20 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem21 As LORVATRO.UI.lorvatroItem1
    Friend WithEvents MenuItem22 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem23 As LORVATRO.UI.lorvatroItem1
    Friend WithEvents MenuItem25 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem24 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents lblURL As LORVATRO.UI.EPOlabel
    Friend WithEvents Label1 As LORVATRO.UI.EPOlabel
    Friend WithEvents Label2 As LORVATRO.UI.EPOlabel
    Friend WithEvents lblSend As LORVATRO.UI.EPOlabel
    Friend WithEvents lblReceived As LORVATRO.UI.EPOlabel
    Friend WithEvents MenuItem27 As LORVATRO.UI.LorvatroItem2

    Friend WithEvents txtPassword As LORVATRO.UI.EPOtextbox

    Dim change As Boolean = True
    Dim listener As Boolean = False
    Dim POST As Boolean = True
    Dim Interval As Double = 0
    Dim bResize As Boolean = False
    Dim bResizeHor As Boolean = False
    Dim pResize As Point
    Dim useFireWall As Boolean = False
    Dim prBarValue As Int16 = 10
    Dim OpenNewCard As Boolean = True

    ''' <summary>
    ''' VB array bounds are inclusive, so this holds 51 header slots, indexes 0 to 50.
    ''' </summary>
    Dim Lorvatro_H(50) As EPOXMLProtocolModuleSSL.HTTPheaders

    Dim aArrayListURL As ArrayList = New ArrayList

    Dim OpenConfigurationFileDialogLastPath As String = ""
    Dim SaveConfigurationFileLastPath As String


    Dim aLORVATRO_I As ArrayList = New ArrayList
    ''' <summary>
    ''' Replaced in the constructor by the list that MakeHeaders returns.
    ''' </summary>
    Dim aLORVATRO_H As ArrayList = New ArrayList
    Dim aLORVATRO_R As ArrayList = New ArrayList


    ''' <summary>
    ''' "N/A" stays the value until other code assigns licence and product data.
    ''' </summary>
    Dim pLicence As String = "N/A"
    Dim pProduct As String = "N/A"
    Dim bConn As Boolean = False

    ''' <summary>
    ''' Cartella dove salvare le richieste e le risposte xml ricevute
    ''' </summary>
    ''' <remarks></remarks>
    Dim LogDirectory As String

    Dim aFTP As New ArrayList
    Dim aFTPdir As New ArrayList
    Dim aFTPfile As New ArrayList
    ''' <summary>
    ''' Transfers start in the NONE state and the progress bar starts in grow mode.
    ''' </summary>
    Dim pTransfer As eTransfer = eTransfer.NONE
    Dim pBar As eBar = eBar.grow

    ''' <summary>
    ''' The status form is created together with this form and can be shown later without being
    ''' constructed again.
    ''' </summary>
    Dim f As New frmStatus

    Dim pLastTab As New TabPage

    Dim bCanChangePort As Boolean = True

#End Region


End Class
