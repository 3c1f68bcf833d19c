Public Class frmLicenca
    Inherits System.Windows.Forms.Form

End Class
