' Lists, adds, edits and deletes the participants of the event whose id is in IdEventoSelecionado,
' storing them in the Firebird table Participante through the shared connection myConexaoF. Load
' fills dSetParticipante through Preencher_dSetParticipantes_porEvento and binds its first table
' to the grid. Picking a grid row copies its fields into the text boxes and records its id, while
' btnNovo sets that id to -1 so the next save inserts instead of updating. After each write the
' dataset is refilled, and both this grid and frmEvento's grid are rebound to it. The enabled
' state of btnSalvar acts as the unsaved-changes flag.
Option Compare Text

Imports FirebirdSql.Data.FirebirdClient


Public Class frmEventoParticipantes
    ''' <summary>
    ''' Starts True so that selection changes raised while Load binds the grid are ignored by
    ''' dgvParticipante_SelectionChanged1; Load clears it at its end, and LimparTxts and
    ''' btnSalvar_Click raise it again around their own grid refreshes.
    ''' </summary>
    Private formLoading As Boolean = True
    ''' <summary>
    ''' Starts at 0 and is set to -1 by btnNovo; btnSalvar_Click treats any value of 0 or less as a
    ''' new record and a positive value as the row to update.
    ''' </summary>
    Private IdParticipanteSelecionado As Integer

    ''' <summary>
    ''' Tab and Shift+Tab both follow the same fixed order among these controls, because forward is
    ''' only passed to the base for other controls.
    ''' </summary>
    Protected Overrides Function ProcessTabKey(forward As Boolean) As Boolean
        ' From the grid the cycle runs to name, address, phone, email and notes, and then to
        ' btnSalvar.
        If dgvParticipante.Focused Then
            txtNomeParticipante.Focus()
            Return True
        ElseIf txtNomeParticipante.Focused Then
            txtEndParticipante.SelectAll()
            txtEndParticipante.Focus()
            Return True
        ElseIf txtEndParticipante.Focused Then
            txtTelParticipante.SelectAll()
            txtTelParticipante.Focus()
            Return True
        ElseIf txtTelParticipante.Focused Then
            txtEmailParticipante.SelectAll()
            txtEmailParticipante.Focus()
            Return True
        ElseIf txtEmailParticipante.Focused Then
            txtObsParticipante.SelectAll()
            txtObsParticipante.Focus()
            Return True
        ElseIf txtObsParticipante.Focused Then
            btnSalvar.Focus()
            Return True
        ElseIf btnSalvar.Focused Then
            ' Tab while the save button has focus triggers the save itself instead of leaving the
            ' button.
            btnSalvar.PerformClick()
            Return True
        Else
            Return MyBase.ProcessTabKey(forward)
        End If
    End Function

    ''' <summary>
    ''' ' captura evento de fechamento do form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmEventoParticipantes_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' verifica mudanças pendentes 
        If btnSalvar.Enabled Then
            ' mudança não gravadas serão perdidas
            Dim resp_srnAjuste As MsgBoxResult = MsgBox("As alterações  NÃO salvas serão perdidas." & _
                        vbCrLf & "Sair assim mesmo...??" _
                        , MsgBoxStyle.YesNo, _
                        "Salvar alterações...")

            ' continuar edição...
            If resp_srnAjuste = MsgBoxResult.No Then
                ' Cancelling the close keeps the form open with the unsaved text intact, and focus
                ' is returned to the name box for further editing.
                e.Cancel = True
                txtNomeParticipante.Focus()
                Exit Sub
            End If
        End If
        ' Only reached when closing goes ahead, either with nothing pending or after the user
        ' accepted losing the changes.
        Me.Dispose() ' Destruir forms!!!!

        ' = limpar memória!!
    End Sub

    Private Sub frmEventoParticipantes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Cleared first so that no stale event label is shown if the event lookup below finds
        ' nothing or fails.
        lblNomeDiaEvento.Text = ""

        ' verificar se tem Evento selecionado.....
        If IdEventoSelecionado = -1 Then
            ' Exiting here leaves formLoading True, so grid selection changes are ignored for the
            ' life of this form.
            Exit Sub
        End If

        ' preencher o dSet Participantes do Evento selecionado
        Preencher_dSetParticipantes_porEvento(IdEventoSelecionado)

        ' apresentar dados na tabela
        dgvParticipante.DataSource = dSetParticipante.Tables(0)
        ' Must come after binding, because the column formatting indexes the columns the
        ' DataSource creates and skips an empty grid.
        ConfigurarGridParticipante()

        ' forçando desmarcar a tabela...
        dgvParticipante.ClearSelection()


        ' obtendo o dia selecionado
        Try
            ' Scans dSetEvento for the row whose column 0 equals the selected event id; column 1
            ' holds the name and column 2 the date.
            Dim i As Integer
            For i = 0 To dSetEvento.Tables(0).Rows.Count - 1
                If Convert.ToInt32(dSetEvento.Tables(0).Rows(i)(0)) = IdEventoSelecionado Then
                    ' The name is written before the date is converted, so if the conversion
                    ' throws, the label keeps just the name and the empty Catch hides the error.
                    lblNomeDiaEvento.Text = dSetEvento.Tables(0).Rows(i)(1).ToString
                    Dim dataEvento As New DateTime
                    dataEvento = Convert.ToDateTime(dSetEvento.Tables(0).Rows(i)(2))
                    ' The date is appended as two-digit day, two-digit month and four-digit year,
                    ' separated by slashes.
                    lblNomeDiaEvento.Text &= " " & Format(dataEvento, "dd/MM/yyyy")
                End If
            Next
        Catch ex As Exception
        End Try

        ' destravando
        formLoading = False
    End Sub

    ''' <summary>
    ''' Widths are set as fractions of the grid width, so they have to be recomputed whenever the
    ''' form and grid change size.
    ''' </summary>
    Private Sub frmEventoParticipantes_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' configurar tabela..
        ConfigurarGridParticipante()
    End Sub

    ''' <summary>
    ''' botão novo Participante
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnNovo_Click(sender As System.Object, e As System.EventArgs) Handles btnNovo.Click
        ' zerar o id selecionado 
        IdParticipanteSelecionado = -1

        ' limpar os textboxes
        LimparTxts()

        ' desabilitando o botão apagar e o botão salvar 
        btnExcluir.Enabled = False
        ' Saving stays off until the user types in one of the boxes, so an untouched blank form
        ' cannot be saved or flagged as pending.
        btnSalvar.Enabled = False

        ' Focus goes to the name box because the name is the only field btnSalvar_Click requires.
        txtNomeParticipante.Focus()
    End Sub

    ''' <summary>
    ''' Empties all five text boxes and removes the grid highlight without loading any row.
    ''' </summary>
    Private Sub LimparTxts()
        txtNomeParticipante.Text = String.Empty
        txtEmailParticipante.Text = String.Empty
        txtEndParticipante.Text = String.Empty
        txtTelParticipante.Text = String.Empty
        txtObsParticipante.Text = String.Empty

        ' cancelar seleção...
        formLoading = True
        ' formLoading is raised around ClearSelection so the selection handler does not copy a row
        ' back into the boxes just cleared.
        dgvParticipante.ClearSelection()
        formLoading = False

    End Sub

    ''' <summary>
    ''' One handler serves all five text boxes; it decides whether the key press counts as an edit
    ''' and moves focus on Enter.
    ''' </summary>
    Private Sub txtNomeParticipante_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNomeParticipante.KeyPress, txtObsParticipante.KeyPress, txtTelParticipante.KeyPress, txtEndParticipante.KeyPress, txtEmailParticipante.KeyPress

        ' letra ou números liberados !
        If (Char.IsLetterOrDigit(e.KeyChar)) Then
            ' Letters and digits count as edits and mark the form as having unsaved changes.
            btnSalvar.Enabled = True
        Else
            Select Case e.KeyChar
                ' These punctuation keys are still typed into the box but do not enable saving by
                ' themselves.
                Case "-", ".", "/"

                Case Chr(Keys.Delete), Chr(Keys.Back), Chr(Keys.Space)
                    ' caracteres liberados..
                    btnSalvar.Enabled = True


                ' Enter moves focus along the same order as Tab, matching the sender by its
                ' control name; from the notes box it lands on btnSalvar.
                Case (Chr(Keys.Enter))
                    If (CType(sender, TextBox).Name.Equals("txtNomeParticipante")) Then
                        txtEndParticipante.Focus()
                    ElseIf (CType(sender, TextBox).Name.Equals("txtEndParticipante")) Then
                        txtTelParticipante.Focus()
                    ElseIf (CType(sender, TextBox).Name.Equals("txtTelParticipante")) Then
                        txtEmailParticipante.Focus()
                    ElseIf (CType(sender, TextBox).Name.Equals("txtEmailParticipante")) Then
                        txtObsParticipante.Focus()
                    ElseIf (CType(sender, TextBox).Name.Equals("txtObsParticipante")) Then
                        btnSalvar.Focus()
                    End If

                ' Any other key is left untouched; it still reaches the box because e.Handled is
                ' never set.
                Case Else
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Hides the two id columns and sizes the rest relative to the current grid width; it assumes
    ''' the bound table has at least seven columns in this order.
    ''' </summary>
    Private Sub ConfigurarGridParticipante()
        ' With no rows the columns are left unformatted, so an event without participants shows
        ' its raw column headers and default widths.
        If dgvParticipante.Rows.Count <= 0 Then
            Exit Sub
        End If

        ' ============================================================================
        ' configurar grid events.....
        ' colors
        dgvParticipante.AlternatingRowsDefaultCellStyle.BackColor = Color.WhiteSmoke
        With dgvParticipante
        End With

        ' columns
        With dgvParticipante
            ' Column 0 holds the participant id that SelecionarGridParticipante reads as
            ' Rows(i)(0); it is hidden but stays in the table.
            With .Columns(0) ' visible = False
                .Visible() = False
                .HeaderText() = "Identificador"
                .Width() = Convert.ToInt32(0.1 * dgvParticipante.Width)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            With .Columns(1) ' visible = False
                .Visible() = False
                .HeaderText() = "IdEvento"
                .Width() = Convert.ToInt32(0.1 * dgvParticipante.Width)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            With .Columns(2)  ' visible = True
                .HeaderText() = "Nome do Participante"
                ' The visible widths add up to 90% of the grid: on an 800-pixel grid the name gets
                ' 200 and the others 120, 120, 120 and 160 pixels.
                .Width() = Convert.ToInt32(0.25 * dgvParticipante.Width)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            With .Columns(3)  ' visible = True
                .HeaderText() = "Endereço"
                .Width() = Convert.ToInt32(0.15 * dgvParticipante.Width)
            End With
            With .Columns(4)  ' visible = True
                .HeaderText() = "Telefone"
                .Width() = Convert.ToInt32(0.15 * dgvParticipante.Width)

            End With
            With .Columns(5)  ' visible = True
                .HeaderText() = "Email"
                .Width() = Convert.ToInt32(0.15 * dgvParticipante.Width)
            End With
            With .Columns(6)  ' visible = True
                .HeaderText() = "Observação"
                .Width() = Convert.ToInt32(0.2 * dgvParticipante.Width)
            End With

        End With

    End Sub

    ''' <summary>
    ''' Botão apagar Participante
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnExcluir_Click(sender As System.Object, e As System.EventArgs) Handles btnExcluir.Click
        '  selecione um membro para excluir
        If IdParticipanteSelecionado < 0 Then
            ' Excluir is disabled here so it can only be used again once a row has been selected.
            MsgBox("Selecione um Participante para excluir.", vbInformation, "Selecionar...")
            btnExcluir.Enabled = False
            Exit Sub
        End If

        ' DefaultButton2 makes No the default button, so pressing Enter in the dialog does not
        ' delete.
        Dim resp_srnAjuste As MsgBoxResult = MsgBox("Confirma exclusão do Participante selecionado??", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Excluir Participante...")

        ' continuar edição...
        If resp_srnAjuste = MsgBoxResult.No Then '
            Exit Sub
        End If

        'OK - APAGAR...
        Dim sSqlApaga As String
        Dim cmdSQLApaga As FbCommand
        Dim tarefaOK As Integer

        sSqlApaga = "Delete  FROM Participante WHERE IdParticipante=@IdParticipante"
        cmdSQLApaga = New FbCommand(sSqlApaga, myConexaoF)
        ' The id is bound as a parameter rather than concatenated into the SQL text.
        cmdSQLApaga.Parameters.Add("@IdParticipante", FbDbType.Integer).Value = IdParticipanteSelecionado

        Try
            myConexaoF.Open()
            tarefaOK = cmdSQLApaga.ExecuteNonQuery()
        Catch myerror As Exception
            MsgBox("Acesso negado ao banco de dados. O sistema retornou: " & myerror.Message, vbCritical, "Erro...")
            ' Finally still closes the connection before this Exit Sub returns, and the grid keeps
            ' showing the old data.
            Exit Sub
        Finally
            ' The shared connection is opened and closed around each command, so it must be closed
            ' before the next method opens it.
            myConexaoF.Close()
        End Try

        'atualizando listview a partir do BD, para garantir que as mudanças do BD sejam 
        Preencher_dSetParticipantes_porEvento(IdEventoSelecionado)

        ' colocar o membro dentro da source
        dgvParticipante.DataSource = dSetParticipante.Tables(0)

        ' The refresh runs whatever the affected-row count in tarefaOK was, so the grid always
        ' matches the table after the attempt.
        ConfigurarGridParticipante()

        ' acertando o total de membros
        Try
            ' frmEvento is reached through its My.Forms default instance and shares the same
            ' DataTable; any error here is swallowed so it cannot block the delete flow.
            My.Forms.frmEvento.dgvParticipante.DataSource = dSetParticipante.Tables(0)
            My.Forms.frmEvento.lblTotalParticipante.Text = dSetParticipante.Tables(0).Rows.Count.ToString
        Catch ex As Exception
        End Try

        ' Enviando btn NOVO...Preparando para próximo cadastro....
        btnNovo.PerformClick()

    End Sub

    ''' <summary>
    ''' Seleção de Participante para edição
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgvParticipante_SelectionChanged1(sender As Object, e As EventArgs) Handles dgvParticipante.SelectionChanged
        ' ignorar seleção... form sendo carregado.......
        If formLoading Then
            ' Selection changes caused by loading, clearing or saving are skipped so they do not
            ' overwrite the text boxes.
            Exit Sub
        End If

        If dgvParticipante.CurrentRow Is Nothing Then
            Exit Sub
        End If

        ' Cells are read by column name, so a different column order in the bound table does not
        ' affect this method.
        Dim i As Integer = dgvParticipante.CurrentRow.Index

        ' atribuir Id
        If dgvParticipante.Rows(i).Cells("IdParticipante") Is Nothing Or dgvParticipante.Rows(i).Cells("IdParticipante") Is DBNull.Value Then
            IdParticipanteSelecionado = -1
        Else
            IdParticipanteSelecionado = Convert.ToInt32(dgvParticipante.Rows(i).Cells("IdParticipante").Value)
        End If

        ' preencher nome do Participante....
        Dim sNomeparticipante As String = String.Empty
        If dgvParticipante.Rows(i).Cells("NomeParticipante") Is Nothing Or dgvParticipante.Rows(i).Cells("NomeParticipante") Is DBNull.Value Then
        Else
            ' Convert.ToString turns a DBNull value into an empty string, so missing fields show
            ' as blank boxes.
            sNomeparticipante = Convert.ToString(dgvParticipante.Rows(i).Cells("NomeParticipante").Value)
        End If
        txtNomeParticipante.Text = sNomeparticipante

        ' telefone
        Dim sTelParticipante As String = String.Empty
        If dgvParticipante.Rows(i).Cells("TelParticipante") Is Nothing Or dgvParticipante.Rows(i).Cells("TelParticipante") Is DBNull.Value Then
        Else
            sTelParticipante = Convert.ToString(dgvParticipante.Rows(i).Cells("TelParticipante").Value)
        End If
        txtTelParticipante.Text = sTelParticipante

        ' email
        Dim sEmailParticipante As String = String.Empty
        If dgvParticipante.Rows(i).Cells("emailParticipante") Is Nothing Or dgvParticipante.Rows(i).Cells("emailParticipante") Is DBNull.Value Then
        Else
            sEmailParticipante = Convert.ToString(dgvParticipante.Rows(i).Cells("emailParticipante").Value)
        End If
        txtEmailParticipante.Text = sEmailParticipante

        ' endereço
        Dim sEndParticipante As String = String.Empty
        ' The address box is filled from the LocalParticipante column, the same column
        ' SalvarNovoParticipante and SalvarParticipanteSelecionado write it to.
        If dgvParticipante.Rows(i).Cells("LocalParticipante") Is Nothing Or dgvParticipante.Rows(i).Cells("LocalParticipante") Is DBNull.Value Then
        Else
            sEndParticipante = Convert.ToString(dgvParticipante.Rows(i).Cells("LocalParticipante").Value)
        End If
        txtEndParticipante.Text = sEndParticipante

        ' observação
        Dim sTxtOBS As String = String.Empty
        If dgvParticipante.Rows(i).Cells("ObsParticipante") Is Nothing Or dgvParticipante.Rows(i).Cells("ObsParticipante") Is DBNull.Value Then
        Else
            sTxtOBS = Convert.ToString(dgvParticipante.Rows(i).Cells("ObsParticipante").Value)
        End If
        txtObsParticipante.Text = sTxtOBS

        ' dgv
        ConfigurarGridParticipante()

        ' selecionando o botão apagar e o botão salvar
        btnSalvar.Enabled = False
        ' Setting Text from code does not raise KeyPress, so Salvar stays off until the user
        ' actually edits the loaded row.
        btnExcluir.Enabled = True

        ' editando ....
        txtNomeParticipante.Focus()
    End Sub

    ''' <summary>
    ''' evento de clique do btnSalvar.....
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvar.Click
        ' verificar se field nome dentro dos demais estão ok....
        Dim IdParticipanteX As Integer = -1

        ' Validates the name, then inserts or updates, refreshes both grids, reselects the saved
        ' row and clears the pending-changes flag.
        Dim gravouOK As Boolean

        ' verificar se  o nome do Participante está preenchido
        If Trim(txtNomeParticipante.Text).Length <= 0 Then
            ' Only the name is required; the other fields may be saved as empty strings.
            MsgBox("Preencher Nome do Participante.", vbInformation, "Nome...")
            txtNomeParticipante.Focus()
            Exit Sub
        End If

        ' é NOVO ou uma EDIÇÃO ??
        If IdParticipanteSelecionado <= 0 Then
            ' é NOVO
            IdParticipanteX = SalvarNovoParticipante()
            ' -1 means the insert failed; a message has already been shown.
            If IdParticipanteX <= 0 Then
                ' A failed insert has already shown its message, so the form is left as it was
                ' with Salvar still enabled for a retry.
                Exit Sub
            End If
        Else
            ' é EDIÇÂO
            IdParticipanteX = IdParticipanteSelecionado
            ' The update rewrites every field from the boxes, not only the ones that changed.
            gravouOK = SalvarParticipanteSelecionado(IdParticipanteSelecionado)
            If gravouOK = False Then
                ' The pending flag stays on so the user can retry or is warned on close.
                Exit Sub
            End If
        End If
        ' ===============================================================
        ' atualizando listview a partir do BD, para garantir que que sejam mostradas com a ordem correta.....
        formLoading = True
        ' formLoading is True during the refill and reselection so the selection events they raise
        ' do not reload or clear the text boxes.
        Preencher_dSetParticipantes_porEvento(IdEventoSelecionado)
        ' colocar o dia dentro da source
        dgvParticipante.DataSource = dSetParticipante.Tables(0)
        ConfigurarGridParticipante()

        ' selecionar 
        SelecionarGridParticipante(IdParticipanteX)
        ' With the id now set, a second click of Salvar updates this row; for example, an insert
        ' returning 42 makes the next save update row 42.
        IdParticipanteSelecionado = IdParticipanteX
        formLoading = False

        ' acertando o total de membros
        Try
            My.Forms.frmEvento.dgvParticipante.DataSource = dSetParticipante.Tables(0)
            My.Forms.frmEvento.lblTotalParticipante.Text = dSetParticipante.Tables(0).Rows.Count.ToString
        Catch ex As Exception
        End Try

        ' ========================================================================================
        ' agindo com rapidez para nov Dia
        MsgBox("Participante salvo com sucesso!", vbInformation, "Gravado...")
        ' Disabling Salvar marks the form as having no pending changes, so closing does not ask
        ' for confirmation.
        btnSalvar.Enabled = False

    End Sub

    ''' <summary>
    ''' Inserts the participant for the current event. Returns the new id, read from the insert
    ''' itself, or -1 if the insert fails.
    ''' </summary>
    Private Function SalvarNovoParticipante() As Integer
        ' ============================================================================================
        'salvar novo Participante 
        Dim sSqlParticipante As String
        ' Builds a parameterized INSERT for the current event using trimmed text from the boxes.
        Dim cmdSQLParticipante As FbCommand

        sSqlParticipante = "INSERT INTO " & _
                                "Participante (IdEvento, NomeParticipante,  " & _
                                              "TelParticipante, EmailParticipante, LocalParticipante,  " & _
                                              "ObsParticipante" & _
                                              ")" & _
                           " VALUES " & _
                               "(@IdEvento, @NomeParticipante,  " & _
                                 "@TelParticipante, @EmailParticipante, @LocalParticipante,  " & _
                                 "@ObsParticipante" & _
                                 ") RETURNING IdParticipante"

        ' RETURNING IdParticipante makes the insert itself yield the new key, which ExecuteScalar
        ' reads as a single value.
        cmdSQLParticipante = New FbCommand(sSqlParticipante, myConexaoF)
        cmdSQLParticipante.Parameters.Add("@IdEvento", FbDbType.Integer).Value = IdEventoSelecionado
        ' The VarChar sizes declared for the parameters are 50 for name, phone and address, 100
        ' for email and 255 for notes.
        cmdSQLParticipante.Parameters.Add("@NomeParticipante", FbDbType.VarChar, 50).Value = Trim(txtNomeParticipante.Text)
        cmdSQLParticipante.Parameters.Add("@TelParticipante", FbDbType.VarChar, 50).Value = Trim(txtTelParticipante.Text)
        cmdSQLParticipante.Parameters.Add("@EmailParticipante", FbDbType.VarChar, 100).Value = Trim(txtEmailParticipante.Text)
        cmdSQLParticipante.Parameters.Add("@LocalParticipante", FbDbType.VarChar, 50).Value = Trim(txtEndParticipante.Text)
        cmdSQLParticipante.Parameters.Add("@ObsParticipante", FbDbType.VarChar, 255).Value = Trim(txtObsParticipante.Text)

        ' salvar Participante; RETURNING gives the id of this very row
        Dim IdParticipanteXX As Integer = -1
        Try
            myConexaoF.Open()

            ' testando....
            IdParticipanteXX = Convert.ToInt32(cmdSQLParticipante.ExecuteScalar())
        Catch myerror As Exception
            MsgBox("Participante não foi incluído. O sistema retornou: " & myerror.Message, vbInformation, "Erro...")
            ' The Finally block still runs before this value is returned, closing the connection
            ' and resetting the cursor.
            Return -1

        Finally
            ' fechando conexão com bd
            myConexaoF.Close()

            ' config cursor -volta a forma padrão
            Cursor.Current = Cursors.Default
        End Try

        ' The caller treats any value of 0 or less as failure, so a successful insert must return
        ' a positive key.
        Return IdParticipanteXX
    End Function

    ''' <summary>
    ''' Updates every column of the row whose key is IdParticipanteX and returns True only if the
    ''' database reports at least one affected row.
    ''' </summary>
    Private Function SalvarParticipanteSelecionado(ByVal IdParticipanteX As Integer) As Boolean
        ' ============================================================================================
        'Alterar Participante 
        Dim sSqlParticipante As String
        ' IdEvento is also rewritten with the current event id, so an update always leaves the row
        ' under the event this form shows.
        Dim cmdSQLParticipante As FbCommand

        sSqlParticipante = "UPDATE Participante SET IdEvento=@IdEvento, NomeParticipante=@NomeParticipante,  " & _
                                                     "TelParticipante=@TelParticipante, " & _
                                                     "EmailParticipante=@EmailParticipante, LocalParticipante=@LocalParticipante, " & _
                                                     "ObsParticipante=@ObsParticipante " & _
                                                     "WHERE IdParticipante=@IdParticipante"

        ' The parameters mirror the insert, plus the key bound as Numeric for the WHERE clause.
        cmdSQLParticipante = New FbCommand(sSqlParticipante, myConexaoF)
        cmdSQLParticipante.Parameters.Add("@IdEvento", FbDbType.Integer).Value = IdEventoSelecionado
        cmdSQLParticipante.Parameters.Add("@NomeParticipante", FbDbType.VarChar, 50).Value = Trim(txtNomeParticipante.Text)
        cmdSQLParticipante.Parameters.Add("@TelParticipante", FbDbType.VarChar, 50).Value = Trim(txtTelParticipante.Text)
        cmdSQLParticipante.Parameters.Add("@EmailParticipante", FbDbType.VarChar, 100).Value = Trim(txtEmailParticipante.Text)
        cmdSQLParticipante.Parameters.Add("@LocalParticipante", FbDbType.VarChar, 50).Value = Trim(txtEndParticipante.Text)
        cmdSQLParticipante.Parameters.Add("@ObsParticipante", FbDbType.VarChar, 255).Value = Trim(txtObsParticipante.Text)
        ' This is the key bound for the WHERE clause; the caller passes the id of the row loaded
        ' from the grid.
        cmdSQLParticipante.Parameters.Add("@IdParticipante", FbDbType.Numeric).Value = IdParticipanteX

        ' mudando Participante 
        Try
            myConexaoF.Open()

            ' testando....
            Dim executouOK As Integer = cmdSQLParticipante.ExecuteNonQuery()
            ' Zero affected rows means no row has that id, which is reported as a failure rather
            ' than a silent success.
            If executouOK > 0 Then
                Return True
            Else
                MsgBox("Participante não foi atualizado.", vbCritical, "ERRO...")
                ' Returning False makes btnSalvar_Click stop before refreshing, so the edited text
                ' stays in the boxes.
                Return False
            End If
        Catch myerror As Exception
            MsgBox("Erro ao acessar o banco de dados. O sistema retornou: -SalvarParticipanteSelecionado- " & vbCrLf & myerror.Message, vbCritical, "ERRO...")
            ' Errors raised while opening or executing are reported here and treated the same as
            ' an update that changed nothing.
            Return False

        Finally
            ' fechando conexão com bd
            myConexaoF.Close()

            ' config cursor -volta a forma padrão
            Cursor.Current = Cursors.Default
        End Try


    End Function

    ''' <summary>
    ''' Seleciona na dGrid o Participante com Id passado por parâmetro
    ''' </summary>
    ''' <param name="IdSelecionado"></param>
    ''' <remarks></remarks>
    Public Sub SelecionarGridParticipante(ByVal IdSelecionado As Integer)
        ' ignorar se dSet vazio
        If dSetParticipante.Tables.Count <= 0 Then
            ' Selecting a grid cell raises SelectionChanged; callers that do not want the boxes
            ' reloaded must raise formLoading first, as btnSalvar_Click does.
            Exit Sub
        End If

        ' ignorar se dSetTable vazio
        If dSetParticipante.Tables(0).Rows.Count <= 0 Then
            ' With no rows there is nothing to match, so the current selection is left as it is.
            Exit Sub
        End If

        ' passar na table e selecionar Id 
        Dim totalItens As Integer = dSetParticipante.Tables(0).Rows.Count
        ' A table row index is reused as the grid row index, which holds only while the grid shows
        ' the rows in table order.
        For i As Integer = 0 To totalItens - 1
            ' verificar se id passado num dos elementos da table
            Dim idMembro As Integer = Convert.ToInt32(dSetParticipante.Tables(0).Rows(i)(0))
            If idMembro = IdSelecionado Then
                ' encontrei, selecioná-lo
                dgvParticipante.Rows(i).Cells(2).Selected = True
                Exit Sub
            End If
        Next

    End Sub

    ''' <summary>
    ''' botão fechar
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechar.Click
        ' Close goes through the FormClosing handler, so pending changes still trigger the
        ' confirmation dialog.
        Me.Close()
    End Sub


End Class
