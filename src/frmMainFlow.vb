Option Compare Text

Imports FirebirdSql.Data.FirebirdClient

''' <summary>
''' The cash book (LivroCaixa) of the active year: its days with entradas, saídas and running
''' balance, and the movements posted on each day. RecalcularTodosSaldos and
''' UpdateSaldo_com_dSetSaldo are also called by frmGerenciarFull on the default instance without
''' showing the form, so they use no control.
''' </summary>
Public Class frmMainFlow

    Dim formLoading As Boolean = True                 'auxiliar para controle interno
    Private idSaldoSel As Integer = -1                'dia selecionado em dgvLivro
    Private idESSel As Integer = -1                   'movimento selecionado; -1 = novo movimento
    ''' <summary>
    ''' Totals per day keyed by IdSaldo, rebuilt from dSetES by RecalcularTodosSaldos and read by
    ''' CarregarLivro; a day with no movement has no key.
    ''' </summary>
    Private somaEntradas As New Dictionary(Of Integer, Decimal)
    Private somaSaidas As New Dictionary(Of Integer, Decimal)
    ''' <summary>
    ''' Opening balance of the year, read from the first row of dSetSaldoAnterior, or 0 when that
    ''' row or value is missing.
    ''' </summary>
    Private saldoInicial As Decimal
    ''' <summary>
    ''' Balance on the last day that has any movement, or the opening balance when the year has
    ''' none.
    ''' </summary>
    Private saldoFinal As Decimal

    'ROTINAS InIcIaIS ....
    Private Sub frmMainFlow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The flag stays True until the combos are filled, so their change events do not reload
        ' the book; CarregarLivro then runs once, explicitly.
        formLoading = True
        Preencher_dSetHistoricoE()
        Preencher_dSetHistoricoS()
        Preencher_dSetPessoa()
        ' With no people table the combo is left unbound and no Pessoa can be chosen, so every
        ' save stops at the Pessoa check.
        If dSetPessoa.Tables.Count > 0 Then
            cmbPessoa.DataSource = dSetPessoa.Tables(0)
            cmbPessoa.DisplayMember = "NOMEPESSOA"
            cmbPessoa.ValueMember = "IDPESSOA"
        End If
        PreencherComboHistorico()
        PreencherComboAno()
        formLoading = False
        CarregarLivro()
    End Sub

    Private Sub PreencherComboAno()
        cmbAno.Items.Clear()
        ' Each book table name is the prefix Saldo followed by a four-digit year, so characters 5
        ' to 8 give the year shown; the items keep the order of arrLivroVersao, which
        ' cmbAno_SelectedIndexChanged relies on.
        For Each livro As Object In arrLivroVersao
            cmbAno.Items.Add(livro.ToString.Substring(5, 4))
        Next
        ' Selects the year of the active book; when no book is active the combo is left without a
        ' selection.
        If strSaldoVersao <> String.Empty Then cmbAno.SelectedItem = strSaldoVersao.Substring(5, 4)
    End Sub

    Private Sub PreencherComboHistorico()
        ' Entradas and saídas have separate history lists, chosen by the direction radio.
        Dim dSetH As DataSet = IIf(rdEntrada.Checked, dSetHistoricoE, dSetHistoricoS)
        If dSetH.Tables.Count <= 0 Then Exit Sub
        cmbHistorico.DataSource = dSetH.Tables(0)
        cmbHistorico.DisplayMember = "NOMEHISTORICO"
        cmbHistorico.ValueMember = "IDHISTORICO"
        ' Starts with no history chosen, so btnSalvar asks for one.
        cmbHistorico.SelectedIndex = -1
    End Sub

    ''' <summary>Choosing a year switches the four version names to its tables and reloads.</summary>
    Private Sub cmbAno_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAno.SelectedIndexChanged
        ' Ignores the changes raised while PreencherComboAno fills the list, and the cleared
        ' state.
        If formLoading Or cmbAno.SelectedIndex < 0 Then Exit Sub
        strLivroVersao = arrLivroVersao(cmbAno.SelectedIndex).ToString
        strSaldoVersao = strLivroVersao
        ' The movement and opening-balance tables of a year share the year suffix with its Saldo
        ' table.
        strEntradaSaidaVersao = "EntradaSaida" & cmbAno.Text
        strSaldoAnteriorVersao = "SaldoAnterior" & cmbAno.Text
        CarregarLivro()
    End Sub

    ''' <summary>Recalculates the balances and shows the days of the active year.</summary>
    Private Sub CarregarLivro()
        ' Kept so the same day can be selected again after the grid is rebuilt.
        Dim idSaldoSelecionadoAntes As Integer = idSaldoSel
        RecalcularTodosSaldos()
        ' When the Saldo data did not load, the grid keeps what it showed.
        If dSetSaldo.Tables.Count <= 0 Then Exit Sub

        ' A separate display table joins each Saldo row with its summed entradas and saídas, so
        ' dSetSaldo itself is not bound to the grid.
        Dim tabela As New DataTable("livro")
        tabela.Columns.Add("IdSaldo", GetType(Integer))
        tabela.Columns.Add("Dia", GetType(Date))
        tabela.Columns.Add("Entradas", GetType(Decimal))
        tabela.Columns.Add("Saídas", GetType(Decimal))
        tabela.Columns.Add("Saldo", GetType(Decimal))
        For Each r As DataRow In dSetSaldo.Tables(0).Rows
            Dim id As Integer = Convert.ToInt32(r("IDSALDO"))
            ' Days without movement show 0 in both sums; days after the last movement show an
            ' empty Saldo, because RecalcularTodosSaldos set it to NULL.
            tabela.Rows.Add(id, r("DIASALDOATUAL"), ValorDoDia(somaEntradas, id), ValorDoDia(somaSaidas, id), r("SALDOATUAL"))
        Next

        ' Rebinding raises SelectionChanged; the flag keeps that from loading a day before the
        ' columns are set up.
        formLoading = True
        dgvLivro.DataSource = tabela
        dgvLivro.Columns("IdSaldo").Visible = False
        For Each coluna As String In New String() {"Entradas", "Saídas", "Saldo"}
            dgvLivro.Columns(coluna).DefaultCellStyle.Format = "###,###,##0.00"
            dgvLivro.Columns(coluna).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        formLoading = False

        lblSaldoAnterior.Text = Format(saldoInicial, "###,###,##0.00")
        lblSaldoAtual.Text = Format(saldoFinal, "###,###,##0.00")

        'Volta ao dia selecionado antes; senão, hoje (se for deste ano) ou o primeiro dia
        Dim indice As Integer = 0
        ' Choice of day: the id selected before, or today's date when nothing was selected yet (id
        ' -1), or else the first row.
        For i As Integer = 0 To tabela.Rows.Count - 1
            Dim dia As Date = Convert.ToDateTime(tabela.Rows(i)("Dia"))
            If Convert.ToInt32(tabela.Rows(i)("IdSaldo")) = idSaldoSelecionadoAntes OrElse (idSaldoSelecionadoAntes <= 0 AndAlso dia = Now.Date) Then
                indice = i
                Exit For
            End If
        Next
        If tabela.Rows.Count > 0 Then
            dgvLivro.ClearSelection()
            ' SelecionarDia below loads the movements of that day and resets the editor.
            dgvLivro.CurrentCell = dgvLivro.Rows(indice).Cells("Dia")
            dgvLivro.Rows(indice).Selected = True
            SelecionarDia(indice)
        End If
    End Sub

    Private Function ValorDoDia(ByVal soma As Dictionary(Of Integer, Decimal), ByVal idSaldo As Integer) As Decimal
        ' A missing key means no movement of that kind on the day, so it counts as 0.
        If soma.ContainsKey(idSaldo) Then Return soma(idSaldo)
        Return 0D
    End Function

    ''' <summary>
    ''' Computes each day's SaldoAtual in dSetSaldo: the opening balance plus the entradas less the
    ''' saídas up to that day, and NULL after the last day with movement. Also refreshes dSetES.
    ''' </summary>
    Public Sub RecalcularTodosSaldos()
        ' If the days of the year cannot be loaded, every sum and balance keeps its previous
        ' value.
        If Not PreencherDSetSaldo() Then Exit Sub
        PreencherDSetES()
        ' Runs before dSetSaldoAnterior is read below.
        frmRelatorio.GetSaldoFromTableSaldoAnterior()

        saldoInicial = 0D
        If dSetSaldoAnterior.Tables.Count > 0 AndAlso dSetSaldoAnterior.Tables(0).Rows.Count > 0 Then
            ' Column index 2 of the first row holds the opening balance; NULL there leaves it at
            ' 0.
            If Not dSetSaldoAnterior.Tables(0).Rows(0).Item(2) Is DBNull.Value Then
                saldoInicial = Convert.ToDecimal(dSetSaldoAnterior.Tables(0).Rows(0).Item(2))
            End If
        End If

        ' Cleared first, so repeated recalculations do not add the same movements twice.
        somaEntradas.Clear()
        somaSaidas.Clear()
        If dSetES.Tables.Count > 0 Then
            For Each m As DataRow In dSetES.Tables(0).Rows
                Dim id As Integer = Convert.ToInt32(m("IDSALDO"))
                ' ES = T marks an entrada, as written by btnSalvar_Click; any other value is
                ' summed as a saída.
                Dim soma As Dictionary(Of Integer, Decimal) = IIf(Convert.ToString(m("ES")) = "T", somaEntradas, somaSaidas)
                Dim valor As Decimal = 0D
                If Not m("VALORES") Is DBNull.Value Then valor = Convert.ToDecimal(m("VALORES"))
                ' Movements of one day add up: entradas of 100 and 50 on IdSaldo 7 give
                ' somaEntradas(7) = 150. A NULL value counts as 0.
                soma(id) = ValorDoDia(soma, id) + valor
            Next
        End If

        Dim linhas As DataRowCollection = dSetSaldo.Tables(0).Rows
        ' Index of the last row with any movement; it stays -1 when the year has none, and then
        ' every SaldoAtual becomes NULL.
        Dim ultimoDiaComMovimento As Integer = -1
        For i As Integer = 0 To linhas.Count - 1
            Dim id As Integer = Convert.ToInt32(linhas(i)("IDSALDO"))
            If somaEntradas.ContainsKey(id) Or somaSaidas.ContainsKey(id) Then ultimoDiaComMovimento = i
        Next

        ' Running total in the row order of dSetSaldo. Example: opening 1000, day 1 entrada 200,
        ' day 2 nothing, day 3 saída 50, day 4 nothing gives 1200, 1200, 1150, NULL, and
        ' saldoFinal 1150.
        Dim saldo As Decimal = saldoInicial
        saldoFinal = saldoInicial
        For i As Integer = 0 To linhas.Count - 1
            Dim id As Integer = Convert.ToInt32(linhas(i)("IDSALDO"))
            saldo += ValorDoDia(somaEntradas, id) - ValorDoDia(somaSaidas, id)
            If i <= ultimoDiaComMovimento Then
                ' Changes dSetSaldo in memory only; UpdateSaldo_com_dSetSaldo writes it to the
                ' database.
                linhas(i)("SALDOATUAL") = saldo
                saldoFinal = saldo
            Else
                linhas(i)("SALDOATUAL") = DBNull.Value
            End If
        Next
    End Sub

    ''' <summary>Writes dSetSaldo's SaldoAtual back to the year's Saldo table in one transaction.</summary>
    Public Sub UpdateSaldo_com_dSetSaldo()
        If dSetSaldo.Tables.Count <= 0 Then Exit Sub
        ' Only the table name is concatenated; the values go in as parameters, and one command is
        ' reused for every row.
        Dim strUpdate As String = "UPDATE " & strSaldoVersao & " SET SaldoAtual=@SaldoAtual WHERE IdSaldo=@IdSaldo"
        Try
            myConexaoF.Open()
            ' All days are updated in one transaction, so a failure part way leaves the stored
            ' balances as they were.
            Dim tr As FbTransaction = myConexaoF.BeginTransaction()
            Dim cmdUpdate As New FbCommand(strUpdate, myConexaoF, tr)
            cmdUpdate.Parameters.Add("@SaldoAtual", FbDbType.Numeric)
            cmdUpdate.Parameters.Add("@IdSaldo", FbDbType.Integer)
            Try
                For Each r As DataRow In dSetSaldo.Tables(0).Rows
                    ' NULL balances, the days after the last movement, are written as NULL.
                    cmdUpdate.Parameters("@SaldoAtual").Value = r("SALDOATUAL")
                    cmdUpdate.Parameters("@IdSaldo").Value = r("IDSALDO")
                    cmdUpdate.ExecuteNonQuery()
                Next
                tr.Commit()
            Catch ex As Exception
                ' Rolls back and rethrows to the outer handler, which shows the message; Finally
                ' closes the connection either way, and the caller carries on.
                tr.Rollback()
                Throw
            End Try
        Catch ex As Exception
            MsgBox("Erro ao atualizar os saldos do LivroCaixa. O sistema retornou: " & ex.Message, MsgBoxStyle.Information, "Erro...")
        Finally
            myConexaoF.Close()
        End Try
    End Sub

    Private Sub dgvLivro_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvLivro.SelectionChanged
        ' CurrentRow is Nothing when the grid has no rows.
        If formLoading Or dgvLivro.CurrentRow Is Nothing Then Exit Sub
        SelecionarDia(dgvLivro.CurrentRow.Index)
    End Sub

    ''' <summary>Shows the movements of the chosen day and starts a new movement on it.</summary>
    Private Sub SelecionarDia(ByVal indice As Integer)
        Dim linha As DataGridViewRow = dgvLivro.Rows(indice)
        ' The selected day is the IdSaldo that btnSalvar_Click gives to new and edited movements.
        idSaldoSel = Convert.ToInt32(linha.Cells("IdSaldo").Value)
        lblDia.Text = "Movimento do dia " & Format(linha.Cells("Dia").Value, "dd/MM/yyyy")

        Dim tabela As New DataTable("movimento")
        tabela.Columns.Add("IdES", GetType(Integer))
        tabela.Columns.Add("E/S", GetType(String))
        tabela.Columns.Add("Histórico", GetType(String))
        tabela.Columns.Add("Complemento", GetType(String))
        tabela.Columns.Add("Pessoa", GetType(String))
        tabela.Columns.Add("Valor", GetType(Decimal))
        tabela.Columns.Add("Qtd", GetType(Integer))
        If dSetES.Tables.Count > 0 Then
            ' Filters the movements already in dSetES in memory, ordered by IDES, so choosing a
            ' day runs no query.
            For Each m As DataRow In dSetES.Tables(0).Select("IDSALDO = " & idSaldoSel, "IDES")
                tabela.Rows.Add(m("IDES"), IIf(Convert.ToString(m("ES")) = "T", "Entrada", "Saída"), m("HISTORICOES"),
                                m("HISTORICOCOMPLEMENTAR"), NomeDaPessoa(m("IDPESSOA")), m("VALORES"), m("QUANTIDADE"))
            Next
        End If
        ' Stops dgvMovimento_SelectionChanged from loading a movement into the editor while the
        ' grid is rebound.
        formLoading = True
        dgvMovimento.DataSource = tabela
        dgvMovimento.Columns("IdES").Visible = False
        dgvMovimento.Columns("Valor").DefaultCellStyle.Format = "###,###,##0.00"
        dgvMovimento.Columns("Valor").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvMovimento.ClearSelection()
        formLoading = False
        ' Resets the editor, so the next save inserts a new movement on this day.
        btnNovo.PerformClick()
    End Sub

    Private Function NomeDaPessoa(ByVal idPessoa As Object) As String
        ' Returns an empty name for a movement with no person, when the people table did not load,
        ' or when the id is no longer in it.
        If idPessoa Is DBNull.Value Or dSetPessoa.Tables.Count <= 0 Then Return String.Empty
        Dim dr() As DataRow = dSetPessoa.Tables(0).Select("IDPESSOA = " & Convert.ToInt32(idPessoa))
        If dr.Length = 0 Then Return String.Empty
        Return Convert.ToString(dr(0)("NOMEPESSOA"))
    End Function

    Private Sub dgvMovimento_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvMovimento.SelectionChanged
        If formLoading Or dgvMovimento.CurrentRow Is Nothing Then Exit Sub
        ' A current row without selection, as after ClearSelection, does not load a movement.
        If Not dgvMovimento.CurrentRow.Selected Then Exit Sub
        idESSel = Convert.ToInt32(dgvMovimento.CurrentRow.Cells("IdES").Value)
        Dim m As DataRow = dSetES.Tables(0).Select("IDES = " & idESSel)(0)
        ' Setting the radio raises rdEntrada_CheckedChanged, which rebinds cmbHistorico to the
        ' right list; it has to happen before the history value is set just below.
        If Convert.ToString(m("ES")) = "T" Then rdEntrada.Checked = True Else rdSaida.Checked = True
        cmbHistorico.SelectedValue = m("IDHISTORICO")
        cmbPessoa.SelectedValue = m("IDPESSOA")
        txtComplemento.Text = Convert.ToString(m("HISTORICOCOMPLEMENTAR"))
        ' Loaded with the same layout that txtValor_KeyPress produces and btnSalvar_Click parses.
        txtValor.Text = Format(m("VALORES"), "###,###,##0.00")
        txtQuantidade.Text = Convert.ToString(m("QUANTIDADE"))
        ' Excluir is only enabled while an existing movement is loaded.
        btnExcluir.Enabled = True
    End Sub

    Private Sub rdEntrada_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdEntrada.CheckedChanged
        ' Switching between the two direction radios changes rdEntrada.Checked both ways, so this
        ' one handler swaps the history list for both.
        PreencherComboHistorico()
    End Sub

    Private Sub btnNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovo.Click
        ' -1 makes the next save an INSERT.
        idESSel = -1
        cmbHistorico.SelectedIndex = -1
        cmbPessoa.SelectedIndex = -1
        txtComplemento.Text = ""
        txtValor.Text = "0,00"
        txtQuantidade.Text = "1"
        dgvMovimento.ClearSelection()
        btnExcluir.Enabled = False
    End Sub

    Private Sub btnSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvar.Click
        ' Without a selected day there is nothing to attach the movement to.
        If idSaldoSel <= 0 Then Exit Sub
        If cmbHistorico.SelectedIndex < 0 Then
            MsgBox("Selecione um Histórico.", MsgBoxStyle.Information, "Selecionar...")
            cmbHistorico.Focus()
            Exit Sub
        End If
        If cmbPessoa.SelectedIndex < 0 Then
            MsgBox("Selecione uma Pessoa.", MsgBoxStyle.Information, "Selecionar...")
            cmbPessoa.Focus()
            Exit Sub
        End If
        Dim decValor As Decimal = 0D
        ' Text that does not parse leaves 0, which the check below rejects along with negative
        ' values.
        Decimal.TryParse(txtValor.Text, decValor)
        If decValor <= 0D Then
            MsgBox("O Valor não foi aceito.", MsgBoxStyle.Information, "Preencher o valor...")
            txtValor.SelectAll()
            txtValor.Focus()
            Exit Sub
        End If

        ' The save stops here when the licence check refuses the operation.
        Dim blnOk As Boolean = Verificar_PermitirOperacao_Anual_Simplificado(2)
        If Not blnOk = True Then Exit Sub

        Dim strSQLcomando As String
        ' The choice between INSERT and UPDATE is made by idESSel: -1 from btnNovo_Click, or the
        ' id loaded by dgvMovimento_SelectionChanged.
        If idESSel <= 0 Then
            strSQLcomando = "INSERT INTO " & strEntradaSaidaVersao & " " & _
               "(IdSaldo, HistoricoES, HistoricoComplementar, ValorES, ES, IdPessoa, IdHistorico, Quantidade ) " & _
               "VALUES (@IdSaldo, @HistoricoES, @HistoricoComplementar, @ValorES, @ES, @IdPessoa, @IdHistorico, @Quantidade)"
        Else
            strSQLcomando = "UPDATE " & strEntradaSaidaVersao & "  SET IdSaldo=@IdSaldo, HistoricoES=@HistoricoES, HistoricoComplementar=@HistoricoComplementar, ValorES=@ValorES, ES=@ES, IdPessoa=@IdPessoa, IdHistorico=@IdHistorico, Quantidade=@Quantidade WHERE IdES=@IdES"
        End If
        Dim intQuantidade As Integer = 1
        ' A failed parse sets 0, which becomes 1 below, as does any negative quantity.
        Integer.TryParse(txtQuantidade.Text, intQuantidade)
        If intQuantidade <= 0 Then intQuantidade = 1

        Dim myComando As New FbCommand(strSQLcomando, myConexaoF)
        myComando.Parameters.Add("@IdSaldo", FbDbType.Integer).Value = idSaldoSel
        ' The history name is stored as text, beside its id.
        myComando.Parameters.Add("@HistoricoES", FbDbType.Char, 50).Value = Trim(cmbHistorico.Text)
        myComando.Parameters.Add("@HistoricoComplementar", FbDbType.Char, 255).Value = Trim(txtComplemento.Text)
        myComando.Parameters.Add("@ValorES", FbDbType.Numeric).Value = decValor
        myComando.Parameters.Add("@ES", FbDbType.Char, 1).Value = IIf(rdEntrada.Checked, "T", "F")
        myComando.Parameters.Add("@IdPessoa", FbDbType.Integer).Value = cmbPessoa.SelectedValue
        myComando.Parameters.Add("@IdHistorico", FbDbType.Integer).Value = cmbHistorico.SelectedValue
        myComando.Parameters.Add("@Quantidade", FbDbType.Integer).Value = intQuantidade
        myComando.Parameters.Add("@IdES", FbDbType.Integer).Value = idESSel
        Try
            ' The shared connection is opened only for this command and closed in Finally.
            myConexaoF.Open()
            myComando.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Erro ao Salvar o movimento. O sistema retornou: " & ex.Message, MsgBoxStyle.Information, "Erro...")
            ' On failure Finally still closes the connection, but the book is not recalculated.
            Exit Sub
        Finally
            myConexaoF.Close()
        End Try

        ' The new or changed value shifts the balance of every later day, so all of them are
        ' recalculated.
        AtualizarLivro()
    End Sub

    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluir.Click
        ' Only a movement loaded from the grid can be deleted.
        If idESSel <= 0 Then Exit Sub
        If MsgBox("Excluir o movimento selecionado?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Excluir...") <> MsgBoxResult.Yes Then Exit Sub
        Dim cmdDelete As New FbCommand("DELETE FROM " & strEntradaSaidaVersao & " WHERE IdES=@IdES", myConexaoF)
        cmdDelete.Parameters.Add("@IdES", FbDbType.Integer).Value = idESSel
        Try
            myConexaoF.Open()
            cmdDelete.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Erro ao excluir o movimento. O sistema retornou: " & ex.Message, MsgBoxStyle.Information, "Erro...")
            Exit Sub
        Finally
            myConexaoF.Close()
        End Try
        AtualizarLivro()
    End Sub

    ''' <summary>After a write: balances recalculated and stored, grid reloaded on the same day.</summary>
    Private Sub AtualizarLivro()
        ' The order matters: recalculate in memory, store the balances, then rebuild the grids on
        ' the same day through idSaldoSel. CarregarLivro recalculates once more from the stored
        ' movements.
        RecalcularTodosSaldos()
        UpdateSaldo_com_dSetSaldo()
        CarregarLivro()
    End Sub

    'Valor digitado em centavos, como em frmGerenciarFull: cada dígito entra pela direita.
    Private Sub txtValor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValor.KeyPress
        ' Works on the bare digits of the current text, then formats them again.
        Dim digitos As String = RetiraFormatacao(Trim(txtValor.Text))
        Select Case e.KeyChar
            Case ChrW(Keys.Back)
                ' Backspace drops the last digit: 1234 becomes 123, shown as 1,23. With all text
                ' selected, or one digit left, it goes back to 0.
                If txtValor.SelectionLength = txtValor.TextLength Or digitos.Length <= 1 Then digitos = "0" Else digitos = digitos.Remove(digitos.Length - 1, 1)
            Case "0"c To "9"c
                ' Typing over a full selection starts a new value.
                If txtValor.SelectionLength = txtValor.TextLength Then digitos = ""
                digitos = InsereDigito(e.KeyChar, digitos)
            Case Else
                ' Any other key is swallowed, so only digits and Backspace change the value.
                e.Handled = True
                Exit Sub
        End Select
        Dim valor As Long
        ' The digits are read as cents: 12345 becomes 123,45. Digits too many for a Long leave the
        ' text unchanged.
        If Int64.TryParse(digitos, valor) Then txtValor.Text = Format(valor / 100, "###,###,##0.00")
        ' Keeps the caret at the end, where the next digit goes.
        txtValor.SelectionStart = txtValor.Text.Length + 1
        e.Handled = True
    End Sub

    ''' <summary>Livro ▸ Incluir Ano Fiscal: creates the year's tables, opening balance and days.</summary>
    Private Sub mnuIncluirAno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIncluirAno.Click
        frmIncluirAnoQualquer.ShowDialog()
        ' anoValido and anoAincluir are read after the dialog closes; a cancelled or invalid year
        ' stops here.
        If Not anoValido Then Exit Sub

        PreencherdSetGenerator_dSetTrigger()
        ' Stops at the first table that fails.
        If Not (CriarTableEntradaSaidaFB(anoAincluir) AndAlso CriarTableSaldoFB(anoAincluir) AndAlso CriarTableSaldoAnteriorFB(anoAincluir)) Then
            MsgBox("Erro ao criar o LivroCaixa de " & anoAincluir & ".", MsgBoxStyle.Information, "Erro...")
            Exit Sub
        End If
        InsertLinha_table_SaldoAnterior("SaldoAnterior" & anoAincluir)

        'Uma linha por dia do ano
        Dim cmdDia As New FbCommand("INSERT INTO Saldo" & anoAincluir & " (DiaSaldoAtual) VALUES (@Dia)", myConexaoF)
        cmdDia.Parameters.Add("@Dia", FbDbType.Date)
        Try
            myConexaoF.Open()
            ' All the days go in within one transaction; the loop runs 365 or 366 times and stops
            ' when AddDays reaches 1 January of the next year.
            Dim tr As FbTransaction = myConexaoF.BeginTransaction()
            cmdDia.Transaction = tr
            Dim dia As New Date(anoAincluir, 1, 1)
            While dia.Year = anoAincluir
                cmdDia.Parameters("@Dia").Value = dia
                cmdDia.ExecuteNonQuery()
                dia = dia.AddDays(1)
            End While
            tr.Commit()
        Catch ex As Exception
            MsgBox("Erro ao incluir os dias do ano. O sistema retornou: " & ex.Message, MsgBoxStyle.Information, "Erro...")
            Exit Sub
        Finally
            myConexaoF.Close()
        End Try

        ' The table list is read again so the new year appears in the combo.
        arrLivroVersao = GetTablesLivro()
        strLivroVersao = "Saldo" & anoAincluir
        strSaldoVersao = strLivroVersao
        ' Fills the combo without firing the change event; the explicit call below then switches
        ' the version names to the new year and loads its book.
        formLoading = True
        PreencherComboAno()
        formLoading = False
        cmbAno_SelectedIndexChanged(cmbAno, EventArgs.Empty)
        MsgBox(MsgAtualizado, MsgBoxStyle.Information, MsgLivro)
    End Sub

    Private Sub mnuRestaurarBD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRestaurarBD.Click
        ' Restores the database through the main form's own menu item.
        frmMainIni.mnuRestaurarBD.PerformClick()
    End Sub

    ''' <summary>
    ''' Shared by the Fechar button and the menu item.
    ''' </summary>
    Private Sub btnFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechar.Click, mnuFechar.Click
        Me.Close()
    End Sub
End Class
