Namespace cnet
    ''' <summary>
    ''' The info object frmMain creates before it writes the program log (MenuItem32_Click,
    ''' SaveProgramLogToolStripMenuItem_Click); it uses no member of it.
    ''' </summary>
    Public Class LORVATROInfo
    End Class
End Namespace
