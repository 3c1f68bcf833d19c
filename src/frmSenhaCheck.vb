Option Compare Text

''' <summary>
''' Asks for the access password. arrSenha(1) becomes 1 only when ValidaSenha2 accepts it; the
''' caller (RestaurarDatabase) goes on only then.
''' </summary>
Public Class frmSenhaCheck

    Private Sub frmSenhaCheck_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Array.Clear(arrSenha, 0, arrSenha.Length)
        txtSenha.Text = ""
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If ValidaSenha2(CodificarSenha(txtSenha.Text)) Then
            arrSenha(1) = 1
            Me.Close()
        Else
            txtSenha.SelectAll()
            txtSenha.Focus()
        End If
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
End Class
