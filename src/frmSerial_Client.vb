Option Compare Text

''' <summary>frmSerial for the client module: the serial asked for is a client one.</summary>
Public Class frmSerial_Client
    Inherits frmSerial

    Private Sub frmSerial_Client_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "e-Igreja    *  MÓDULO CLIENTE - Obter Serial"
        lblModulo.Text = "Módulo: CLIENTE (peça um serial para cliente)"
    End Sub
End Class
