Public Class frmItemEstoque
    Inherits System.Windows.Forms.Form

End Class
