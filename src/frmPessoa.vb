Public Class frmPessoa
    Inherits System.Windows.Forms.Form
    Friend WithEvents lblInserir As New Label
End Class
