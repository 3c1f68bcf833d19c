Public Class frmUnidade
    Inherits System.Windows.Forms.Form

End Class
