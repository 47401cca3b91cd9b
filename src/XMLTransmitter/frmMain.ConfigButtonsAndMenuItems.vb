' Declares, for one part of the main form class, the fields holding a configuration button, two
' save-as buttons, two labels and several menu items; WithEvents lets methods of the class bind to
' their events through Handles clauses.
Imports LORVATRO
Imports LORVATRO.UI
Imports System.Xml.XPath
Imports EPOXML
Imports LORVATRO.XmlTrans.Config
Imports LORVATRO.Var
Imports LORVATRO.Storage
Imports LORVATRO.XmlTrans.StorageFac
Imports System.Web.Services.Protocols
Imports LORVATRO.Licence

Partial Public Class frmMain
    Inherits LORVATRO.UI.frmUImain

#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' Renaming any of these fields means renaming the Handles clauses that refer to it, since they
    ''' name the field directly.
    ''' </summary>
    Friend WithEvents btnOpenConfig As LORVATRO.UI.EPObutton
    Friend WithEvents MenuItem50 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem52 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem53 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem54 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem59 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem58 As LORVATRO.UI.LorvatroItem2
    ''' <summary>
    ''' The labels are declared WithEvents too, so their events can be handled the same way as the
    ''' buttons'.
    ''' </summary>
    Friend WithEvents lblTimeout As LORVATRO.UI.EPOlabel
    Friend WithEvents lblPort As LORVATRO.UI.EPOlabel
    ''' <summary>
    ''' lbtnSaveAS and btnSaveAS are separate fields of the same button type, so a handler bound to
    ''' one does not respond to the other.
    ''' </summary>
    Friend WithEvents lbtnSaveAS As LORVATRO.UI.EPObutton
    Friend WithEvents MenuItem55 As LORVATRO.UI.LorvatroItem2
    Friend WithEvents MenuItem56 As LORVATRO.UI.LorvatroItem2
    ''' <summary>
    ''' menuStop is typed LorvaTroItemEnd, unlike the LorvatroItem2 menu items, so its handlers must
    ''' match that type's events.
    ''' </summary>
    Friend WithEvents menuStop As LORVATRO.UI.LorvaTroItemEnd
    Friend WithEvents btnSaveAS As LORVATRO.UI.EPObutton
    Friend WithEvents MenuItem51 As LORVATRO.UI.LorvatroItem2
#End Region

End Class
