Public Class frmSenhaCheck
    Inherits System.Windows.Forms.Form

End Class
