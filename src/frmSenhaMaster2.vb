Public Class frmSenhaMaster2
    Inherits System.Windows.Forms.Form

End Class
