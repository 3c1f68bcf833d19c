Imports Microsoft.Reporting.WinForms

Public Class RelatorioTests
    Inherits Teste

    Private ReadOnly ano As Integer = Now.Year

    ''' <summary>A book with an opening balance of 10 and movements in January and February.</summary>
    Public Sub New()
        ' xUnit builds a new instance for every test, so each test starts from this book: 150 in
        ' and 40,50 out in January, and 100 in on 10 February.
        Dim ids = Cadastros()
        Executar("UPDATE SaldoAnterior" & ano & " SET SaldoAnterior = 10")
        Lancar(New Date(ano, 1, 5), "T", ids(0), "Dizimo", 150D)
        Lancar(New Date(ano, 1, 7), "F", ids(1), "Energia", 40.5D)
        Lancar(New Date(ano, 2, 10), "T", ids(0), "Dizimo", 100D)
        Using livro As New frmMainFlow()
            ' The balances are recomputed from the movements inserted by plain SQL and then
            ' written back through dSetSaldo, so the Saldo rows reflect them.
            livro.RecalcularTodosSaldos()
            livro.UpdateSaldo_com_dSetSaldo()
        End Using
        dSetSaldoAnterior.Tables.Clear()    'as right after the start: no report has loaded it yet
    End Sub

    Private Sub Lancar(ByVal dia As Date, ByVal es As String, ByVal idHistorico As Integer, ByVal nome As String, ByVal valor As Decimal)
        ' Inserts one movement by selecting the IdSaldo of that day's row, so nothing is inserted
        ' if that day is missing. The value is written with the invariant culture, so 40,5 reaches
        ' the SQL as 40.5.
        Executar("INSERT INTO EntradaSaida" & ano & " (IdSaldo, HistoricoES, HistoricoComplementar, ValorES, ES, IdPessoa, IdHistorico, Quantidade) " &
                 "SELECT IdSaldo, '" & nome & "', 'x', " & valor.ToString(Globalization.CultureInfo.InvariantCulture) & ", '" & es & "', 1, " & idHistorico & ", 1 FROM Saldo" & ano &
                 " WHERE DiaSaldoAtual = '" & dia.ToString("yyyy-MM-dd") & "'")
    End Sub

    ''' <summary>
    ''' Opens the report form, picks month mes (combo index mes - 1) and, when dia is above 0, day
    ''' dia, then clicks the chosen toolbar button and returns the viewer's LocalReport.
    ''' </summary>
    Private Function Rodar(ByVal botao As Func(Of frmRelatorio, ToolStripButton), ByVal mes As Integer, Optional ByVal dia As Integer = 0) As LocalReport
        Using r As New frmRelatorio()
            r.Show()
            r.cmbMes.SelectedIndex = mes - 1
            If dia > 0 Then r.cmbDia.SelectedIndex = dia - 1
            botao(r).PerformClick()
            Return r.rpvLivro.LocalReport
        End Using
    End Function

    Private Shared Function Par(ByVal rel As LocalReport, ByVal nome As String) As String
        ' Single throws unless exactly one parameter has that name.
        Return rel.Parameters.Single(Function(p) p.Name = nome).Value
    End Function

    Private Shared Function Dados(ByVal rel As LocalReport) As DataTable
        ' Only the first data source is read, as a DataTable.
        Return CType(rel.DataSources(0).Value, DataTable)
    End Function

    <Fact>
    Public Sub Livro_do_mes()
        Dim rel = Rodar(Function(r) r.tstLivro, 2)
        Assert.EndsWith("rptMensal.rdlc", rel.ReportPath)
        ' February opens with January's close, 10 + 150 - 40,50 = 119,50, and ends at 219,50 after
        ' the 100 is added; row 9 is 10 February.
        Assert.Equal("119,50", Par(rel, "parSaldoAnterior"))
        Assert.Equal("219,50", Par(rel, "parSaldoAtual"))
        Assert.Equal(100D, Dados(rel).Rows(9)("ENTRADA"))
    End Sub

    <Fact>
    Public Sub Mensal_de_janeiro_parte_do_saldo_anterior_do_ano()
        Dim rel = Rodar(Function(r) r.tstMensal, 1)
        Assert.Equal("10,00", Par(rel, "parSaldoAnterior"))
        Assert.Equal("119,50", Par(rel, "parSaldoAtual"))
        ' Row 4 is 5 January, which carries the 150 entrada.
        Assert.Equal(150D, Dados(rel).Rows(4)("ENTRADA"))
        'Sem a linha do saldo anterior, janeiro parte de zero
        Executar("DELETE FROM SaldoAnterior" & ano)
        rel = Rodar(Function(r) r.tstMensal, 1)
        Assert.Equal("0,00", Par(rel, "parSaldoAnterior"))
    End Sub

    <Fact>
    Public Sub Mensal_detalhes_soma_entradas_e_saidas_do_mes()
        Dim rel = Rodar(Function(r) r.tstMensalDetalhes, 1)
        Assert.Equal("150,00", Par(rel, "parSumEntrada"))
        Assert.Equal("40,50", Par(rel, "parSumSaida"))
        Assert.Equal("119,50", Par(rel, "parSaldoAtual"))
    End Sub

    <Fact>
    Public Sub Anual_le_o_saldo_anterior_mesmo_sendo_o_primeiro_relatorio()
        Dim rel = Rodar(Function(r) r.tstAnual, 1)
        Assert.Equal("10,00", Par(rel, "parSaldoAnterior"))
        Assert.Equal("219,50", Par(rel, "parSaldoFinalAnual"))
        ' There is one data row for each day of the year, 365 or 366.
        Assert.Equal(New Date(ano, 12, 31).DayOfYear, Dados(rel).Rows.Count)
    End Sub

    <Fact>
    Public Sub Anual_detalhes_soma_o_ano()
        Dim rel = Rodar(Function(r) r.tstAnualDetalhes, 1)
        ' The year's entradas are 150 + 100 = 250.
        Assert.Equal("250,00", Par(rel, "parSumEntrada"))
        Assert.Equal("40,50", Par(rel, "parSumSaida"))
        Assert.Equal("219,50", Par(rel, "parSaldoAtual"))
    End Sub

    <Fact>
    Public Sub Anual_total_le_o_saldo_anterior()
        Dim rel = Rodar(Function(r) r.tstAnualTotal, 1)
        Assert.Equal("10,00", Par(rel, "parSaldoAnterior"))
        Assert.Equal("219,50", Par(rel, "parSaldoFinalAnual"))
    End Sub

    <Fact>
    Public Sub Diario_mostra_cada_dia_do_mes()
        Dim rel = Rodar(Function(r) r.tstDiario, 1)
        Dim t = Dados(rel)
        Assert.Equal(31, t.Rows.Count)
        Assert.Equal(150D, t.Rows(4)("ENTRADA"))
        ' Rows follow the days of January, so rows 4 and 6 are 5 and 7 January.
        Assert.Equal(40.5D, t.Rows(6)("SAIDA"))
    End Sub

    <Fact>
    Public Sub Diario_detalhes_mostra_os_movimentos_do_dia()
        ' Day 7 selects 7 January, whose only movement is Energia.
        Dim rel = Rodar(Function(r) r.tstDiarioDetalhes, 1, 7)
        Dim t = Dados(rel)
        Assert.Equal(1, t.Rows.Count)
        Assert.Equal("Energia", Convert.ToString(t.Rows(0)("HISTORICOES")).Trim())
    End Sub

    <Fact>
    Public Sub Razao_com_e_sem_detalhes()
        ' The Razão button opens frmRazao, and clicking Ok with its default period covers the
        ' whole year, as parPeriodo shows.
        AcaoForm = Sub(frm)
                       Dim q = TryCast(frm, frmRazao)
                       If q Is Nothing Then frm.Close() : Return
                       q.btnOk.PerformClick()
                   End Sub
        Dim rel = Rodar(Function(r) r.tstRazao, 1)
        Assert.EndsWith("rptRazao.rdlc", rel.ReportPath)
        Assert.Equal("01/01/" & ano & " a 31/12/" & ano, Par(rel, "parPeriodo"))
        Dim t = Dados(rel)
        Assert.Equal(2, t.Rows.Count)
        ' Without details, movements are grouped by history, so the two Dizimo movements sum to
        ' 250 in one row.
        Assert.Equal(250D, t.Select("HISTORICO = 'Dizimo'")(0)("ENTRADA"))
        Assert.Equal(40.5D, t.Select("HISTORICO = 'Energia'")(0)("SAIDA"))

        rel = Rodar(Function(r) r.tstRazaoDetalhes, 1)
        Assert.EndsWith("rptRazaoDetalhes.rdlc", rel.ReportPath)
        t = Dados(rel)
        ' With details, each of the three movements is its own row, and the first falls on 5
        ' January.
        Assert.Equal(3, t.Rows.Count)
        Assert.Equal(New Date(ano, 1, 5), t.Rows(0)("DIA"))
    End Sub

    <Fact>
    Public Sub Razao_sem_movimento_no_periodo_ou_cancelado_deixa_o_relatorio_vazio()
        AcaoForm = Sub(frm)
                       Dim q = TryCast(frm, frmRazao)
                       If q Is Nothing Then frm.Close() : Return
                       ' There is no movement from 1 March on, so Ok is refused with a message,
                       ' and Cancelar then closes the window with no data bound.
                       q.mskDiaInicial.Text = "01/03/" & ano
                       q.btnOk.PerformClick()
                       q.btnCancelar.PerformClick()
                   End Sub
        Dim rel = Rodar(Function(r) r.tstRazao, 1)
        Assert.Contains("Não há movimento no período!", Mensagens)
        Assert.Equal(0, dSetRelatorio.Tables.Count)
        Assert.Equal(0, rel.DataSources.Count)
    End Sub
    ''' <summary>Captures the viewer's report of the frmRelatorio that an action shows modally, then closes it.</summary>
    Private Function RelatorioMostrado(ByVal acao As Action) As LocalReport
        ' rel stays Nothing if no frmRelatorio is shown; each window is closed so that the modal
        ' call inside acao returns.
        Dim rel As LocalReport = Nothing
        AcaoForm = Sub(frm)
                       Dim r = TryCast(frm, frmRelatorio)
                       If r IsNot Nothing Then rel = r.rpvLivro.LocalReport
                       frm.Close()
                   End Sub
        acao()
        Return rel
    End Function

    <Fact>
    Public Sub Relatorio_de_eventos_do_periodo()
        Executar("INSERT INTO Evento (NomeEvento, DiaEvento) VALUES ('Retiro', '" & ano & "-01-10')")
        Executar("INSERT INTO Participante (IdEvento, NomeParticipante) SELECT IdEvento, 'Carlos' FROM Evento")
        Executar("INSERT INTO Owner (NomeOwner, EndOwner) VALUES ('Igreja', 'Rua das Flores, 10')")
        ' PreencherEmpresa loads the inserted Owner row into the globals that the event report
        ' takes its address parameter from.
        PreencherEmpresa()
        Using f As New frmEvento()
            f.Show()
            f.rbEvento.Checked = True
            Dim rel = RelatorioMostrado(Sub() f.btnImprimir.PerformClick())
            Assert.EndsWith("rptEvento.rdlc", rel.ReportPath)
            Assert.Equal("Rua das Flores, 10", Par(rel, "parEndE"))
            Assert.Equal("Carlos", Dados(rel).Rows(0)("NOMEPARTICIPANTE"))
        End Using
    End Sub

    <Fact>
    Public Sub Recibo_do_movimento_da_pessoa()
        Using f As New frmGerenciarFull()
            f.Show()
            ' Index 0 is the person the constructor's movements belong to; row 0 is the Dizimo
            ' entrada and row 1 is the Energia saída.
            f.cmbPessoa.SelectedIndex = 0
            f.dgvUmDizimista.CurrentCell = f.dgvUmDizimista.Rows(0).Cells("ValorES")
            Dim rel = RelatorioMostrado(Sub() f.btnReciboE.PerformClick())
            Assert.EndsWith("rptRecibo.rdlc", rel.ReportPath)
            ' On an entrada receipt the person is the one who pays; on the saída receipt below,
            ' the payer is strNomeEmpresa.
            Assert.StartsWith("     Recebi de Maria a", Par(rel, "parSacado"))
            Assert.Equal("Dizimo", Dados(rel).Rows(0)("HistoricoES"))
            'Saída: a Igreja paga, Maria assina
            f.dgvUmDizimista.CurrentCell = f.dgvUmDizimista.Rows(1).Cells("ValorES")
            rel = RelatorioMostrado(Sub() f.btnReciboS.PerformClick())
            Assert.Equal("Energia", Dados(rel).Rows(0)("HistoricoES"))
            Assert.StartsWith("     Recebi de " & Trim(strNomeEmpresa) & " a", Par(rel, "parSacado"))
            'Recibo manual do mesmo recibo
            Assert.EndsWith("rptReciboManual.rdlc", Rodar(Function(r) r.tstReciboManual, 1).ReportPath)
        End Using
    End Sub

    <Fact>
    Public Sub Fechar_devolve_a_janela_principal()
        AcaoForm = Sub(frm) CType(frm, frmRelatorio).tstFechar.PerformClick()
        Using principal As New Form(), r As New frmRelatorio()
            principal.Show()
            r.ShowDialog()
            ' Closing through tstFechar must leave the other window enabled once the modal dialog
            ' has gone.
            Assert.True(principal.Enabled)
        End Using
    End Sub
End Class
