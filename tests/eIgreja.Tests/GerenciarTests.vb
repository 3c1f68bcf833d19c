''' <summary>
''' Drives frmGerenciarFull, where a person is picked and entradas, saídas or the person's own data
''' are saved, and reads the results from the current year's EntradaSaida and Saldo tables.
''' Movimentos joins each movement to its day row so that flag, history and day can be checked
''' together. Cadastros seeds the person and the histories that the tests pick at index 0.
''' </summary>
Public Class GerenciarTests
    Inherits Teste

    Private ReadOnly ano As Integer = Now.Year

    ''' <summary>
    ''' Both tables are kept per year, with ano appended to the name; ordering by IdES gives
    ''' insertion order, and the result columns are read back by upper-case names.
    ''' </summary>
    Private Function Movimentos() As DataTable
        Return Tabela("SELECT e.IdES, e.ES, e.IdHistorico, e.ValorES, s.DiaSaldoAtual FROM EntradaSaida" & ano &
                      " e JOIN Saldo" & ano & " s ON s.IdSaldo = e.IdSaldo ORDER BY e.IdES")
    End Function

    <Fact>
    Public Sub Nova_entrada_e_nova_saida_vao_para_hoje_com_o_historico_escolhido()
        Dim ids = Cadastros()
        Using f As New frmGerenciarFull()
            f.Show()
            f.cmbPessoa.SelectedIndex = 0
            f.cmbHistoricoE.SelectedIndex = 0
            f.txtValorE.Text = "100,00"
            f.btnSalvarE.PerformClick()
            f.rbSaida.PerformClick()
            f.cmbHistoricoS.SelectedIndex = 0
            f.txtValorS.Text = "30,00"
            f.btnSalvarS.PerformClick()
            Assert.DoesNotContain(Mensagens, Function(m) m.StartsWith("Operação NÃO realizada!"))
            Dim t = Movimentos()
            Assert.Equal(2, t.Rows.Count)
            Assert.Equal("T", t.Rows(0)("ES"))
            Assert.Equal(ids(0), t.Rows(0)("IDHISTORICO"))
            Assert.Equal(Now.Date, t.Rows(0)("DIASALDOATUAL"))
            Assert.Equal("F", t.Rows(1)("ES"))
            Assert.Equal(ids(1), t.Rows(1)("IDHISTORICO"))
            Assert.Equal(Now.Date, t.Rows(1)("DIASALDOATUAL"))
            Assert.Equal(2, f.dgvUmDizimista.Rows.Count)

            'Sem o livro do ano atual a nova entrada é recusada
            arrLivroVersao = New ArrayList From {"SALDO" & (ano - 1)}
            f.rbEntrada.PerformClick()
            f.txtValorE.Text = "5,00"
            ' With only the previous year's Saldo table left in arrLivroVersao, the form finds no
            ' book for this year, so this save is refused and the count stays 2.
            f.btnSalvarE.PerformClick()
            Assert.Contains(Mensagens, Function(m) m.StartsWith("Operação NÃO realizada!"))
            Assert.Equal(2, Movimentos().Rows.Count)
        End Using
        ' Today's balance is the 100 entered minus the 30 paid out, which is 70; the refused 5,00
        ' is not part of it.
        Assert.Equal(70D, Executar("SELECT SaldoAtual FROM Saldo" & ano & " WHERE DiaSaldoAtual = CURRENT_DATE"))
    End Sub

    <Fact>
    Public Sub Nova_depois_de_selecionar_um_movimento_inclui_sem_alterar_o_antigo()
        Cadastros()
        Using f As New frmGerenciarFull()
            f.Show()
            f.cmbPessoa.SelectedIndex = 0
            f.cmbHistoricoE.SelectedIndex = 0
            f.txtValorE.Text = "10,00"
            f.btnSalvarE.PerformClick()
            ' With a movement selected, Nova must drop that selection so the save inserts; 10 and
            ' 20 both remain, in that order.
            f.dgvUmDizimista.CurrentCell = f.dgvUmDizimista.Rows(0).Cells("ValorES")
            f.btnNovaE.PerformClick()
            f.txtValorE.Text = "20,00"
            f.btnSalvarE.PerformClick()
            Dim t = Movimentos()
            Assert.Equal(2, t.Rows.Count)
            Assert.Equal(10D, t.Rows(0)("VALORES"))
            Assert.Equal(20D, t.Rows(1)("VALORES"))
        End Using
    End Sub

    <Fact>
    Public Sub Alterar_pessoa_sem_cpf_grava_vazio()
        Cadastros()
        Using f As New frmGerenciarFull()
            f.Show()
            f.cmbPessoa.SelectedIndex = 0
            f.txtComentario.Text = "novo comentario"
            f.btnAlterar.PerformClick()
            Assert.Equal(0, f.cmbPessoa.SelectedIndex)
        End Using
        Assert.Equal("novo comentario", Executar("SELECT ComentarioPessoa FROM Pessoa"))
        ' A person without a CPF keeps an empty string, not NULL, in CpfCnpj after the change.
        Assert.Equal("", Executar("SELECT CpfCnpj FROM Pessoa"))
    End Sub
End Class
