Public Class frmShare2
    Inherits System.Windows.Forms.Form

End Class
