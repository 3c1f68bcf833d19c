Public Class frmEntrarSerial
    Inherits System.Windows.Forms.Form
    Friend WithEvents lblValidado As New Label
End Class
