' Saves an entry or exit movement for the current person into the Firebird table named by
' strEntradaSaidaVersao. It also keeps the value boxes in a cents-style currency format,
' re-enables the save buttons after edits, and builds receipt data that frmRelatorio shows. The
' save uses state held by the form: idES_rowSel_dgvUmDiz chooses INSERT (0 or less) or UPDATE, and
' idSaldo_rowSel_dgvUmDiz and idHistorico_rowSel_dgvUmDiz supply the foreign keys. Each query
' opens and closes the shared myConexaoF connection. After a successful write, balances are
' recalculated, the person's grid is rebound and the panels are cleared, in that order. Option
' Compare Text makes the = string comparisons here case-insensitive.
Option Compare Text

Imports FirebirdSql.Data.FirebirdClient


Partial Public Class frmGerenciarFull
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both save buttons share this handler, and the sender's Name picks the branch: btnSalvarS
    ''' writes an exit with ES "F", btnSalvarE an entry with ES "T". The steps run in a fixed order,
    ''' and any failed check ends the click with nothing written: the yearly permission, the
    ''' year-book check for new rows, person and field validation, today's IdSaldo lookup, then the
    ''' SQL build and execution.
    ''' </summary>
    Private Sub btnSalvarS_Click(sender As System.Object, e As System.EventArgs) Handles btnSalvarS.Click, btnSalvarE.Click
        If CType(sender, Button).Name.Equals("btnSalvarS") Then

        ElseIf CType(sender, Button).Name.Equals("btnSalvarE") Then
        End If

        '===========================================
        'Permitir somente se existir ano atual
        '===========================================
        Dim blnOk As Boolean = Verificar_PermitirOperacao_Anual_Simplificado(2)
        If Not blnOk = True Then Exit Sub

        '===========================================
        'Verificar se tem um LivroCaixa para o ano atual
        '===========================================
        Dim strAnoAtual As String
        Dim strAnoLivroCaixa As String
        Dim blnExiste_AnoLivro As Boolean
        Dim int1 As Integer
        ' The year-book check runs when saving a new movement, entry or exit. Updating an existing
        ' movement (id > 0) skips it.
        If idES_rowSel_dgvUmDiz <= 0 Then
            strAnoAtual = Now.Year.ToString
            blnExiste_AnoLivro = False
            ' The current year is compared with the year of each loaded book (SaldoYYYY). If
            ' arrLivroVersao is empty, the save is refused.
            For int1 = 0 To arrLivroVersao.Count - 1
                ' Takes the four characters at index 5, so a book name of Saldo followed by four
                ' digits yields those digits. A name shorter than nine characters throws
                ' ArgumentOutOfRangeException.
                strAnoLivroCaixa = arrLivroVersao.Item(int1).ToString.Substring(5, 4)
                If strAnoAtual = strAnoLivroCaixa Then
                    blnExiste_AnoLivro = True
                    Exit For
                End If
            Next
            If blnExiste_AnoLivro = False Then
                MsgBox("Operação NÃO realizada!" & vbNewLine & _
                       "Não existe o LivroCaixa, do ano atual, para incluir o movimento." & vbNewLine & _
                       "Proceder assim: 1.Feche esta janela. 2.Abra o LivroCaixa." & vbNewLine & _
                       "No LivroCaixa aberto, use o menu Livro/Incluir Ano Fiscal para incluir o ano atual.", MsgBoxStyle.Information, "Erro...")
                Exit Sub
            End If
        ElseIf idES_rowSel_dgvUmDiz > 0 Then

        End If

        '=========================================
        'Verificacoes
        If intIdPessoa <= 0 Then Exit Sub
        If CType(sender, Button).Name.Equals("btnSalvarS") Then
            If cmbHistoricoS.Text = "" Then
                MsgBox("Selecione um Histórico.", MsgBoxStyle.Information, "Selecionar...")
                cmbHistoricoS.Focus()
                Exit Sub
            End If

            ' TryParse uses the current culture and leaves 0 on failure, so empty or unreadable
            ' text is rejected the same way as a zero amount. Where the comma is the decimal
            ' separator, "1.234,56" parses as 1234.56, while "0,00" parses as 0 and is refused.
            Dim decValor As Decimal = 0.0
            Decimal.TryParse(txtValorS.Text, decValor)
            If decValor <= 0.0 Then
                MsgBox("O Valor não foi aceito.", MsgBoxStyle.Information, "Preencher o valor...")
                txtValorS.SelectAll()
                txtValorS.Focus()
                Exit Sub
            End If

        ElseIf CType(sender, Button).Name.Equals("btnSalvarE") Then
            If cmbHistoricoE.Text = "" Then
                MsgBox("Selecione um Histórico.", MsgBoxStyle.Information, "Selecionar...")
                cmbHistoricoE.Focus()
                Exit Sub
            End If

            Dim decValor As Decimal = 0.0
            Decimal.TryParse(txtValorE.Text, decValor)
            If decValor <= 0.0 Then
                MsgBox("O Valor não foi aceito.", MsgBoxStyle.Information, "Preencher o valor...")
                txtValorE.SelectAll()
                txtValorE.Focus()
                Exit Sub
            End If
        End If

        If idES_rowSel_dgvUmDiz <= 0 Then
            ' A new movement goes on today's row of the current year's book, with the chosen histórico.
            Dim cmdHoje As New FbCommand("SELECT IdSaldo FROM Saldo" & Now.Year & " WHERE DiaSaldoAtual = @Dia", myConexaoF)
            cmdHoje.Parameters.Add("@Dia", FbDbType.Date).Value = Now.Date
            Try
                ' This block has no Catch, so a query error leaves the handler as an exception
                ' after Finally closes the connection.
                myConexaoF.Open()
                idSaldo_rowSel_dgvUmDiz = Convert.ToInt32(cmdHoje.ExecuteScalar())
            Finally
                myConexaoF.Close()
            End Try
            ' IIf evaluates both choices and returns Object, which is converted to ComboBox here.
            ' The result is the histórico combo and dataset of the panel whose button was clicked.
            Dim cmbH As ComboBox = IIf(CType(sender, Button).Name.Equals("btnSalvarS"), cmbHistoricoS, cmbHistoricoE)
            Dim dSetH As DataSet = IIf(CType(sender, Button).Name.Equals("btnSalvarS"), dSetHistoricoS, dSetHistoricoE)
            ' Relies on the combo items being in the same order as the rows of table 0. When
            ' SelectedIndex is -1 (typed text that is not in the list),
            ' idHistorico_rowSel_dgvUmDiz keeps whatever value it held before.
            If cmbH.SelectedIndex >= 0 Then idHistorico_rowSel_dgvUmDiz = Convert.ToInt32(dSetH.Tables(0).Rows(cmbH.SelectedIndex).Item(0))
        End If

        '.......................................................
        'INICIAR OPERACAO COM BANCO DE DADOS
        '.......................................................
        Dim strSQLcomando As String = String.Empty
        If CType(sender, Button).Name.Equals("btnSalvarS") Then
            '-----------------------------
            If lblNovaSaida.Visible = True And idES_rowSel_dgvUmDiz <= 0 Then
                ' Only the table name is concatenated into the SQL. All values travel as
                ' parameters, and INSERT and UPDATE share the same parameter names, so the single
                ' parameter-filling block below serves both.
                strSQLcomando = "INSERT INTO " & strEntradaSaidaVersao & " " & _
                   "(IdSaldo, HistoricoES, HistoricoComplementar, ValorES, ES, IdPessoa, IdHistorico, Quantidade ) " & _
                   "VALUES (@IdSaldo, @HistoricoES, @HistoricoComplementar, @ValorES, @ES, @IdPessoa, @IdHistorico, @Quantidade)"
                '-----------------------------
            ElseIf idES_rowSel_dgvUmDiz > 0 Then
                strSQLcomando = "UPDATE " & strEntradaSaidaVersao & "  SET IdSaldo=@IdSaldo, HistoricoES=@HistoricoES, HistoricoComplementar=@HistoricoComplementar, ValorES=@ValorES, ES=@ES, IdPessoa=@IdPessoa, IdHistorico=@IdHistorico, Quantidade=@Quantidade WHERE IdES=@IdES"
            End If

        ElseIf CType(sender, Button).Name.Equals("btnSalvarE") Then
            '-----------------------------
            If lblNovaEntrada.Visible = True And idES_rowSel_dgvUmDiz <= 0 Then
                strSQLcomando = "INSERT INTO " & strEntradaSaidaVersao & " " & _
                   "(IdSaldo, HistoricoES, HistoricoComplementar, ValorES, ES, IdPessoa, IdHistorico, Quantidade ) " & _
                   "VALUES (@IdSaldo, @HistoricoES, @HistoricoComplementar, @ValorES, @ES, @IdPessoa, @IdHistorico, @Quantidade)"
                '-----------------------------
            ElseIf idES_rowSel_dgvUmDiz > 0 Then
                strSQLcomando = "UPDATE " & strEntradaSaidaVersao & "  SET IdSaldo=@IdSaldo, HistoricoES=@HistoricoES, HistoricoComplementar=@HistoricoComplementar, ValorES=@ValorES, ES=@ES, IdPessoa=@IdPessoa, IdHistorico=@IdHistorico, Quantidade=@Quantidade WHERE IdES=@IdES"
            End If
        End If

        Dim myComando As FbCommand = New FbCommand(strSQLcomando, myConexaoF)
        If CType(sender, Button).Name.Equals("btnSalvarS") Then
            ' IdSaldo and IdHistorico come from the selected grid row, or for a new movement from
            ' today's row and the chosen histórico (set above).
            myComando.Parameters.Add("@IdSaldo", FbDbType.Integer).Value = idSaldo_rowSel_dgvUmDiz
            ' Both text fields are trimmed of surrounding spaces and sent as fixed-size Char
            ' parameters of 50 and 255.
            myComando.Parameters.Add("@HistoricoES", FbDbType.Char, 50).Value = Trim(cmbHistoricoS.Text)
            myComando.Parameters.Add("@HistoricoComplementar", FbDbType.Char, 255).Value = Trim(txtHistoricoSC.Text)
            Dim decValor As Decimal = 0.0
            Decimal.TryParse(txtValorS.Text, decValor)
            myComando.Parameters.Add("@ValorES", FbDbType.Numeric).Value = decValor
            ' ES is the only field that tells an exit ("F") from an entry ("T") in the shared
            ' table.
            myComando.Parameters.Add("@ES", FbDbType.Char, 1).Value = "F"
            myComando.Parameters.Add("@IdPessoa", FbDbType.Integer).Value = intIdPessoa
            myComando.Parameters.Add("@IdHistorico", FbDbType.Integer).Value = idHistorico_rowSel_dgvUmDiz
            'Quantidade
            Dim intQuantidade As Integer = 1
            ' A failed TryParse overwrites the initial 1 with 0, so the check below is what
            ' supplies the default. Empty text gives 0 and sends 1, "3" sends 3, and "-2" sends 1.
            Integer.TryParse(txtQuantidadeS.Text, intQuantidade)
            If intQuantidade > 0 Then
                myComando.Parameters.Add("@Quantidade", FbDbType.Integer).Value = intQuantidade
            Else
                myComando.Parameters.Add("@Quantidade", FbDbType.Integer).Value = 1
            End If
        ElseIf CType(sender, Button).Name.Equals("btnSalvarE") Then
            myComando.Parameters.Add("@IdSaldo", FbDbType.Integer).Value = idSaldo_rowSel_dgvUmDiz
            myComando.Parameters.Add("@HistoricoES", FbDbType.Char, 50).Value = Trim(cmbHistoricoE.Text)
            myComando.Parameters.Add("@HistoricoComplementar", FbDbType.Char, 255).Value = Trim(txtHistoricoEC.Text)
            Dim decValor As Decimal = 0.0
            Decimal.TryParse(txtValorE.Text, decValor)
            myComando.Parameters.Add("@ValorES", FbDbType.Numeric).Value = decValor
            ' Entries are stored with ES "T", mirroring the "F" used for exits.
            myComando.Parameters.Add("@ES", FbDbType.Char, 1).Value = "T"
            myComando.Parameters.Add("@IdPessoa", FbDbType.Integer).Value = intIdPessoa
            myComando.Parameters.Add("@IdHistorico", FbDbType.Integer).Value = idHistorico_rowSel_dgvUmDiz
            'Quantidade
            Dim intQuantidade As Integer = 1
            Integer.TryParse(txtQuantidadeE.Text, intQuantidade)
            If intQuantidade > 0 Then
                myComando.Parameters.Add("@Quantidade", FbDbType.Integer).Value = intQuantidade
            Else
                myComando.Parameters.Add("@Quantidade", FbDbType.Integer).Value = 1
            End If
        End If
        ' IdES is added in every case, but only the UPDATE text refers to it.
        myComando.Parameters.Add("@IdES", FbDbType.Integer).Value = idES_rowSel_dgvUmDiz

        Try
            ' Finally closes the shared connection and disposes the command even when the Catch exits. On a failure,
            ' nothing below runs and the panels keep the typed values for a retry.
            myConexaoF.Open()
            Dim int As Integer = 0
            int = myComando.ExecuteNonQuery()
        Catch ex As Exception
            ' The database message is appended to the text shown, and Exit Sub skips the balance
            ' refresh and the panel clearing.
            MsgBox("Erro ao Salvar o movimento. O sistema retornou-btnSalvarS/E-: " & ex.Message, MsgBoxStyle.Information, "Erro...")
            Exit Sub
        Finally
            myConexaoF.Close()
            myComando.Dispose()

        End Try

        '=================================================================
        'Refazer o dSetSaldo para abrir o último saldo
        '=================================================================
        frmMainFlow.RecalcularTodosSaldos()
        frmMainFlow.UpdateSaldo_com_dSetSaldo()

        'Cursor
        Me.Cursor = Cursors.Default

        'visualizar frmGerenciar com os valores padrao(default)
        Update_PanelTipo()

        'Refazer position de dgvUmDizimistas
        '----------------------------------------------------------
        ' Atualizar valores dos movimentos na Entrada e Saída, Dízimos/Oferta
        lblSumEntradaDiz.Text = "0,00"
        lblSumSaidaDiz.Text = "0,00"


        'Retirar datasource no dgvUmDIzimistas para posterior refresh
        formLoading = True
        dgvUmDizimista.DataSource = Nothing
        formLoading = False

        ' Preencher dgvUmDizimista com o dSetMovimento_UmDizimista
        Preencher_Movimento_UmDizimista()
        'Reatribuir datasource no dgvUmDizimista para posterior refresh
        formLoading = True
        dgvUmDizimista.DataSource = dSetMovimento_UmDizimista.Tables(0)

        ' Configurar dgvUmDizimista
        Configurar_dgvUmDizimista()
        ' With no grid row left selected, the next save on the panels is treated as a new
        ' movement, provided the selection state is reset as well.
        dgvUmDizimista.ClearSelection()
        formLoading = False


        'Clear Entrada e Saida
        LimparPanelEntrada()
        LimparPanelSaida()

        'Mensagem
        MsgBox("Sucesso ao atualizar o LivroCaixa com o movimento!", MsgBoxStyle.Information, "Salvo...")

    End Sub

    ''' <summary>
    ''' A SelectionStart past the end is clamped by the TextBox, which puts the caret after the last
    ''' character so new digits append on the right.
    ''' </summary>
    Private Sub txtValorS_Click(sender As System.Object, e As System.EventArgs) Handles txtValorE.Click, txtValorS.Click
        CType(sender, TextBox).SelectionStart = CType(sender, TextBox).Text.Length + 1
    End Sub

    ''' <summary>
    ''' Runs before KeyPress and sets nonNumberEntered for it. Enter moves focus to the matching
    ''' save button. Backspace over a fully selected text resets it to "0,00". A digit typed over a
    ''' fully selected text clears it first. Tab passes through, and every other key, Delete
    ''' included, is blocked.
    ''' </summary>
    Private Sub txtValorE_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtValorE.KeyDown, txtValorS.KeyDown
        ' The flag is reset on each key, so only the current keystroke's verdict reaches KeyPress.
        nonNumberEntered = False
        Select Case e.KeyCode

        Case Keys.Enter
            If CType(sender, TextBox).Name.Equals("txtValorE") Then
                btnSalvarE.Focus()
            End If
            If CType(sender, TextBox).Name.Equals("txtValorS") Then
                btnSalvarS.Focus()
            End If

        Case Keys.Back
            ' This also matches empty text with no selection, because both lengths are 0.
            If CType(sender, TextBox).SelectionLength = CType(sender, TextBox).TextLength Then
                CType(sender, TextBox).Text = "0,00"
                nonNumberEntered = True
            End If

        Case Keys.D0 To Keys.D9, Keys.NumPad0 To Keys.NumPad9
            If CType(sender, TextBox).SelectionLength = CType(sender, TextBox).TextLength Then
                CType(sender, TextBox).Text = ""
            End If

        Case Keys.Tab

        Case Else
            ' Setting the flag makes KeyPress discard this key's character as well as the key
            ' itself.
            nonNumberEntered = True
            e.Handled = True
        End Select

    End Sub

    ''' <summary>
    ''' Treats the box text as a whole number of cents. Each digit shifts in from the right,
    ''' Backspace drops the last digit, and the result is always reformatted with two decimals using
    ''' the current culture's separators.
    ''' </summary>
    Private Sub txtValorE_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtValorE.KeyPress, txtValorS.KeyPress
        If nonNumberEntered = True Then     ' This variable helps in further auguments as 
            e.Handled = True                ' to the KeyCode obtained in the previous function.
        Else
            Select Case e.KeyChar

            Case ChrW(Keys.Back)
                Dim pegaTexto As String = Trim(CType(sender, TextBox).Text)
                pegaTexto = RetiraFormatacao(pegaTexto)
                ' The last character of the unformatted text is removed and the rest is read as
                ' cents. If the unformatted digits are 1234, they become 123 and are shown as 1,23
                ' where the comma is the decimal separator.
                Dim textoSaida As String = pegaTexto.Remove(pegaTexto.Length - 1, 1)
                Dim intNum As Int64 = Int64.Parse(textoSaida)
                Dim dbl3 As Double = intNum / 100
                CType(sender, TextBox).Text = Format(dbl3, "###,###,##0.00")
                ' The caret goes back to the end after reformatting, because replacing Text moves
                ' it.
                CType(sender, TextBox).SelectionStart = CType(sender, TextBox).Text.Length + 1
                e.Handled = True

            Case Chr(Keys.Enter)
                If CType(sender, TextBox).Name.Equals("txtDinheiro") Then
                ElseIf CType(sender, TextBox).Name.Equals("txtValorE") Then
                    btnSalvarE.Focus()
                    e.Handled = True

                ElseIf CType(sender, TextBox).Name.Equals("txtValorS") Then
                    btnSalvarS.Focus()
                    e.Handled = True

                End If

            ' If InsereDigito returns the digits 1234, the value is 1234 / 100 = 12.34 and the box
            ' shows 12,34 under a comma-decimal culture.
            Case "0"c To "9"c
                Dim sDigito As Char = e.KeyChar
                Dim sValorSemFormatacao As String = Trim(CType(sender, TextBox).Text)
                Dim sValor As String = InsereDigito(sDigito, sValorSemFormatacao)
                Dim dblValorF As Double
                Try
                    ' Text that is not a number, or one beyond the Int64 range, throws here. The
                    ' Catch then swallows the keystroke and leaves the box unchanged.
                    dblValorF = Convert.ToInt64(sValor)
                    dblValorF = dblValorF / 100
                Catch ex As Exception
                    e.Handled = True
                    Exit Sub
                End Try
                CType(sender, TextBox).Text = Format(dblValorF, "###,###,##0.00")
                CType(sender, TextBox).SelectionStart = CType(sender, TextBox).Text.Length + 1
                e.Handled = True

            ' This catches characters whose key passed KeyDown's filter, such as a shifted digit
            ' key, and swallows them while keeping the caret at the end.
            Case Else
                CType(sender, TextBox).SelectionStart = CType(sender, TextBox).Text.Length + 1
                e.Handled = True

            End Select
        End If

    End Sub

    ''' <summary>
    ''' This handler and the seven below re-enable the save button of the panel being edited,
    ''' whenever its histórico, complement, quantity or value text changes.
    ''' </summary>
    Private Sub cmbHistoricoE_TextChanged(sender As System.Object, e As System.EventArgs) Handles cmbHistoricoE.TextChanged
        btnSalvarE.Enabled = True
    End Sub

    Private Sub cmbHistoricoS_TextChanged(sender As System.Object, e As System.EventArgs) Handles cmbHistoricoS.TextChanged
        btnSalvarS.Enabled = True
    End Sub

    Private Sub txtHistoricoEC_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtHistoricoEC.TextChanged
        btnSalvarE.Enabled = True
    End Sub

    Private Sub txtHistoricoSC_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtHistoricoSC.TextChanged
        btnSalvarS.Enabled = True
    End Sub

    Private Sub txtQuantidadeS_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtQuantidadeS.TextChanged
        btnSalvarS.Enabled = True
    End Sub

    Private Sub txtQuantidadeE_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtQuantidadeE.TextChanged
        btnSalvarE.Enabled = True
    End Sub

    Private Sub txtValorE_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtValorE.TextChanged
        btnSalvarE.Enabled = True
    End Sub

    Private Sub txtValorS_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtValorS.TextChanged
        btnSalvarS.Enabled = True
    End Sub

    ''' <summary>
    ''' Builds a receipt naming the organisation as payer, with the comment box as the item text. If
    ''' no grid row is current, it disables btnReciboS instead. It then fills dSetTotais and opens
    ''' frmRelatorio modally.
    ''' </summary>
    Private Sub btnReciboS_Click_junteiTudo(sender As System.Object, e As System.EventArgs)

        '==========================================================
        'Definir as variaveis para criar o dSetRelatorio para o Recibo
        '==========================================================
        If dgvUmDizimista.CurrentRow Is Nothing Then
            btnReciboS.Enabled = False
        Else

            'Carregar frmRelatorio
            '----------------------------------------------
            'Criar as variaveis a serem enviadas para relatorio
            '----------------------------------------------
            Dim dataWork As Date = Now


            '.........................................................
            'Criar recibo valor por extenso
            '.........................................................
            Dim strValorExtenso As String
            Dim decValorExtenso As Decimal = 0.0
            Decimal.TryParse(txtValorS.Text, decValorExtenso)
            ' NumeroToExtenso's text is placed in parentheses after the figure in the receipt
            ' sentence.
            strValorExtenso = NumeroToExtenso(decValorExtenso)
            Dim str0 As String = "     Recebi de "
            str0 = str0 & Trim(strNomeEmpresa) & ", CPF/CNPJ-" & Trim(strCnpjEmpresa)
            str0 = str0 & " a importância de R$-" & Trim(txtValorS.Text) & " (" & (strValorExtenso) & ")  como descrito a seguir: "


            arrRecibo(0) = str0
            Dim intMesWork As Integer = dataWork.Month
            ' arrNomeMes is indexed from 0, so month 1 maps to slot 0, and the array needs twelve
            ' entries.
            Dim strMesWork As String = arrNomeMes(intMesWork - 1)
            ' "0#" pads the day to two digits, so 5 becomes "05".
            Dim strDiaWork As String = Format(dataWork.Day, "0#")
            Dim strAnoWork As String = Format(dataWork.Year, "####")
            arrRecibo(1) = Trim(strCidadeEmpresa) & ", " & strDiaWork & " de " & strMesWork & " de " & strAnoWork

            'Definir itens
            arrRecibo(2) = Trim(txtComentario.Text)       '2 item 1 comentario
            arrRecibo(3) = Trim(txtValorS.Text)  '3 item 1 valor
            arrRecibo(4) = Trim(cmbPessoa.Text)              '4 -cmbPessoa
            arrRecibo(5) = "cpffffff" '5 cpf

            'Preencher o dSetTotais
            Preencher_dSetTotais()

            'Enviar o dSetTotais e o dSetRecibo
            frmRelatorio.tstRecibo.PerformClick()
            frmRelatorio.ShowDialog()

        End If
    End Sub

    'Preencher o dSetTotais... junteiTudo
    Private Sub Preencher_dSetTotais()

        '========================================================================
        'Preencher o dSetTotais, para imprimir a soma do Livro Ata.
        '========================================================================
        'Verificar se já existe dados anteriores, caso exista, apagar para evitar duplicidade
        If dSetTotais.Tables.Count > 0 Then
            ' Clearing first prevents a second "Totais" table, because adding a duplicate table
            ' name throws DuplicateNameException.
            dSetTotais.Tables.Clear()
        End If
        dSetTotais.Tables.Add("Totais")

        'Criar as duas colunas para preencher na tabela "Totais"
        Dim column As System.Data.DataColumn
        Dim column2 As System.Data.DataColumn

        'Preparar as duas colunas
        column =
        dSetTotais.Tables(0).Columns.Add("Nome", Type.GetType("System.String"))
        column2 =
        dSetTotais.Tables(0).Columns.Add("Valor", Type.GetType("System.String"))

        'Preencher com o conteudo das duas colunas
        Dim dbl1 As Decimal = 0.0
        If dbl1 = 0.0 Then
            If rbEntrada.Checked Then
                dSetTotais.Tables(0).Rows.Add("Total...", txtValorE.Text)
            Else
                dSetTotais.Tables(0).Rows.Add("Total...", txtValorS.Text)
            End If
        Else

        End If
    End Sub

    ''' <summary>
    ''' Handles both receipt buttons, but chooses between entry and exit by rbEntrada rather than by
    ''' sender. For an entry the person pays, and for an exit the organisation pays.
    ''' Criar_dSetRelatorioRecibo must run before a row is added to dSetRelatorio table 0.
    ''' dSetTotais is then rebuilt, and the report form is driven last.
    ''' </summary>
    Private Sub btnReciboE_Click(sender As System.Object, e As System.EventArgs) Handles btnReciboS.Click, btnReciboE.Click

        '==========================================================
        'Definir as variaveis para criar o dSetRelatorio para o Recibo
        '==========================================================
        If dgvUmDizimista.CurrentRow Is Nothing Then
            Exit Sub
        End If

        Dim dataWork As Date = Now


        '..................parte 1............................................
        'Criar recibo valor por extenso
        Dim decValor As Decimal = 0.0
        If rbEntrada.Checked Then
            Decimal.TryParse(txtValorE.Text, decValor)
        Else
            Decimal.TryParse(txtValorS.Text, decValor)
        End If
        Dim strValorExtenso As String = NumeroToExtenso(decValor)
        '..................................................

        'parte 2.....................................
        'Detalhar sobre o tipo de entidade a ser preenchida no recibo
        'Pessoa, se pessoa juridica, CNPJ, se pessoa fisica, CPF, outros?
        Dim str00 As String = String.Empty
        If rbEntrada.Checked Then
            If txtCpfCnpj.MaskedTextProvider.AssignedEditPositionCount = 0 Then
                ' no problem at all (an empty mask still shows its literals)
            ElseIf Trim(txtCpfCnpj.Text).Length = 18 Then
                str00 = ", CNPJ-" & Trim(txtCpfCnpj.Text)
            Else
                str00 = ", CPF-" & Trim(txtCpfCnpj.Text)
            End If
        Else
            ' For an exit, the organisation is the payer: its name and CPF/CNPJ, chosen by the
            ' same length rule.
            If Trim(strCnpjEmpresa).Length = 0 Then
                ' no problem at all
            ElseIf Trim(strCnpjEmpresa).Length = 18 Then
                str00 = ", CNPJ-" & Trim(strCnpjEmpresa)
            Else
                str00 = ", CPF-" & Trim(strCnpjEmpresa)
            End If
        End If
        '..................................................

        '.....................parte 3...............................
        ' str0 completa
        Dim str0 As String = "     Recebi de "
        If rbEntrada.Checked Then
            str0 = str0 & Trim(cmbPessoa.Text)
        Else
            str0 = str0 & Trim(strNomeEmpresa)
        End If
        str0 = str0 & str00
        '.....parte 4...........ao enviar valor.....................
        'levar em conta se eh entrada ou Saida
        If rbEntrada.Checked Then
            str0 = str0 & " a importância de R$-" & Trim(txtValorE.Text) & " (" & (strValorExtenso) & ")  referente ao item descrito a seguir: "
        Else
            str0 = str0 & " a importância de R$-" & Trim(txtValorS.Text) & " (" & (strValorExtenso) & ")  referente ao item descrito a seguir: "
        End If

        arrRecibo(0) = str0
        Dim intMesWork As Integer = dataWork.Month
        Dim strMesWork As String = arrNomeMes(intMesWork - 1)
        Dim strDiaWork As String = Format(dataWork.Day, "0#")
        Dim strAnoWork As String = Format(dataWork.Year, "####")
        arrRecibo(1) = Trim(strCidadeEmpresa) & ", " & strDiaWork & " de " & strMesWork & " de " & strAnoWork

        'Definir itens
        arrRecibo(2) = String.Empty       '2 item 1 comentario
        If rbEntrada.Checked Then
            arrRecibo(3) = Trim(txtValorE.Text)  '3 item 1 valor
        Else
            arrRecibo(3) = Trim(txtValorS.Text)
        End If

        ' Slots 4 and 5 hold the party opposite to the one named in slot 0: the organisation for
        ' an entry, the person for an exit.
        If rbEntrada.Checked Then
            arrRecibo(4) = Trim(strNomeEmpresa) '4 nome da pessoa empresa a imprimir
            arrRecibo(5) = Trim(strCnpjEmpresa)              '5 CPF/CNPJ da empresa
        Else
            arrRecibo(4) = Trim(cmbPessoa.Text) '4 nome da pessoa comercial neste recibo
            arrRecibo(5) = Trim(txtCpfCnpj.Text)              '5 CPF/CNPJ da pessoa
        End If

        'CARREGAR o DATASSET DE RELATORIO
        Criar_dSetRelatorioRecibo()

        'Preencher o dSetRelatorio com o valor de frmGerenciar
        If rbEntrada.Checked Then
            ' The row carries the date, histórico and complement. The value sits in the fourth
            ' column for an entry and the fifth for an exit, with the other column left empty.
            dSetRelatorio.Tables(0).Rows.Add(Format(Now, "dd/MM/yyyy"),
                                         cmbHistoricoE.Text,
                                         txtHistoricoEC.Text,
                                         txtValorE.Text, String.Empty)
        Else
            dSetRelatorio.Tables(0).Rows.Add(Format(Now, "dd/MM/yyyy"),
                                         cmbHistoricoS.Text,
                                         txtHistoricoSC.Text,
                                         String.Empty, txtValorS.Text)
        End If

        '....................................................
        'Refazer o dSetRelatorio para comportar o dSetTotais
        '....................................................
        'Verificar se já existe dados anteriores, caso exista, apagar para evitar duplicidade
        If dSetTotais.Tables.Count > 0 Then
            dSetTotais.Tables.Clear()
        End If
        dSetTotais.Tables.Add("Totais")

        'Criar as duas colunas para preencher na tabela "Totais"
        Dim column As System.Data.DataColumn
        Dim column2 As System.Data.DataColumn

        'Preparar as duas colunas
        column =
        dSetTotais.Tables(0).Columns.Add("Nome", Type.GetType("System.String"))
        column2 =
        dSetTotais.Tables(0).Columns.Add("Valor", Type.GetType("System.String"))

        'Preencher com o conteudo das duas colunas
        If rbEntrada.Checked Then
            dSetTotais.Tables(0).Rows.Add("Total...", txtValorE.Text)
        Else
            dSetTotais.Tables(0).Rows.Add("Total...", txtValorS.Text)
        End If

        'Enviar o dSetTotais e o dSetRecibo
        frmRelatorio.tstRecibo.PerformClick()
        frmRelatorio.ShowDialog()

    End Sub

    ''' <summary>
    ''' Closes the form without saving anything typed into the panels.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

End Class
