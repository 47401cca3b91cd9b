' On load, the form creates a favorites object and calls its CreateXML; the OK and Cancel buttons
' each only close the form.
Imports LORVATRO.UI
Imports LORVATRO.config
Public Class frmAddFavoreties
    Inherits LORVATRO.UI.frmUI

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    Private Sub btnOK_myClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.myClick
        Me.Close()

    End Sub

    Private Sub btnCancel_myClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.myClick
        Me.Close()
    End Sub

    Private Sub Add()


    End Sub

    Private Sub frmAddFavoreties_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A new object is made on each load and is not kept after the handler ends.
        Dim favorites As New cFavorities
        favorites.CreateXML()
    End Sub

End Class
