Public Class frmSerialAtual
    Inherits System.Windows.Forms.Form

End Class
