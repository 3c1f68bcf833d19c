Imports System.IO

Public Class SenhaTests
    Inherits Teste

    Public Sub New()
        ' xUnit builds a new instance for each test, so autor.dll is deleted from the startup
        ' folder before every test.
        File.Delete(Path.Combine(Application.StartupPath, "autor.dll"))
    End Sub

    Private Sub MudarSenha(ByVal atual As String, ByVal nova As String)
        Using f As New frmSenhaMaster2()
            f.Show()
            ' The confirmation always matches the new password, so only the length and
            ' current-password checks decide the outcome.
            f.txtSenhaAtual.Text = atual
            f.txtSenhaNova.Text = nova
            f.txtConfirmar.Text = nova
            f.btnSalvar.PerformClick()
        End Using
    End Sub

    Private Function SenhaAceita(ByVal senha As String) As Boolean
        Using f As New frmSenhaCheck()
            f.Show()
            f.txtSenha.Text = senha
            f.btnOk.PerformClick()
        End Using
        ' The result is read from arrSenha(1) after the form is disposed, and the value 1 counts
        ' as accepted.
        Return arrSenha(1) = 1
    End Function

    <Fact>
    Public Sub Senha_trocada_vale_e_a_antiga_nao()
        MudarSenha(strSenhaMaster, "nova-senha7")
        Assert.Contains("Senha alterada com sucesso!", Mensagens)
        Assert.True(SenhaAceita("nova-senha7"))
        Assert.False(SenhaAceita(strSenhaMaster))
        Assert.Contains("Senha inválida.", Mensagens)
    End Sub

    <Fact>
    Public Sub Senha_curta_ou_sem_a_atual_certa_e_recusada()
        ' "abc" has 3 characters, which is below the 6 to 17 range in the expected message.
        MudarSenha(strSenhaMaster, "abc")
        Assert.Contains("A senha deve ter de 6 a 17 caracteres.", Mensagens)
        MudarSenha("errada", "outra-senha")
        Assert.Contains("Senha inválida.", Mensagens)
        ' Neither rejected attempt may change the stored password.
        Assert.Equal(strSenhaMaster, LerSenha2())
    End Sub

    <Fact>
    Public Sub Restaurar_so_segue_com_a_senha_certa()
        CriarArquivoSenha2("segredo123")
        Dim tentativa As String = "errada1"
        AcaoForm = Sub(frm)
                       Dim s = TryCast(frm, frmSenhaCheck)
                       If s Is Nothing OrElse s.txtSenha.Text <> "" Then frm.Close() : Return
                       s.txtSenha.Text = tentativa
                       s.btnOk.PerformClick()
                   End Sub
        Dim principal As New frmMainIni()
        principal.mnuRestaurarBD.PerformClick()
        ' With the wrong password, restore must stop before it asks for a backup.
        Assert.DoesNotContain("Selecione um backup válido para restaurar. ", Mensagens)

        tentativa = "segredo123"
        Respostas.Enqueue(DialogResult.Cancel)
        principal.mnuRestaurarBD.PerformClick()
        Assert.Contains("Selecione um backup válido para restaurar. ", Mensagens)
        principal.Dispose()
    End Sub

    <Fact>
    Public Sub Dados_seguros_copia_o_banco_para_Backup_com_a_data()
        Dim pasta As String = Path.Combine(Application.StartupPath, "Backup")
        ' Old copies are removed so they can't satisfy the asserts or shift the "(2)" numbering.
        If Directory.Exists(pasta) Then Directory.Delete(pasta, True)
        Using f As New frmSeguranca()
            f.Show()
            f.btnCopiar.PerformClick()
            ' A second copy on the same day must get the "(2)" suffix and not overwrite the first.
            f.btnCopiar.PerformClick()
        End Using
        Dim nome As String = "eIgreja_" & Format(Now.Date, "yyyy_MM_dd")
        Assert.True(File.Exists(Path.Combine(pasta, nome & ".FDB")))
        Assert.True(File.Exists(Path.Combine(pasta, nome & "(2).FDB")))
    End Sub
End Class
