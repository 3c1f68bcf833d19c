Public Class frmSerial_Client
    Inherits System.Windows.Forms.Form

End Class
