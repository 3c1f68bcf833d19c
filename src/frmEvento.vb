' Lists, creates, edits, deletes and prints records of the Firebird Evento table, filtered by a
' date period typed in mskDiaInicial and mskDiaFinal. Load, Listar, Salvar and Excluir all refill
' dSetEvento through Preencher_dSetEvento, bind its first table to dgvEvento and call
' ConfigurarGridEvento. Selecting a grid row copies its fields into the text boxes, sets
' IdEventoSelecionado and loads that event's participants. btnNovo resets to a blank new record
' with IdEventoSelecionado = -1, and btnSalvar inserts or updates depending on that id.
' btnSalvar.Enabled doubles as the "unsaved changes" flag, and formLoading mutes SelectionChanged
' while the grid is rebound.
Imports FirebirdSql.Data.FirebirdClient
Public Class frmEvento
    ''' <summary>
    ''' True while the form is loading or while a save rebinds the grid; dgvEvento_SelectionChanged
    ''' returns at once while it is set, so binding a new DataSource does not overwrite the text
    ''' boxes or reload participants. Load sets it to False on each of its exit paths.
    ''' </summary>
    Dim formLoading As Boolean = True

    ''' <summary>
    ''' Period used to fill the event list. The list, save, delete and print handlers write it
    ''' through Date.TryParse from the masked boxes, and Load sets it from 1 January of the current
    ''' year to now.
    ''' </summary>
    Dim dteInicial As Date
    Dim dteFinal As Date

    ''' <summary>
    ''' Replaces Tab with a fixed chain: grid, name, local, responsável, obs, Salvar, selecting each
    ''' text box's contents before focusing it so typing replaces the old text. Returning True tells
    ''' WinForms the key is handled. Tab on Salvar clicks it instead of moving on. The forward flag
    ''' is not checked in the chain, so Shift+Tab from these controls also goes forward; any other
    ''' control falls back to the base behaviour.
    ''' </summary>
    Protected Overrides Function ProcessTabKey(ByVal forward As Boolean) As Boolean
        If dgvEvento.Focused Then
            Me.txtNomeEvento.Focus()
            Return True
        End If

        If Me.txtNomeEvento.Focused Then
            Me.txtLocalEvento.SelectAll()
            Me.txtLocalEvento.Focus()
            Return True
        End If

        If Me.txtLocalEvento.Focused Then
            Me.txtResponsavelEvento.SelectAll()
            Me.txtResponsavelEvento.Focus()
            Return True
        End If

        If Me.txtResponsavelEvento.Focused Then
            Me.txtObsEvento.SelectAll()
            Me.txtObsEvento.Focus()
            Return True
        End If

        If Me.txtObsEvento.Focused Then
            Me.btnSalvar.Focus()
            Return True
        End If

        If Me.btnSalvar.Focused Then
            Me.btnSalvar.PerformClick()
            Return True
        End If

        Return MyBase.ProcessTabKey(forward)
    End Function 'ProcessTabKey 

    ''' <summary>
    ''' btnSalvar.Enabled is on only after a key press marked a change and before a successful save,
    ''' so it decides whether to ask. Answering No sets e.Cancel, which keeps the form open, and
    ''' returns focus to the name box.
    ''' </summary>
    Private Sub frmEvento_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        If Me.btnSalvar.Enabled Then
            Dim caixa As MsgBoxResult = MsgBox("As alterações  NÃO salvas serão perdidas." & vbNewLine & "Sair assim mesmo...??", _
                                  MsgBoxStyle.YesNo, _
                                  "Salvar alterações...")
            If caixa = MsgBoxResult.No Then
                e.Cancel = True
                Me.txtNomeEvento.Focus()
                Exit Sub
            End If
        End If

        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Opens on the period from 1 January of the current year to today, shown in dd/MM/yyyy; for a
    ''' current year Y the boxes read 01/01/Y and today's date.
    ''' </summary>
    Private Sub frmEvento_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        mskDiaInicial.Text = "01/01/" & Now.Year.ToString
        mskDiaFinal.Text = Format(Now(), "dd/MM/yyyy")

        ' Day and month are both 1, so this string means the same date whether the current culture
        ' reads day or month first.
        dteInicial = Convert.ToDateTime("01/01/" & Now.Year.ToString)
        dteFinal = Now()

        ' When no table or no row comes back, the grid stays unbound and the form goes straight to
        ' new-record mode.
        Preencher_dSetEvento(dteInicial, dteFinal)
        If dSetEvento.Tables.Count > 0 Then
            If dSetEvento.Tables(0).Rows.Count > 0 Then

            Else
                btnNovo.PerformClick()
                formLoading = False
                Exit Sub
            End If
        Else
            btnNovo.PerformClick()
            formLoading = False
            Exit Sub
        End If

        ' formLoading is still True here, so the SelectionChanged raised by binding is ignored and
        ' the text boxes are not filled from the first row.
        dgvEvento.DataSource = dSetEvento.Tables(0)
        ConfigurarGridEvento()

        ' Even with events listed, the form opens with no row selected and blank fields, ready for
        ' a new event.
        btnNovo.PerformClick()
        lblNovo.Visible = True
        lblAlterar.Visible = False

        formLoading = False
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only when called; unlike frmEvento_Load it does not call
    ''' Preencher_dSetEvento and binds whatever dSetEvento already holds.
    ''' </summary>
    Private Sub frmEvento_Load_OLD(sender As System.Object, e As System.EventArgs)
        mskDiaInicial.Text = "01/01/" & Now.Year.ToString
        mskDiaFinal.Text = Format(Now(), "dd/MM/yyyy")

        dteInicial = Convert.ToDateTime("01/01/" & Now.Year.ToString)
        dteFinal = Now()

        If dSetEvento.Tables.Count > 0 Then
            If dSetEvento.Tables(0).Rows.Count > 0 Then

            Else
                btnNovo.PerformClick()
                formLoading = False
                Exit Sub
            End If
        Else
            btnNovo.PerformClick()
            formLoading = False
            Exit Sub
        End If

        dgvEvento.DataSource = dSetEvento.Tables(0)
        ConfigurarGridEvento()

        btnNovo.PerformClick()
        lblNovo.Visible = True
        lblAlterar.Visible = False

        formLoading = False
    End Sub

    ''' <summary>
    ''' Column widths are fractions of the grid width, so they are recomputed on every resize;
    ''' ConfigurarGridEvento returns early while the grid has no rows.
    ''' </summary>
    Private Sub frmEvento_Resize(sender As System.Object, e As System.EventArgs) Handles MyBase.Resize
        ConfigurarGridEvento()

    End Sub

    ''' <summary>
    ''' Headers are set by position, so they match only when the bound table's columns come as id,
    ''' nome, dia, responsável, local, obs; Preencher_dSetEvento uses SELECT *, so this follows the
    ''' Evento table's column order. Visible widths add to 95% of the grid: for an 800 px grid, 80,
    ''' 240, 120, 160 and 160 px, with column 5 hidden.
    ''' </summary>
    Private Sub ConfigurarGridEvento()
        If dgvEvento.Rows.Count <= 0 Then Exit Sub

        With dgvEvento
            .AlternatingRowsDefaultCellStyle.BackColor = Color.WhiteSmoke

            With .Columns(0)
                .HeaderText = "Identificador"
                .Width = Convert.ToInt32(0.1 * dgvEvento.Width)

                'Alinhamento: cabecalho e corpo
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            With .Columns(1)
                .HeaderText = "Nome do Evento"
                .Width = Convert.ToInt32(0.3 * dgvEvento.Width)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            With .Columns(2)
                .HeaderText = "Dia"
                .Width = Convert.ToInt32(0.15 * dgvEvento.Width)
            End With

            With .Columns(3)
                .HeaderText = "Responsável"
                .Width = Convert.ToInt32(0.2 * dgvEvento.Width)
            End With

            With .Columns(4)
                .HeaderText = "Local do Evento"
                .Width = Convert.ToInt32(0.2 * dgvEvento.Width)
            End With

            With .Columns(5)
                .Visible = False
                .HeaderText = "Observação"
                .Width = Convert.ToInt32(0.15 * dgvEvento.Width)
            End With

        End With 'dgvEvento

    End Sub

    ''' <summary>
    ''' One wheel notch gives a Delta of 120 or -120 and scrolls by
    ''' SystemInformation.MouseWheelScrollLines rows; any other Delta is ignored. With the first
    ''' visible row at 10 and 3 lines, up gives 7 and down gives 13; from row 1, up is clamped by
    ''' Math.Max to 0. It has no Handles clause, so it acts only if attached with AddHandler.
    ''' </summary>
    Private Sub dgvEvento_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        Dim intIndexInicial As Integer = dgvEvento.FirstDisplayedScrollingRowIndex
        Dim scrollLines As Integer = SystemInformation.MouseWheelScrollLines

        Select Case e.Delta
            Case 120
                dgvEvento.FirstDisplayedScrollingRowIndex = Math.Max(0, (intIndexInicial - scrollLines))

            Case -120
                dgvEvento.FirstDisplayedScrollingRowIndex = intIndexInicial + scrollLines
        End Select
    End Sub

    ''' <summary>
    ''' Copies the current row into the edit fields and switches to edit mode. Cells are looked up
    ''' by column name, so IdEvento, NomeEvento, DiaEvento, ResponsavelEvento, LocalEvento and
    ''' ObsEvento must be names of columns returned by Preencher_dSetEvento. An empty id yields
    ''' IdEventoSelecionado = -1, which btnSalvar then treats as a new record.
    ''' </summary>
    Private Sub dgvEvento_SelectionChanged(sender As System.Object, e As System.EventArgs) Handles dgvEvento.SelectionChanged
        If formLoading Then Exit Sub

        ' No current row, as in an unbound or empty grid, leaves the fields as they are.
        If dgvEvento.CurrentRow Is Nothing Then Exit Sub

        Dim RowIndex As Integer = dgvEvento.CurrentRow.Index

        'IDENTIFICADOR DO EVENTO
        If dgvEvento.Rows(RowIndex).Cells("IdEvento") Is Nothing Or dgvEvento.Rows(RowIndex).Cells("IdEvento") Is DBNull.Value Then
            IdEventoSelecionado = -1
        Else
            IdEventoSelecionado = Convert.ToInt32(dgvEvento.Rows(RowIndex).Cells("IdEvento").Value)
        End If

        'NOME DO EVENTO
        Dim NomeEventox As String = String.Empty
        If dgvEvento.Rows(RowIndex).Cells("NomeEvento") Is Nothing Or dgvEvento.Rows(RowIndex).Cells("NomeEvento") Is DBNull.Value Then
        Else
            NomeEventox = Convert.ToString(dgvEvento.Rows(RowIndex).Cells("NomeEvento").Value)
        End If
        txtNomeEvento.Text = NomeEventox

        'DIA DO EVENTO
        Dim DiaEventoX As String = String.Empty
        If dgvEvento.Rows(RowIndex).Cells("DiaEvento") Is Nothing Or dgvEvento.Rows(RowIndex).Cells("DiaEvento") Is DBNull.Value Then
        Else
            ' Convert.ToString formats the stored day with the current culture, and btnSalvar
            ' later reads this text back with Date.TryParse in the same culture.
            DiaEventoX = Convert.ToString(dgvEvento.Rows(RowIndex).Cells("DiaEvento").Value)
        End If
        txtDiaEvento.Text = DiaEventoX

        'RESPONSAVEL DO EVENTO
        Dim ResponsavelEvento As String = String.Empty
        If dgvEvento.Rows(RowIndex).Cells("ResponsavelEvento") Is Nothing Or dgvEvento.Rows(RowIndex).Cells("ResponsavelEvento") Is DBNull.Value Then
        Else
            ResponsavelEvento = Convert.ToString(dgvEvento.Rows(RowIndex).Cells("ResponsavelEvento").Value)
        End If
        txtResponsavelEvento.Text = ResponsavelEvento

        'LOCAL  DO EVENTO
        Dim LocalEvento As String = String.Empty
        If dgvEvento.Rows(RowIndex).Cells("LocalEvento") Is Nothing Or dgvEvento.Rows(RowIndex).Cells("LocalEvento") Is DBNull.Value Then
        Else
            LocalEvento = Convert.ToString(dgvEvento.Rows(RowIndex).Cells("LocalEvento").Value)
        End If
        txtLocalEvento.Text = LocalEvento

        'OBSERVAÇAO  DO EVENTO
        Dim ObsEvento As String = String.Empty
        If dgvEvento.Rows(RowIndex).Cells("ObsEvento") Is Nothing Or dgvEvento.Rows(RowIndex).Cells("ObsEvento") Is DBNull.Value Then
        Else
            ObsEvento = Convert.ToString(dgvEvento.Rows(RowIndex).Cells("ObsEvento").Value)
        End If
        txtObsEvento.Text = ObsEvento

        ' Participants are loaded only for a positive id; lblTotalParticipante relies on
        ' Preencher_dSetParticipantes_porEvento leaving a table at index 0 of dSetParticipante.
        If IdEventoSelecionado > 0 Then
            Preencher_dSetParticipantes_porEvento(IdEventoSelecionado)
            lblTotalParticipante.Text = dSetParticipante.Tables(0).Rows.Count.ToString
            dgvParticipante.DataSource = dSetParticipante.Tables(0)
            ConfigurarGridParticipante()
            ' Clears the selection so no participant appears chosen right after binding.
            dgvParticipante.ClearSelection()
        End If

        lblAlterar.Visible = True
        lblNovo.Visible = False

        picEditarParticipante.Enabled = True
        ' The fields now match the stored row, so Salvar stays off until txtNomeEvento_KeyPress
        ' sees an editing key; Excluir, Imprimir and the participant editor need a selected event
        ' and are turned on.
        btnSalvar.Enabled = False
        btnExcluir.Enabled = True
        btnImprimir.Enabled = True

        txtNomeEvento.Focus()


    End Sub

    ''' <summary>
    ''' Resets the fields for a new event: the day defaults to today in dd/MM/yyyy, and unbinding
    ''' dgvParticipante hides the previous event's participants.
    ''' </summary>
    Private Sub LimparTxts()
        Me.txtNomeEvento.Text = String.Empty
        Me.txtDiaEvento.Text = Format(Now(), "dd/MM/yyyy")
        Me.txtLocalEvento.Text = String.Empty
        Me.txtResponsavelEvento.Text = String.Empty
        Me.dgvParticipante.DataSource = Nothing
        Me.txtObsEvento.Text = String.Empty

    End Sub

    ''' <summary>
    ''' Deletes the row whose id is IdEventoSelecionado after a Yes/No prompt whose default button
    ''' is No, so pressing Enter does not delete. Afterwards it refills the list for the typed
    ''' period and clicks btnNovo, which clears the selection and sets the id back to -1.
    ''' </summary>
    Private Sub btnExcluir_Click(sender As System.Object, e As System.EventArgs) Handles btnExcluir.Click
        ' -1 is the "nothing selected" value set by btnNovo and by rows with an empty id; Excluir
        ' is also turned off.
        If IdEventoSelecionado < 0 Then
            MsgBox("Selecione um Evento para excluir.", MsgBoxStyle.Information, "Selecionar...")
            btnExcluir.Enabled = False
            Exit Sub
        End If

        Dim resp As MsgBoxResult = MsgBox("Confirma exclusão do Evento selecionado??", _
                                          MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, _
                                          "Excluir Evento...")
        If resp = MsgBoxResult.No Then Exit Sub

        '----------------- Há CONFIRMADO: EXCLUsÃO ----------------------

        Dim strSQL As String = "Delete  FROM Evento WHERE IdEvento=@IdEvento"
        Dim objComando As New FbCommand(strSQL, myConexaoF)
        objComando.Parameters.Add("@IdEvento", FbDbType.Integer).Value = IdEventoSelecionado

        Dim linhasAfetadas As Integer

        Try
            ' myConexaoF is used by every query in this form; Finally closes it on every path,
            ' including the error exit, so the next Open does not find it already open.
            myConexaoF.Open()
            linhasAfetadas = objComando.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Acesso negado ao banco de dados. O sistema retornou: " & ex.Message, MsgBoxStyle.Critical, "Erro...")
            Exit Sub
        Finally
            myConexaoF.Close()
        End Try


        '----------------- Apos EXCLUsÃO -----------------------------
        'Recarregar toda a grid com os eventos do periodo

        Dim dteInicialLocal As Boolean = Date.TryParse(mskDiaInicial.Text, dteInicial)
        Dim dteFinalLocal As Boolean = Date.TryParse(mskDiaFinal.Text, dteFinal)
        If (Not dteInicialLocal Or Not dteFinalLocal) Then
            dteInicial = Convert.ToDateTime("01/01/" & Now.Year.ToString)
            dteFinal = Now()
        End If
        Preencher_dSetEvento(dteInicial, dteFinal)

        dgvEvento.DataSource = dSetEvento.Tables(0)
        ConfigurarGridEvento()

        btnNovo.PerformClick()
    End Sub

    ''' <summary>
    ''' Has no Handles clause. It refuses to delete while any row of dSetItem's first table has
    ''' column 7 equal to the selected id, naming that item by column 0. After deleting it rebinds
    ''' dSetEvento as it stands, without refilling it.
    ''' </summary>
    Private Sub btnExcluir_Click_OLD(sender As System.Object, e As System.EventArgs)
        If IdEventoSelecionado < 0 Then
            MsgBox("Selecione um Evento para excluir.", MsgBoxStyle.Information, "Selecionar...")
            btnExcluir.Enabled = False
            Exit Sub
        End If

        Dim totItem As Integer = dSetItem.Tables(0).Rows.Count
        Dim totCampos As Integer = Convert.ToInt32(dSetItem.Tables(0).Columns.Count)
        Dim IdEventox As Integer
        For i As Integer = 0 To totItem - 1
            IdEventox = -1
            ' TryParse sets IdEventox to 0 when the cell is empty or not a number, so such items
            ' can match only a selected id of 0.
            Integer.TryParse(dSetItem.Tables(0).Rows(i)(7).ToString, IdEventox)
            If IdEventoSelecionado = IdEventox Then
                Dim IdItemx As Integer = Convert.ToInt32(dSetItem.Tables(0).Rows(i)(0))
                MsgBox("Não é possível excluir o Evento!" & vbNewLine & "O Item do estoque (IDENTIFICADOR: " & IdItemx & ") usa este Evento.", MsgBoxStyle.Information, "Erro...")
                Exit Sub
            End If
        Next

        Dim resp As MsgBoxResult = MsgBox("Confirma exclusão do Evento selecionado??", _
                                          MsgBoxStyle.YesNo Or MsgBoxStyle.Question, _
                                          "Excluir Evento...")
        If resp = MsgBoxResult.No Then Exit Sub

        '----------------- Há CONFIRMADO: EXCLUsÃO ----------------------

        Dim strSQL As String = "Delete  FROM Evento WHERE IdEvento=@IdEvento"
        Dim objComando As New FbCommand(strSQL, myConexaoF)
        objComando.Parameters.Add("@IdEvento", FbDbType.Integer).Value = IdEventoSelecionado

        Dim linhasAfetadas As Integer

        Try
            myConexaoF.Open()
            linhasAfetadas = objComando.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Acesso negado ao banco de dados. O sistema retornou: " & ex.Message, MsgBoxStyle.Critical, "Erro...")
            Exit Sub
        Finally
            myConexaoF.Close()
        End Try


        '----------------- Apos EXCLUsÃO -----------------------------
        'Recarregar toda a grid com Eventoes.

        'Não tendo nenhum Evento na tabela, dSetEvento.Tables.Count==0
        If dSetEvento.Tables.Count <= 0 Then
            Exit Sub
        End If

        dgvEvento.DataSource = dSetEvento.Tables(0)
        ConfigurarGridEvento()
    End Sub

    ''' <summary>
    ''' Validates, then inserts or updates. On any failure it returns with Salvar still enabled, so
    ''' the edits stay marked as unsaved. On success it refills the list for the typed period,
    ''' reselects the saved event and records its id, so a later save updates the same row instead
    ''' of inserting another.
    ''' </summary>
    Private Sub btnSalvar_Click(sender As System.Object, e As System.EventArgs) Handles btnSalvar.Click
        ' Trim$ makes a name of only spaces count as empty.
        If Trim$(Me.txtNomeEvento.Text).Length <= 0 Then
            MsgBox("Preencher Nome do Evento.", MsgBoxStyle.Information, "Nome...")
            Me.txtNomeEvento.Focus()
            Exit Sub
        End If

        Dim dia As Date
        Dim diaValido As Boolean = Date.TryParse(Me.txtDiaEvento.Text, dia)
        If diaValido = False Then
            MsgBox("Preencher Data do Evento.", MsgBoxStyle.Information, "Usar Data válida...")
            Me.txtDiaEvento.Focus()
            Exit Sub
        End If


        Dim IdEventoX As Integer = -1
        'Se IdEventoSelecionado<=0 entao é 1insercao, senao alterar Evento existente
        If IdEventoSelecionado <= 0 Then
            IdEventoX = SalvarNovoEvento()
            If IdEventoX <= 0 Then Exit Sub
        Else
            IdEventoX = IdEventoSelecionado
            Dim salvo As Boolean = SalvarEventoSelecionado(IdEventoSelecionado)
            If Not salvo Then Exit Sub
        End If

        ' Rebinding and SelecionarGridEvento raise SelectionChanged; with formLoading on, those
        ' events are skipped, so the typed text stays in the boxes and IdEventoSelecionado has to
        ' be set explicitly below.
        formLoading = True

        '----------------- Apos SALVAR -----------------------------
        Dim dteInicialLocal As Boolean = Date.TryParse(mskDiaInicial.Text, dteInicial)
        Dim dteFinalLocal As Boolean = Date.TryParse(mskDiaFinal.Text, dteFinal)
        If (Not dteInicialLocal Or Not dteFinalLocal) Then
            dteInicial = Convert.ToDateTime("01/01/" & Now.Year.ToString)
            dteFinal = Now()
        End If
        Preencher_dSetEvento(dteInicial, dteFinal)

        dgvEvento.DataSource = dSetEvento.Tables(0)
        ConfigurarGridEvento()

        ' If the saved day lies outside the listed period, no grid row is selected, but
        ' IdEventoSelecionado still points at the saved event.
        SelecionarGridEvento(IdEventoX)
        IdEventoSelecionado = IdEventoX

        formLoading = False

        MsgBox("Evento salvo com sucesso!", MsgBoxStyle.Information, "Gravado...")
        btnSalvar.Enabled = False
        picEditarParticipante.Enabled = True
        Exit Sub

    End Sub

    ''' <summary>
    ''' Inserts the typed event and returns its new id from RETURNING IdEvento through
    ''' ExecuteScalar, or -1 after showing the error. The day was already checked by btnSalvar's
    ''' TryParse, so Convert.ToDateTime parses the same text in the same culture.
    ''' </summary>
    Private Function SalvarNovoEvento() As Integer
        'String SQL -----------------------------------------
        Dim strSQL As String = _
            "INSERT INTO Evento (NomeEvento,  DiaEvento, ResponsavelEvento, LocalEvento,  ObsEvento) " & _
               "VALUES (@NomeEvento,  @DiaEvento, @ResponsavelEvento, @LocalEvento,  @ObsEvento) RETURNING IdEvento"

        'Evento------------------------------------------
        Dim objComando As New FbCommand(strSQL, myConexaoF)
        objComando.Parameters.Add("@NomeEvento", FbDbType.VarChar, 50).Value = Trim$(txtNomeEvento.Text)
        objComando.Parameters.Add("@DiaEvento", FbDbType.Date).Value = Convert.ToDateTime(Trim$(txtDiaEvento.Text))
        objComando.Parameters.Add("@ResponsavelEvento", FbDbType.VarChar, 50).Value = Trim$(txtResponsavelEvento.Text)
        objComando.Parameters.Add("@LocalEvento", FbDbType.VarChar, 50).Value = Trim$(txtLocalEvento.Text)
        objComando.Parameters.Add("@ObsEvento", FbDbType.VarChar, 255).Value = Trim$(txtObsEvento.Text)

        ' RETURNING gives the id of the row just inserted.
        Dim IdEventox As Integer = -1
        Try
            myConexaoF.Open()
            IdEventox = Convert.ToInt32(objComando.ExecuteScalar())
        Catch ex As Exception
            MsgBox("Evento não foi incluído. O sistema retornou: " & ex.Message, MsgBoxStyle.Information, "Erro...")
            Return -1
        Finally
            myConexaoF.Close()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try

        Return IdEventox
    End Function

    ''' <summary>
    ''' Updates the event with the given id from the text boxes and returns True only when at least
    ''' one row changed. Zero rows, for example when that id no longer exists, shows an error and
    ''' returns False. A Return inside Try still runs Finally, so the connection is closed on every
    ''' path.
    ''' </summary>
    Private Function SalvarEventoSelecionado(ByVal IdEventoX As Integer) As Boolean

        'String SQL -----------------------------------------
        Dim strSQL As String = _
            "UPDATE Evento SET NomeEvento=@NomeEvento, " & _
                                " DiaEvento=@DiaEvento, " & _
                                "ResponsavelEvento=@ResponsavelEvento, " & _
                                "LocalEvento=@LocalEvento, " & _
                                "ObsEvento=@ObsEvento " & _
             "WHERE IdEvento=@IdEvento"

        'Evento------------------------------------------
        Dim objComando As New FbCommand(strSQL, myConexaoF)
        objComando.Parameters.Add("@NomeEvento", FbDbType.VarChar, 50).Value = Trim$(txtNomeEvento.Text)
        objComando.Parameters.Add("@DiaEvento", FbDbType.Date).Value = Convert.ToDateTime(txtDiaEvento.Text)
        objComando.Parameters.Add("@ResponsavelEvento", FbDbType.VarChar, 50).Value = Trim$(txtResponsavelEvento.Text)
        objComando.Parameters.Add("@LocalEvento", FbDbType.VarChar, 50).Value = Trim$(txtLocalEvento.Text)
        objComando.Parameters.Add("@ObsEvento", FbDbType.VarChar, 255).Value = Trim$(txtObsEvento.Text)
        objComando.Parameters.Add("@IdEvento", FbDbType.Numeric).Value = IdEventoX

        Dim linhasAfetadas As Integer
        Try
            myConexaoF.Open()
            linhasAfetadas = objComando.ExecuteNonQuery()
            If linhasAfetadas > 0 Then
                Return True
            Else
                MsgBox("Evento não foi atualizado.", MsgBoxStyle.Critical, "ERRO...")
                Return False
            End If
        Catch ex As Exception
            MsgBox("Erro ao acessar o banco de dados. O sistema retornou: -SalvarEventoSelecionado- " & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ERRO...")
            Return False
        Finally
            myConexaoF.Close()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try

    End Function

    ''' <summary>
    ''' Me.Close raises FormClosing, where the unsaved-changes prompt is shown.
    ''' </summary>
    Private Sub btnFechar_Click(sender As System.Object, e As System.EventArgs) Handles btnFechar.Click
        If btnSalvar.Enabled = True Then

        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Finds the id in column 0 of dSetEvento's first table and selects cell 1 of the grid row with
    ''' the same index. This relies on the grid showing the table rows in their original order. An
    ''' id that is not listed selects nothing.
    ''' </summary>
    Public Sub SelecionarGridEvento(ByVal IdSelecionado As Integer)
        If dSetEvento.Tables.Count <= 0 Then Exit Sub
        If dSetEvento.Tables(0).Rows.Count <= 0 Then Exit Sub

        Dim totalRows As Integer = dSetEvento.Tables(0).Rows.Count
        For i As Integer = 0 To totalRows - 1
            Dim IdEvento As Integer = Convert.ToInt32(dSetEvento.Tables(0).Rows(i)(0))
            If IdEvento = IdSelecionado Then
                dgvEvento.Rows(i).Cells(1).Selected = True
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Opens the participant editor as a modal dialog; the picture is enabled only once an event is
    ''' selected or saved.
    ''' </summary>
    Private Sub picEditarParticipante_Click(sender As System.Object, e As System.EventArgs) Handles picEditarParticipante.Click
        frmEventoParticipantes.ShowDialog()

    End Sub

    ''' <summary>
    ''' New-record state: id -1 makes the next save an insert. Salvar stays off until something is
    ''' typed, and Excluir is off because nothing is selected. Imprimir stays on because printing by
    ''' period needs no selection.
    ''' </summary>
    Private Sub btnNovo_Click(sender As System.Object, e As System.EventArgs) Handles btnNovo.Click
        Me.dgvEvento.ClearSelection()

        IdEventoSelecionado = -1
        Me.lblTotalParticipante.Text = ""
        LimparTxts()

        picEditarParticipante.Enabled = False
        btnImprimir.Enabled = True

        btnExcluir.Enabled = False
        btnSalvar.Enabled = False

        lblNovo.Visible = True
        lblAlterar.Visible = False

        txtNomeEvento.Focus()
    End Sub

    ''' <summary>
    ''' Shared by the five text boxes. Letters, digits, '.', space and Backspace mark the form as
    ''' changed by enabling Salvar. Any other character, including '-' and '/', leaves Salvar as it
    ''' is. Enter moves focus along the same chain as Tab; in txtDiaEvento, Enter does nothing.
    ''' </summary>
    Private Sub txtNomeEvento_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtNomeEvento.KeyPress, txtLocalEvento.KeyPress, txtResponsavelEvento.KeyPress, txtObsEvento.KeyPress, txtDiaEvento.KeyPress

        If Char.IsLetterOrDigit(e.KeyChar) Then
            btnSalvar.Enabled = True
            Exit Sub
        End If

        Select Case e.KeyChar
            ' This branch is empty, so '-' and '/' fall through to the end of the Select, which
            ' has the same effect as Case Else.
            Case "-", "/"

            Case "."
                btnSalvar.Enabled = True
                Exit Sub
            Case " ", ChrW(Keys.Back)
                btnSalvar.Enabled = True
                Exit Sub
            Case ChrW(Keys.Enter)
                With CType(sender, Control)
                    If .Name.Equals("txtNomeEvento") Then
                        Me.txtLocalEvento.Focus()

                    ElseIf .Name.Equals("txtLocalEvento") Then
                        Me.txtResponsavelEvento.Focus()

                    ElseIf .Name.Equals("txtResponsavelEvento") Then
                        Me.txtObsEvento.Focus()

                    ElseIf .Name.Equals("txtObsEvento") Then
                        Me.btnSalvar.Focus()
                    End If
                End With

            Case Else
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Columns are set by position: 0 and 1 hold ids and are hidden, then Nome, Endereço, Telefone,
    ''' Email and Observação. The visible widths add to 95% of the grid, so the bound participant
    ''' table needs at least seven columns in that order.
    ''' </summary>
    Private Sub ConfigurarGridParticipante()
        If dgvParticipante.Rows.Count < 0 Then Exit Sub

        With dgvParticipante
            .AlternatingRowsDefaultCellStyle.BackColor = Color.WhiteSmoke

            With .Columns(0)
                .Visible = False
                .HeaderText = "Identificador"
                .Width = Convert.ToInt32(0.1 * dgvParticipante.Width)

                'Alinhamento: cabecalho e corpo
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            With .Columns(1)
                .Visible = False
                .HeaderText = "IdEvento"
                .Width = Convert.ToInt32(0.1 * dgvParticipante.Width)

                'Alinhamento: cabecalho e corpo
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            With .Columns(2)
                .HeaderText = "Nome"
                .Width = Convert.ToInt32(0.3 * dgvParticipante.Width)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            With .Columns(3)
                .HeaderText = "Endereço"
                .Width = Convert.ToInt32(0.15 * dgvParticipante.Width)
            End With

            With .Columns(4)
                .HeaderText = "Telefone"
                .Width = Convert.ToInt32(0.15 * dgvParticipante.Width)
            End With


            With .Columns(5)
                .HeaderText = "Email"
                .Width = Convert.ToInt32(0.15 * dgvParticipante.Width)
            End With


            With .Columns(6)
                .HeaderText = "Observação"
                .Width = Convert.ToInt32(0.2 * dgvParticipante.Width)
            End With

        End With 'dgvParticipante
    End Sub

    ''' <summary>
    ''' Builds one of two LEFT JOIN queries, so an event with no participants still yields one row
    ''' with empty participant fields. The selected-event mode needs a positive id. Period mode
    ''' requires both dates to parse and the final date to be no earlier than the initial one. With
    ''' neither radio button checked, nothing happens. Results go to dSetRelatorio, and the report
    ''' form opens only when there are rows.
    ''' </summary>
    Private Sub btnImprimir_Click(sender As System.Object, e As System.EventArgs) Handles btnImprimir.Click

        Dim strSQL As String = String.Empty
        Dim objComando As FbCommand

        If rbEventoSelecionado.Checked Then
            If IdEventoSelecionado <= 0 Then
                MsgBox("Selecione um Evento para impressão.", MsgBoxStyle.Information, "Selecionar...")
                Exit Sub
            End If

            strSQL = "SELECT e.nomeevento, e.diaevento, e.localevento, e.responsavelevento, e.obsevento, p.nomeparticipante, p.telparticipante " & _
                        "FROM evento e LEFT JOIN participante p ON e.IdEvento = p.IdEvento " & _
                        "WHERE e.IdEvento = @idEvento"

            objComando = New FbCommand(strSQL, myConexaoF)
            objComando.Parameters.Add("@idEvento", FbDbType.Integer).Value = IdEventoSelecionado

        ElseIf rbEvento.Checked Then
            Dim dteInicialLocal As Boolean = Date.TryParse(mskDiaInicial.Text, dteInicial)
            Dim dteFinalLocal As Boolean = Date.TryParse(mskDiaFinal.Text, dteFinal)
            If (Not dteInicialLocal Or Not dteFinalLocal) Then
                MsgBox("Data inválida. Corrigir período.", MsgBoxStyle.Information, "Data inválida...")
                Me.mskDiaInicial.Focus()
                Exit Sub
            End If

            If dteFinal < dteInicial Then
                MsgBox("Data final MENOR que inicial. Corrigir período.", MsgBoxStyle.Information, "Data inválida...")
                Me.mskDiaInicial.Focus()
                Exit Sub
            End If

            strSQL = "SELECT e.nomeevento, e.diaevento, e.localevento, e.responsavelevento, e.obsevento, p.nomeparticipante, p.telparticipante " & _
                        "FROM evento e LEFT JOIN participante p ON e.IdEvento = p.IdEvento " & _
                        "WHERE CAST(e.diaevento AS DATE) BETWEEN @inicial AND @final ORDER BY e.IdEvento, p.NomeParticipante"

            objComando = New FbCommand(strSQL, myConexaoF)
            objComando.Parameters.Add("@inicial", FbDbType.Date).Value = dteInicial
            objComando.Parameters.Add("@final", FbDbType.Date).Value = dteFinal

        Else
            Exit Sub
        End If

        ' Clearing first makes Tables(0) this query's result rather than rows left from an earlier
        ' print.
        If dSetRelatorio.Tables.Count > 0 Then dSetRelatorio.Tables.Clear()
        Try
            myConexaoF.Open()

            objAdaptadorF.SelectCommand = objComando
            objAdaptadorF.Fill(dSetRelatorio, "Eventos")

        Catch ex As Exception
            MsgBox("Erro ao acessar o Banco de dados. O sistema retornou: " & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ERRO...")
            Exit Sub
        Finally
            myConexaoF.Close()
        End Try

        If dSetRelatorio.Tables(0).Rows.Count = 0 Then
            MsgBox("Não há eventos cadastrados para o período.", MsgBoxStyle.Information, "Sem Eventos...")
            Exit Sub
        End If

        reportIndex = 20201 'evento
        frmRelatorio.PreencherReport()
        frmRelatorio.ShowDialog()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Has no Handles clause. Its INNER JOIN drops events without participants. It fills
    ''' dSetRelatorio and sets reportIndex but opens no report.
    ''' </summary>
    Private Sub ReportEvento_OLD()
        reportIndex = 20142
        If dSetRelatorio.Tables.Count > 0 Then dSetRelatorio.Tables.Clear()
        Dim strSQL As String = "SELECT a.IDEVENTO, a.NOMEEVENTO, b.NOMEPARTICIPANTE, b.TELPARTICIPANTE, " & _
                                              " a.DIAEVENTO, a.RESPONSAVELEVENTO, a.LOCALEVENTO, a.OBSEVENTO " & _
                                              "FROM EVENTO a INNER JOIN PARTICIPANTE b ON a.IDEVENTO=b.IDEVENTO "


        Dim objComando As New FbCommand(strSQL, myConexaoF)
        Try
            myConexaoF.Open()
            objAdaptadorF.SelectCommand = objComando
            objAdaptadorF.Fill(dSetRelatorio, "Evento")
        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados." _
                   & vbNewLine & "O sistema retornou: -reportAnual- " _
                   & ex.Message, MsgBoxStyle.Information, _
                   "Erro...")
            Exit Sub
        Finally
            myConexaoF.Close()
            Cursor.Current = Cursors.Default
        End Try

        If dSetRelatorio.Tables(0).Rows.Count = 0 Then
            MsgBox("Sem eventos...", MsgBoxStyle.Information, "Sem eventos...")
            Exit Sub
        End If

        Exit Sub
    End Sub

    ''' <summary>
    ''' Fills dSetEvento with one row per event–participant pair in the period, events without
    ''' participants included, and returns False after showing any error.
    ''' </summary>
    Public Function Preencher_dSetEvento_noPeriodo_OLD(ByVal dteIni As Date, ByVal dteFin As Date) As Boolean
        If dSetEvento.Tables.Count > 0 Then dSetEvento.Tables.Clear()

        Dim strSQL As String = String.Empty
        strSQL = "SELECT e.nomeevento, e.diaevento, e.localevento, e.responsavelevento, e.obsevento, p.nomeparticipante, p.telparticipante " & _
            "FROM evento e LEFT JOIN participante p ON e.IdEvento = p.IdEvento " & _
            "WHERE CAST(e.diaevento AS DATE) BETWEEN @inicial AND @final ORDER BY e.IdEvento, p.NomeParticipante"


        Dim objComando As New FbCommand(strSQL, myConexaoF)
        objComando.Parameters.Add("@inicial", FbDbType.Date).Value = dteIni
        objComando.Parameters.Add("@final", FbDbType.Date).Value = dteFin

        Try
            myConexaoF.Open()
            objAdaptadorF.SelectCommand = objComando
            objAdaptadorF.Fill(dSetEvento, "EventosPeriodo")
        Catch ex As Exception
            MsgBox("Erro ao acessar o Banco de dados. O sistema retornou: " & vbNewLine & ex.Message, MsgBoxStyle.Critical, "ERRO...")
            Return False
        Finally
            myConexaoF.Close()
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Loads every Evento column for days in the inclusive period, ordered by day, into
    ''' dSetEvento's table "Evento", which callers read as Tables(0). The connection is opened
    ''' inside Try, so a failed Open also reaches the Catch, and Finally closes it.
    ''' </summary>
    Public Sub Preencher_dSetEvento(ByVal dteIni As Date, ByVal dteFin As Date)
        ' Clearing first; a failed query leaves an empty Evento table for the callers to bind.
        If dSetEvento.Tables.Count > 0 Then dSetEvento.Tables.Clear()

        Try
            myConexaoF.Open()

            Dim strSQL As String = String.Empty
            strSQL = "SELECT * FROM Evento " & _
                        " WHERE DiaEvento BETWEEN @dteIni AND @dteFin" & _
                        " ORDER BY DiaEvento"
            Dim objComando As New FbCommand(strSQL, myConexaoF)
            objComando.Parameters.Add("@dteIni", FbDbType.Date).Value = dteIni
            objComando.Parameters.Add("@dteFin", FbDbType.Date).Value = dteFin

            objAdaptadorF.SelectCommand = objComando
            objAdaptadorF.Fill(dSetEvento, "Evento")

        Catch ex As Exception
            ' Errors are only shown; the callers get an empty list.
            MsgBox(ex.Message)
            If dSetEvento.Tables.Count = 0 Then dSetEvento.Tables.Add("Evento")
        Finally
            myConexaoF.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Unlike save and delete, a bad or inverted period is rejected here rather than replaced with
    ''' the default. After a valid refill, btnNovo clears the selection and fields.
    ''' </summary>
    Private Sub btnListar_Click(sender As System.Object, e As System.EventArgs) Handles btnListar.Click
        Dim dteInicialLocal As Boolean = Date.TryParse(mskDiaInicial.Text, dteInicial)
        Dim dteFinalLocal As Boolean = Date.TryParse(mskDiaFinal.Text, dteFinal)
        If (Not dteInicialLocal Or Not dteFinalLocal) Then
            MsgBox("Data inválida. Corrigir período.", MsgBoxStyle.Information, "Data inválida...")
            Me.mskDiaInicial.Focus()
            Exit Sub
        End If

        If dteFinal < dteInicial Then
            MsgBox("Data final MENOR que inicial. Corrigir período.", MsgBoxStyle.Information, "Data inválida...")
            Me.mskDiaInicial.Focus()
            Exit Sub
        End If

        Preencher_dSetEvento(dteInicial, dteFinal)

        dgvEvento.DataSource = dSetEvento.Tables(0)
        ConfigurarGridEvento()

        btnNovo.PerformClick()
    End Sub
End Class
