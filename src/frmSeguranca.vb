Public Class frmSeguranca
    Inherits System.Windows.Forms.Form

End Class
