Public Class frmSerial
    Inherits System.Windows.Forms.Form

End Class
