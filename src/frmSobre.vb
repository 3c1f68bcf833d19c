Public Class frmSobre
    Inherits System.Windows.Forms.Form

End Class
