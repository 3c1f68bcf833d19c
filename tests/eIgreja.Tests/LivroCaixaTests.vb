''' <summary>
''' Works the year's cash book in frmMainFlow. Lancar picks a day row and saves one movement, and
''' SaldoDoDia reads that day's stored balance back from the year's Saldo table. The tests check
''' that balances carry forward from the opening balance, that edits and deletes recompute them,
''' that a new fiscal year gets its own tables, and that the trial limit blocks a save.
''' </summary>
Public Class LivroCaixaTests
    Inherits Teste

    Private ReadOnly ano As Integer = Now.Year

    Private Sub Lancar(ByVal f As frmMainFlow, ByVal dia As Date, ByVal entrada As Boolean, ByVal valor As String)
        ' The book grid has one row per day, so the row index is DayOfYear - 1; for example, 3
        ' February is day 34, which is row 33.
        f.dgvLivro.CurrentCell = f.dgvLivro.Rows(dia.DayOfYear - 1).Cells("Dia")
        If entrada Then f.rdEntrada.Checked = True Else f.rdSaida.Checked = True
        f.cmbHistorico.SelectedIndex = 0
        f.cmbPessoa.SelectedIndex = 0
        f.txtValor.Text = valor
        f.btnSalvar.PerformClick()
    End Sub

    Private Function SaldoDoDia(ByVal dia As Date) As Object
        Dim t = Tabela("SELECT SaldoAtual FROM Saldo" & ano & " WHERE DiaSaldoAtual='" & dia.ToString("yyyy-MM-dd") & "'")
        Return t.Rows(0)(0)
    End Function

    <Fact>
    Public Sub Entrada_e_saida_em_dois_dias_dao_o_saldo_de_cada_dia_e_nulo_depois()
        Cadastros()
        Executar("UPDATE SaldoAnterior" & ano & " SET SaldoAnterior = 10")
        Using f As New frmMainFlow()
            f.Show()
            Lancar(f, New Date(ano, 2, 3), True, "100,00")
            Lancar(f, New Date(ano, 2, 10), False, "30,50")
            ' An opening balance of 10 plus 100 on 3 February gives 110, which carries through 9
            ' February; 10 February subtracts 30,50 and reaches 79,50. 11 February comes after the
            ' last movement and holds NULL, while 1 January already shows the opening 10.
            Assert.Equal(110D, SaldoDoDia(New Date(ano, 2, 3)))
            Assert.Equal(110D, SaldoDoDia(New Date(ano, 2, 9)))
            Assert.Equal(79.5D, SaldoDoDia(New Date(ano, 2, 10)))
            Assert.Equal(DBNull.Value, SaldoDoDia(New Date(ano, 2, 11)))
            Assert.Equal(10D, SaldoDoDia(New Date(ano, 1, 1)))
            Assert.Equal(Format(79.5, "###,###,##0.00"), f.lblSaldoAtual.Text)
            Assert.Equal("T", Executar("SELECT ES FROM EntradaSaida" & ano & " WHERE ValorES = 100"))
        End Using
    End Sub

    <Fact>
    Public Sub Editar_e_excluir_um_movimento_refazem_os_saldos()
        Cadastros()
        Using f As New frmMainFlow()
            f.Show()
            Lancar(f, New Date(ano, 3, 1), True, "50,00")
            Lancar(f, New Date(ano, 3, 5), True, "20,00")
            ' Selecting the 1 March day and its first movement makes this save change 50 to 40, so
            ' 5 March becomes 40 + 20 = 60.
            f.dgvLivro.CurrentCell = f.dgvLivro.Rows(New Date(ano, 3, 1).DayOfYear - 1).Cells("Dia")
            f.dgvMovimento.CurrentCell = f.dgvMovimento.Rows(0).Cells("Valor")
            f.dgvMovimento.Rows(0).Selected = True
            f.txtValor.Text = "40,00"
            f.btnSalvar.PerformClick()
            Assert.Equal(60D, SaldoDoDia(New Date(ano, 3, 5)))
            Assert.Equal(1, Convert.ToInt32(Executar("SELECT COUNT(*) FROM EntradaSaida" & ano & " WHERE ValorES = 40")))

            f.dgvLivro.CurrentCell = f.dgvLivro.Rows(New Date(ano, 3, 5).DayOfYear - 1).Cells("Dia")
            f.dgvMovimento.CurrentCell = f.dgvMovimento.Rows(0).Cells("Valor")
            f.dgvMovimento.Rows(0).Selected = True
            f.btnExcluir.PerformClick()
            ' Deleting the 5 March movement leaves 1 March at 40 and turns 5 March back to NULL,
            ' like any day after the last movement.
            Assert.Equal(40D, SaldoDoDia(New Date(ano, 3, 1)))
            Assert.Equal(DBNull.Value, SaldoDoDia(New Date(ano, 3, 5)))
        End Using
    End Sub

    <Fact>
    Public Sub Incluir_ano_fiscal_cria_as_tabelas_o_saldo_anterior_e_os_dias()
        Dim novo As Integer = ano + 3
        ' mnuIncluirAno opens frmIncluirAnoQualquer, which is filled with year ano+3 and an
        ' opening balance of 25,00 dated 31/12 of the year before; any other window is closed.
        AcaoForm = Sub(frm)
                       Dim q = TryCast(frm, frmIncluirAnoQualquer)
                       If q Is Nothing Then frm.Close() : Return
                       q.txtAnoAincluir.Text = novo.ToString
                       q.txtDiaSaldoAnterior.Text = "31/12/" & (novo - 1)
                       q.txtSaldoAnterior.Text = "25,00"
                       q.btnOk.PerformClick()
                   End Sub
        Using f As New frmMainFlow()
            f.Show()
            f.mnuIncluirAno.PerformClick()
            Assert.Contains("Saldo" & novo, arrLivroVersao.Cast(Of String), StringComparer.OrdinalIgnoreCase)
            Assert.Equal("Saldo" & novo, strSaldoVersao, StringComparer.OrdinalIgnoreCase)
            ' The new Saldo table has one row per day of that year, 365 or 366, and no movements
            ' yet.
            Assert.Equal(New Date(novo, 12, 31).DayOfYear, Convert.ToInt32(Executar("SELECT COUNT(*) FROM Saldo" & novo)))
            Assert.Equal(25D, Executar("SELECT SaldoAnterior FROM SaldoAnterior" & novo))
            Assert.Equal(0, Convert.ToInt32(Executar("SELECT COUNT(*) FROM EntradaSaida" & novo)))
            Assert.Equal(novo.ToString, f.cmbAno.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Lancamento_alem_do_limite_de_teste_e_recusado()
        Cadastros()
        ' With the used count at 51 and the allowance also at 51, the save is refused and no
        ' movement is written.
        WriteNewigrDll("123456", "51")
        strCliquesPermitidos = "51"
        Using f As New frmMainFlow()
            f.Show()
            Lancar(f, New Date(ano, 4, 1), True, "10,00")
            Assert.Equal(0, Convert.ToInt32(Executar("SELECT COUNT(*) FROM EntradaSaida" & ano)))
            Assert.Contains(Mensagens, Function(m) m.StartsWith("Operação NÃO realizada."))
        End Using
    End Sub
End Class
