Public Class frmMainFlow
    Inherits System.Windows.Forms.Form
    Friend WithEvents mnuRestaurarBD As New ToolStripMenuItem

    Public Sub RecalcularTodosSaldos()
    End Sub

    Public Sub UpdateSaldo_com_dSetSaldo()
    End Sub
End Class
