Public Class frmRazao
    Inherits System.Windows.Forms.Form
    Friend WithEvents lblRazao As New Label
    Friend WithEvents lblRazaoDetalhes As New Label
End Class
