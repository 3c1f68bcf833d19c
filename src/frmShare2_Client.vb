Option Compare Text

''' <summary>Trial notice of the client module: frmShare2 with the client's wording and serial screen.</summary>
Public Class frmShare2_Client
    Inherits frmShare2

    Private Sub frmShare2_Client_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "e-Igreja    *  MÓDULO CLIENTE"
        lblAviso.Text = "Módulo CLIENTE em avaliação. Sem um serial válido para cliente o programa permite um número limitado de cadastros."
    End Sub

    Protected Overrides Sub btnObterSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmSerial_Client.ShowDialog()
    End Sub
End Class
