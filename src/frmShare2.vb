Option Compare Text

''' <summary>
''' Trial notice shown at start while the serial is not valid. It only shows the trial state
''' (read from newigr.dll) and opens the serial screens; it changes no licence state.
''' </summary>
Public Class frmShare2

    Private Sub frmShare2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ReadNewigrDll()
        lblTitulo.Text = strNomeEmpresaStandard
        lblUsos.Text = "Cadastros usados: " & strCliquesPermitidos & " de " & cliquesPermitidos
        lblInstalacao.Text = "Número de instalação: " & strNumeroInstalacaoRFthor
    End Sub

    Private Sub btnContinuar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinuar.Click
        Me.Close()
    End Sub

    Protected Overridable Sub btnObterSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnObterSerial.Click
        frmSerial.ShowDialog()
    End Sub

    Private Sub btnEntrarSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEntrarSerial.Click
        frmEntrarSerial.ShowDialog()
    End Sub
End Class
