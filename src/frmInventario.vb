Public Class frmInventario
    Inherits System.Windows.Forms.Form

End Class
