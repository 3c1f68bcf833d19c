Option Compare Text

''' <summary>Changes the access password (autor.dll) with the module's "modo2" functions.</summary>
Public Class frmSenhaMaster2

    Private Sub frmSenhaMaster2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs on every load, before ValidaSenha2 is used in btnSalvar_Click.
        LerCriarSenha2()
        txtSenhaAtual.Text = ""
        txtSenhaNova.Text = ""
        txtConfirmar.Text = ""
    End Sub

    Private Sub btnSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvar.Click
        ' The current password goes through CodificarSenha before ValidaSenha2, while
        ' CriarArquivoSenha2 receives the new one as typed.
        If Not ValidaSenha2(CodificarSenha(txtSenhaAtual.Text)) Then
            txtSenhaAtual.SelectAll()
            txtSenhaAtual.Focus()
            Exit Sub
        End If
        ' Checks run in order: current password, CriticarSenha's rules, confirmation, then the
        ' write. Each failure focuses its field and stops, so nothing is written until every check
        ' passes.
        If Not CriticarSenha(txtSenhaNova.Text) Then
            txtSenhaNova.Focus()
            Exit Sub
        End If
        ' Option Compare Text makes this comparison ignore case, so "Abc" confirms "abc".
        If txtSenhaNova.Text <> txtConfirmar.Text Then
            MsgBox("A confirmação não confere com a nova senha.", MsgBoxStyle.Information, "Senha...")
            txtConfirmar.SelectAll()
            txtConfirmar.Focus()
            Exit Sub
        End If
        If Not CriarArquivoSenha2(txtSenhaNova.Text) Then
            MsgBox("Erro ao gravar a nova senha.", MsgBoxStyle.Information, "Erro...")
            Exit Sub
        End If
        MsgBox("Senha alterada com sucesso!", MsgBoxStyle.Information, "Senha...")
        Me.Close()
    End Sub

    Private Sub btnFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechar.Click
        Me.Close()
    End Sub
End Class
