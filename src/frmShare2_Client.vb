Public Class frmShare2_Client
    Inherits System.Windows.Forms.Form

End Class
