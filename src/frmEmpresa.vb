Public Class frmEmpresa
    Inherits System.Windows.Forms.Form

End Class
