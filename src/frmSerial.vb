Option Compare Text

''' <summary>How to obtain a serial: shows the version and the installation number to send.</summary>
Public Class frmSerial

    Private Sub frmSerial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ReadNewigrDll is called first, so the two module strings shown are read after it.
        ReadNewigrDll()
        txtVersao.Text = strVersao
        txtInstalacao.Text = strNumeroInstalacaoRFthor
    End Sub

    Private Sub btnCopiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopiar.Click
        ' Joins the product name with the version, lblModulo's text (which frmSerial_Client
        ' replaces) and the installation number, one per line.
        Clipboard.SetText("e-Igreja " & txtVersao.Text & vbCrLf & lblModulo.Text & vbCrLf & "Número de instalação: " & txtInstalacao.Text)
        MsgBox("Dados copiados. Cole-os na mensagem ao fornecedor.", MsgBoxStyle.Information, "Copiar...")
    End Sub

    Private Sub btnFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechar.Click
        Me.Close()
    End Sub
End Class
