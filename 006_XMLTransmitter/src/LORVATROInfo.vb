Namespace cnet
    ''' <summary>
    ''' The info object frmMain creates before it writes the program log (frmMain.8.vb:326,
    ''' frmMain__1_.vb:258,272); it uses no member of it.
    ''' </summary>
    Public Class LORVATROInfo
    End Class
End Namespace
