' Keeps a table of history descriptions, each with an optional code and a kind flag ("T" for
' entries, "F" for exits), shown in two grids that are edited through one shared pair of text
' boxes. Load empties both DataSets, fills both grids from the database, then clicks Novo so the
' form starts in insert mode. Selecting a grid row copies that row into the boxes and stores its
' id in intIdHistorico. Save checks for duplicates against both loaded tables, then updates the
' row when that id is positive or inserts a new one, and reloads the grid of the checked kind.
' Option Compare Text makes every string "=" here case-insensitive.
Option Compare Text

Imports FirebirdSql.Data.FirebirdClient

Public Class frmHistorico
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Starts True so the SelectionChanged handlers ignore the selection events raised while the
    ''' grids are bound during Load. It becomes False at the end of Load or on the first mouse press
    ''' on either grid.
    ''' </summary>
    Private formLoading As Boolean = True
    ''' <summary>
    ''' Database id of the record being edited. Save updates only when this is above zero; Novo and
    ''' the radio buttons set it to -1 so the next Save inserts. VerificarExisteHistorico uses it to
    ''' skip the record's own row.
    ''' </summary>
    Private intIdHistorico As Integer

    ''' <summary>
    ''' Replaces Tab handling so focus goes from the code box to the description, then to Save, and
    ''' Tab on Save performs the save. Returning True tells WinForms the key was handled, so the
    ''' normal TabIndex order is skipped for these three controls.
    ''' </summary>
    Protected Overrides Function ProcessTabKey(ByVal forward As Boolean) As Boolean
        'Reposicionar o Cursor, a cada tabulaçao.
        'Tratar o fim de Select(selStart)
        If txtCodHistorico.Focused = True Then
            txtHistorico.Focus()
            ' Puts the caret at the start of the description rather than where it was last left.
            txtHistorico.SelectionStart = 0
            Return True
        ElseIf txtHistorico.Focused = True Then
            btnSalvarHistorico.Focus()
            Return True
        ElseIf btnSalvarHistorico.Focused = True Then
            'E implanta uma solucao de gambiarra ... 
            btnSalvarHistorico.PerformClick()
            Return True
        Else
            ' Any other focused control follows the form's ordinary tab order in the requested
            ' direction.
            Return MyBase.ProcessTabKey(forward)
        End If

    End Function

    ''' <summary>
    ''' The order matters. Filling both grids first guarantees dSetHistoricoE and dSetHistoricoS
    ''' each have a Tables(0), which VerificarExisteHistorico reads without checking. Novo then sets
    ''' insert mode, and formLoading is cleared last so the selections made while filling do not
    ''' load a row into the boxes.
    ''' </summary>
    Private Sub frmHistorico_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Inicializar o DataSet...
        If dSetHistoricoE.Tables.Count > 0 Then
            ' Rows are emptied before the tables are removed. On a first load, with zero tables,
            ' both blocks are skipped.
            If dSetHistoricoE.Tables(0).Rows.Count > 0 Then
                dSetHistoricoE.Tables(0).Rows.Clear()
            End If
            dSetHistoricoE.Tables.Clear()
        End If
        If dSetHistoricoS.Tables.Count > 0 Then
            If dSetHistoricoS.Tables(0).Rows.Count > 0 Then
                dSetHistoricoS.Tables(0).Rows.Clear()
            End If
            dSetHistoricoS.Tables.Clear()
        End If


        'carregar grids 
        PreencherGridHistorico_Entrada()
        PreencherGridHistorico_Saida()
        'clicar no Novo... para iniciar
        btnNovoHistorico.PerformClick()


        ' From here on, selection changes in the grids fill the edit boxes.
        formLoading = False

    End Sub

    ''' <summary>
    ''' Activated fires every time the form regains focus, so the caret returns to the code box each
    ''' time the user comes back to it.
    ''' </summary>
    Private Sub frmHistorico_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        txtCodHistorico.Focus()
    End Sub

    ''' <summary>
    ''' A mouse press on either grid ends the loading guard, so the selection the click causes is
    ''' always handled.
    ''' </summary>
    Private Sub dGridHistorico_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvHE.MouseDown, dgvHS.MouseDown
        formLoading = False
    End Sub
    ''' <summary>
    ''' Copies the current row of the entry grid into the boxes and switches the form to edit mode
    ''' for that row. It reads cells by column name and sets intIdHistorico, which Save uses to
    ''' choose between update and insert.
    ''' </summary>
    Private Sub dgvheEntrada_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvHE.SelectionChanged
        Dim intCurrentRow As Integer

        If formLoading = True Then Exit Sub
        If dgvHE.CurrentRow Is Nothing Then
            Exit Sub
        End If
        ' The row index is used for every cell read below.
        intCurrentRow = dgvHE.CurrentRow.Index
        'Exibir informacoes do registro no paine direito
        'Tabela/ Dataset: Historico...

        'guardar Id da linha corrente
        intIdHistorico = -1
        ' The id is read as text and parsed into the field that Save and the duplicate check both
        ' depend on.
        Integer.TryParse(dgvHE.Rows(intCurrentRow).Cells("IdHistorico").Value.ToString, intIdHistorico)
        If intIdHistorico = -1 Then
            Exit Sub
        End If

        'Histórico completo
        txtHistorico.Text = String.Empty
        ' The description is trimmed after assignment, so padding from the database column does
        ' not appear in the box.
        If dgvHE.Rows(intCurrentRow).Cells("NomeHistorico") IsNot Nothing Then
            txtHistorico.Text = dgvHE.Rows(intCurrentRow).Cells("NomeHistorico").Value
            txtHistorico.Text = Trim(txtHistorico.Text)
        End If

        'Código do histórico
        txtCodHistorico.Text = ""
        ' Rows whose code is null in the database leave the code box empty instead of showing a
        ' value.
        If DBNull.Value.Equals(dgvHE.Rows(intCurrentRow).Cells("codhistorico").Value) Then
            'por algum motivo, existem dados no banco com campo numerico nao preenchido(null)...
        Else
            If dgvHE.Rows(intCurrentRow).Cells("CodHistorico").Value IsNot Nothing Then
                txtCodHistorico.Text = Trim(dgvHE.Rows(intCurrentRow).Cells("CodHistorico").Value.ToString)
            End If
        End If

        ' Delete is enabled only once a row has been loaded, here or in the exit handler. Novo
        ' disables it again.
        btnExcluirHistorico.Enabled = True
        btnNovoHistorico.Enabled = True
        btnSalvarHistorico.Enabled = True
        ' Only the entry label is shown, reading "Editar...", so a single label describes the
        ' current mode.
        lblNovaEntrada.Visible = True
        lblNovaEntrada.Text = "Editar..."
        lblNovaSaida.Visible = False

        'seleciona todo texto tornando-o editar.
        txtHistorico.SelectionStart = 0
        ' Selecting all of the text lets typing replace the whole description at once.
        txtHistorico.SelectAll()
        txtHistorico.Focus()
    End Sub
    ''' <summary>
    ''' Same steps as the entry handler, but it reads the exit grid and shows the exit label while
    ''' hiding the entry one.
    ''' </summary>
    Private Sub dgvSaida_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvHS.SelectionChanged
        Dim intCurrentRow As Integer

        If formLoading = True Then Exit Sub
        If dgvHS.CurrentRow Is Nothing Then
            Exit Sub
        End If
        intCurrentRow = dgvHS.CurrentRow.Index
        'Exibir informacoes do registro no paine direito
        'Tabela/ Dataset: Historico...

        'guardar Id da linha corrente
        intIdHistorico = -1
        Integer.TryParse(dgvHS.Rows(intCurrentRow).Cells("IdHistorico").Value.ToString, intIdHistorico)
        If intIdHistorico = -1 Then
            Exit Sub
        End If

        'Histórico completo
        txtHistorico.Text = String.Empty
        If dgvHS.Rows(intCurrentRow).Cells("NomeHistorico") IsNot Nothing Then
            txtHistorico.Text = dgvHS.Rows(intCurrentRow).Cells("NomeHistorico").Value
            txtHistorico.Text = Trim(txtHistorico.Text)
        End If

        'Código do histórico
        txtCodHistorico.Text = ""
        If DBNull.Value.Equals(dgvHS.Rows(intCurrentRow).Cells("codhistorico").Value) Then
            'por algum motivo, existem dados no banco com campo numerico nao preenchido(null)...
        Else
            If dgvHS.Rows(intCurrentRow).Cells("CodHistorico").Value IsNot Nothing Then
                txtCodHistorico.Text = Trim(dgvHS.Rows(intCurrentRow).Cells("CodHistorico").Value.ToString)
            End If
        End If


        btnExcluirHistorico.Enabled = True
        btnNovoHistorico.Enabled = True
        btnSalvarHistorico.Enabled = True
        lblNovaSaida.Visible = True
        lblNovaSaida.Text = "Editar..."
        lblNovaEntrada.Visible = False

        'seleciona todo texto tornando-o editar.
        txtHistorico.SelectionStart = 0
        txtHistorico.SelectAll()
        txtHistorico.Focus()
    End Sub

    Private Sub txtCodHistorico_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodHistorico.KeyPress
        Select Case e.KeyChar
            ' Enter arrives in KeyPress as carriage return (Chr(13)). Setting Handled stops the
            ' text box from processing it, and focus moves on to the description.
            Case Chr(Keys.Enter)
                txtHistorico.Focus()
                e.Handled = True
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Resets to insert mode for the kind chosen by rbEntrada. It enables only that kind's grid so
    ''' rows of the other kind cannot be selected, clears both selections, and empties the boxes.
    ''' Load and every successful Save or Delete end by clicking this button.
    ''' </summary>
    Private Sub btnNovoHistorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovoHistorico.Click
        If rbEntrada.Checked = True Then
            dgvHE.Enabled = True
            dgvHS.Enabled = False
            dgvHE.ClearSelection()
            dgvHS.ClearSelection()
            lblNovaEntrada.Visible = True
            lblNovaEntrada.Text = "Novo Histórico de Entrada"
            lblNovaSaida.Visible = False
            txtCodHistorico.Text = ""
            txtHistorico.Text = ""
        Else
            dgvHS.Enabled = True
            dgvHE.Enabled = False
            dgvHE.ClearSelection()
            dgvHS.ClearSelection()
            lblNovaEntrada.Visible = False
            lblNovaSaida.Visible = True
            lblNovaSaida.Text = "Novo Histórico de Saída"
            txtCodHistorico.Text = ""
            txtHistorico.Text = ""
        End If

        ' With -1, the next Save takes the insert branch, and the duplicate check excludes no row.
        intIdHistorico = -1
        txtCodHistorico.Text = ""
        txtHistorico.Text = ""

        ' No row is loaded, so there is nothing to delete.
        btnExcluirHistorico.Enabled = False
        btnNovoHistorico.Enabled = True
        btnSalvarHistorico.Enabled = True
        txtHistorico.Focus()

    End Sub

    Private Sub txtHistorico_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHistorico.KeyPress
        Select Case e.KeyChar
            Case Chr(Keys.Enter)
                ' Focus moves to Save, so a second Enter there presses the focused button.
                btnSalvarHistorico.Focus()
                e.Handled = True
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Steps: reject an empty description, reject duplicates, then update or insert, confirm,
    ''' reload the grid of the checked kind and click Novo. Each failure exits early and leaves the
    ''' typed values in the boxes for correction.
    ''' </summary>
    Private Sub btnSalvarHistorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvarHistorico.Click
        ' O cursos nao sai do txtCodHistorico por causa da tabulacao automática... (no tabindex1)
        Dim DuplicadoExiste As Boolean

        ' Trimming means a description made only of spaces counts as empty.
        If Trim(txtHistorico.Text) = "" Then
            MsgBox("Preencher histórico.", MsgBoxStyle.Information, "Texto vazio...")
            txtHistorico.SelectAll()
            txtHistorico.Focus()
            Exit Sub
        End If
        ' verificar duplicidade da DESCRICAO ...

        'Verifica duplicidade somente do HISTORICO e CÓDIGO,
        'que devem ser identificação única!
        DuplicadoExiste = VerificarExisteHistorico(Trim(txtCodHistorico.Text), Trim(txtHistorico.Text))
        ' VerificarExisteHistorico has already shown the message and focused the offending box.
        If DuplicadoExiste = True Then
            Exit Sub
        End If

        ' A positive id means a row was loaded from a grid. A value of -1 (set by Novo) or 0 takes
        ' the insert branch.
        If intIdHistorico > 0 Then
            'Update do historico corrente...
            Dim UpdateOK As Boolean
            ' When no row matches the id, the update returns False without a message, and Save
            ' ends silently.
            UpdateOK = SalvarHistoricoSelecionado(intIdHistorico)
            If UpdateOK = False Then
                Exit Sub
            End If
        Else
            Dim IdServidorNovo As Integer
            'Novo Historico...
            IdServidorNovo = SalvarNovoHistorico()
            If IdServidorNovo < 0 Then
                Exit Sub
            End If
            ' The server id is stored, although the Novo click at the end sets it back to -1.
            intIdHistorico = IdServidorNovo
        End If

        MsgBox("Histórico gravado com sucesso!", MsgBoxStyle.Information, "Histórico Salvo...")

        'Atualizar os Grid, caso exista algum novo Historico falso
        If rbEntrada.Checked = True Then
            ' Only the grid of the checked kind is reloaded; the other grid's rows did not change.
            PreencherGridHistorico_Entrada()
        Else
            PreencherGridHistorico_Saida()
        End If

        'Limpa a Tela para entrar um Novo registro
        btnNovoHistorico.PerformClick()


    End Sub

    ''' <summary>
    ''' Overwrites code, description and kind of the row with IdHist, taking the kind from the radio
    ''' buttons ("T" entry, "F" exit). It returns True only when exactly one row changed. Zero
    ''' affected rows returns False silently; an exception shows a message and returns False.
    ''' </summary>
    Public Function SalvarHistoricoSelecionado(ByVal IdHist As Integer) As Boolean

        Dim comando As FbCommand
        Dim Entrada_Saida As String

        If rbEntrada.Checked = True Then
            Entrada_Saida = "T"
        Else
            Entrada_Saida = "F"
        End If

        Dim sqlSalvarHist_sel As String
        sqlSalvarHist_sel = "UPDATE historico SET CodHistorico=@CodHistorico, " & _
                            "NomeHistorico = @NomeHistorico,  " & _
                            "ESHistorico = @ESHistorico WHERE IdHistorico=@IdHistorico"

        comando = New FbCommand(sqlSalvarHist_sel, myConexaoF)
        ' The code is trimmed before it is sent, but the description is sent exactly as typed.
        comando.Parameters.Add("@CodHistorico", FbDbType.VarChar, 11).Value = Trim(Me.txtCodHistorico.Text)
        comando.Parameters.Add("@NomeHistorico", FbDbType.VarChar, 25).Value = Me.txtHistorico.Text
        comando.Parameters.Add("@ESHistorico", FbDbType.Char).Value = Entrada_Saida
        comando.Parameters.Add("@IdHistorico", FbDbType.Numeric).Value = IdHist

        ' Open is inside Try so a connection failure is reported like any other error. Finally
        ' closes the connection on every path, including the Return statements, and restores the
        ' cursor.
        Try
            myConexaoF.Open()
            Dim LinhasAfetadas As Integer = comando.ExecuteNonQuery()
            If LinhasAfetadas <> 1 Then
                Return False
            End If
            Return True
        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados." & vbCrLf & ex.Message & vbCrLf & "-SalvarHistoricoSelecionado-", MsgBoxStyle.Critical, "ERRO de conexão...")
            Return False
        Finally
            myConexaoF.Close()
            Cursor.Current = Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' Inserts a new row of the checked kind and returns its id, read from the insert itself.
    ''' Returns -1 after showing a message when the insert fails.
    ''' </summary>
    Public Function SalvarNovoHistorico() As Integer

        Dim comando As FbCommand
        Dim Entrada_Saida As String

        If rbEntrada.Checked = True Then
            Entrada_Saida = "T"
        Else
            Entrada_Saida = "F"
        End If


        Dim sqlHIns As String

        ' RETURNING makes the INSERT produce the generated IdHistorico as a single value, which
        ' ExecuteScalar reads back without a second query.
        sqlHIns = "INSERT INTO Historico ( " & _
                    "CodHistorico, NomeHistorico, ESHistorico ) " & _
                    "VALUES (@CodHistorico, @NomeHistorico, @ESHistorico) RETURNING IdHistorico"


        comando = New FbCommand(sqlHIns, myConexaoF)
        ' The parameters match those of the update, so inserts and updates store values the same
        ' way.
        comando.Parameters.Add("@CodHistorico", FbDbType.VarChar, 11).Value = Trim(Me.txtCodHistorico.Text)
        comando.Parameters.Add("@NomeHistorico", FbDbType.VarChar, 25).Value = Me.txtHistorico.Text
        comando.Parameters.Add("@ESHistorico", FbDbType.Char).Value = Entrada_Saida

        Try
            myConexaoF.Open()
            'Obter o ID feito no servidor para esta linha (RETURNING)
            Dim IdEntradaServidor As Integer = Convert.ToInt32(comando.ExecuteScalar())
            'Testar se foi incluido!
            If IdEntradaServidor <= 0 Then
                MsgBox("O Histórico  NÃO foi incluído.", MsgBoxStyle.Information, "ERRO no banco de dados...")
                Return -1
            End If
            Return IdEntradaServidor
        Catch ex As Exception
            MsgBox("ERRO de acesso ao banco de dados. Histórico NÃO foi incluido." & _
                   vbCrLf & "Aviso ao administrador: -SalvarNovoHistorico -" & vbCrLf & _
                   ex.Message & vbCrLf, MsgBoxStyle.Critical, "ERRO ao incluir histórico...")
            Return -1
        Finally
            ' Finally also runs after the Return statements, so the connection is never left open.
            myConexaoF.Close()
            Cursor.Current = Cursors.Default
        End Try

    End Function

    ''' <summary>
    ''' Deletes the row selected in the grid of the checked kind: it reads the row's id into
    ''' intIdHistorico, asks for confirmation, deletes by id, reloads that grid and clicks Novo. The
    ''' id comes from the grid selection, not from the boxes.
    ''' </summary>
    Private Sub btnExcluirHistorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluirHistorico.Click
        'Excluir registro selecionado no grid.

        Dim intCurrentRow As Integer
        Dim totRowsSelected As Integer

        'pega qual das grades o usuário selecionou 
        If rbEntrada.Checked = True Then
            ' GetRowCount with the Selected state counts the selected rows; the first selected row
            ' is the one deleted.
            totRowsSelected = dgvHE.Rows.GetRowCount(DataGridViewElementStates.Selected)
            If totRowsSelected > 0 Then
                intCurrentRow = dgvHE.SelectedRows(0).Index
            Else
                intCurrentRow = -1
            End If
        Else
            totRowsSelected = dgvHS.Rows.GetRowCount(DataGridViewElementStates.Selected)
            If totRowsSelected > 0 Then
                intCurrentRow = dgvHS.SelectedRows(0).Index
            Else
                intCurrentRow = -1
            End If
        End If
        ' With nothing selected, Delete is disabled again until a row is loaded.
        If intCurrentRow < 0 Then
            MsgBox("Selecione um histórico para excluir.", MsgBoxStyle.Information, "Selecionar histórico...")
            btnExcluirHistorico.Enabled = False
            Exit Sub
        End If
        'Recuperar qual o Id_Historico daquela grade...
        If rbEntrada.Checked = True Then
            ' The shared id is overwritten here, so after a Cancel the form still holds this row's
            ' id for a later Save.
            Integer.TryParse(dgvHE.Rows(intCurrentRow).Cells("IdHistorico").Value.ToString, intIdHistorico)
        Else
            Integer.TryParse(dgvHS.Rows(intCurrentRow).Cells("IdHistorico").Value.ToString, intIdHistorico)
        End If

        Dim intDelete As MsgBoxResult
        intDelete = MsgBox("O histórico selecionado será excluído." & vbCrLf & _
                           "Confirma a exclusão?", _
                           MsgBoxStyle.Information Or MsgBoxStyle.OkCancel, _
                           "Confirmar exclusão...")
        ' The box offers only OK and Cancel, so anything other than Cancel goes ahead with the
        ' delete.
        If intDelete = MsgBoxResult.Cancel Then Exit Sub

        'Excluir pelo Id do registro selecionado nas grades de Entradas || Saídas
        Dim sqlDeleteHistorico As String
        sqlDeleteHistorico = "Delete   FROM Historico WHERE IdHistorico=@IdHistorico"

        Dim comando As FbCommand
        comando = New FbCommand(sqlDeleteHistorico, myConexaoF)
        comando.Parameters.Add("@IdHistorico", FbDbType.Numeric).Value = intIdHistorico
        Try
            myConexaoF.Open()

            Dim LinhasAfetadas As Integer = comando.ExecuteNonQuery()
            ' Anything other than exactly one deleted row counts as a failure, including an id
            ' that no longer exists.
            If Not LinhasAfetadas = 1 Then
                MsgBox("Histórico NÃO foi excluído!", MsgBoxStyle.Critical, "ERRO no banco de dados...")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("Histórico NÃO foi excluído!" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO no banco de dados...")
            Exit Sub
        Finally
            ' The connection is closed even when the method exits from inside Try or Catch.
            myConexaoF.Close()
        End Try
        'Atualizar os Grid, com o Historico excluído
        If rbEntrada.Checked = True Then
            PreencherGridHistorico_Entrada()
        Else
            PreencherGridHistorico_Saida()
        End If

        MsgBox("Histórico excluído!", MsgBoxStyle.Information, "OK...")
        'Limpa a Tela para entrar um Novo registro
        btnNovoHistorico.PerformClick()
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Handles both radio buttons. If the clicked button arrives unchecked, it unchecks every
    ''' RadioButton sharing its parent and then checks it. It then switches the form to insert mode
    ''' for that kind, much as Novo does, but without changing the buttons' Enabled states.
    ''' </summary>
    Private Sub rbSaida_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbEntrada.Click, rbSaida.Click

        'Forçar para que fique SELECIONADO somente 1 radio button ...
        Dim rbSel As RadioButton
        rbSel = CType(sender, RadioButton)

        ' With AutoCheck, a click normally arrives already checked, so this loop runs only when
        ' the sender is still unchecked.
        If rbSel.Checked = False Then
            For Each ctrl As Control In rbSel.Parent.Controls
                If TypeOf (ctrl) Is RadioButton Then
                    Dim rbTarget As RadioButton
                    rbTarget = CType(ctrl, RadioButton)
                    rbTarget.Checked = False
                End If
            Next
            rbSel.Checked = True
        End If

        ' The branch is chosen by control name. Under Option Compare Text, this comparison ignores
        ' case.
        If (rbSel.Name = "rbEntrada") Then
            dgvHE.Enabled = True
            dgvHS.Enabled = False
            dgvHE.ClearSelection()
            dgvHS.ClearSelection()
            lblNovaEntrada.Visible = True
            lblNovaEntrada.Text = "Novo Histórico de Entrada"
            lblNovaSaida.Visible = False
            txtCodHistorico.Text = ""
            txtHistorico.Text = ""
        ElseIf (rbSel.Name = "rbSaida") Then
            dgvHE.Enabled = False
            dgvHS.Enabled = True
            dgvHE.ClearSelection()
            dgvHS.ClearSelection()
            lblNovaSaida.Visible = True
            lblNovaSaida.Text = "Novo Histórico de Saída"
            lblNovaEntrada.Visible = False
            txtCodHistorico.Text = ""
            txtHistorico.Text = ""
        End If

        ' Changing kind drops any loaded record, so the next Save inserts. Set after ClearSelection,
        ' whose SelectionChanged would load the old row's id again.
        intIdHistorico = -1

    End Sub

    ''' <summary>
    ''' Loads every row flagged "T" into table "historicoE" of dSetHistoricoE, binds dgvHE to it and
    ''' reapplies the layout. The ESHistorico term in ORDER BY is constant under the WHERE filter,
    ''' so rows are effectively sorted by description.
    ''' </summary>
    Private Sub PreencherGridHistorico_Entrada()

        Dim sqlSelectHist As String
        sqlSelectHist = "SELECT * FROM Historico WHERE EShistorico=@EShistorico " & _
                        "ORDER BY ESHistorico DESC, nomeHistorico  "

        Dim comando As FbCommand
        comando = New FbCommand(sqlSelectHist, myConexaoF)
        ' Entries are the rows flagged "T", the same flag the save methods write when rbEntrada is
        ' checked.
        comando.Parameters.Add("@EShistorico", FbDbType.VarChar, 1).Value = "T"

        'DataSet... evitar duplicacao dos Dados no grid...
        If dSetHistoricoE.Tables.Count > 0 Then
            If dSetHistoricoE.Tables(0).Rows.Count > 0 Then
                dSetHistoricoE.Tables(0).Rows.Clear()
            End If
            dSetHistoricoE.Clear()
        End If

        'Abre a conexão com banco de dados e preenche dataGrid
        Try
            myConexaoF.Open()
            ' Both grid loaders share this adapter, so its SelectCommand is set again before every
            ' Fill.
            objAdaptadorF.SelectCommand = comando
            objAdaptadorF.Fill(dSetHistoricoE, "historicoE")

        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO no banco de dados...")
            ' On a load failure the grid keeps its old DataSource and the column setup is skipped;
            ' an empty list is left for the duplicate check.
            If dSetHistoricoE.Tables.Count = 0 Then dSetHistoricoE.Tables.Add("historicoE")
            Exit Sub
        Finally
            myConexaoF.Close()
            Cursor.Current = Cursors.Default
        End Try

        ' The grid is rebound to the refreshed table, and column settings are then applied again.
        dgvHE.DataSource = dSetHistoricoE.Tables(0)
        ' Clearing the selection after a reload means no row appears loaded, matching the insert
        ' mode that follows.
        dgvHE.ClearSelection()

        'Ajuste de layout que serao perdidos a cada Fill ...
        Configurar_GridHistorico_Entrada()

    End Sub

    ''' <summary>
    ''' Same steps as the entry loader, for rows flagged "F", into table "historicoS" of
    ''' dSetHistoricoS and grid dgvHS.
    ''' </summary>
    Private Sub PreencherGridHistorico_Saida()

        Dim sqlSelectHist As String
        sqlSelectHist = "SELECT * FROM Historico WHERE EShistorico=@EShistorico " & _
                        "ORDER BY ESHistorico DESC, nomeHistorico  "

        Dim comando As FbCommand
        comando = New FbCommand(sqlSelectHist, myConexaoF)
        comando.Parameters.Add("@EShistorico", FbDbType.VarChar, 1).Value = "F"

        'DataSet... evitar duplicacao dos Dados no grid...
        If dSetHistoricoS.Tables.Count > 0 Then
            If dSetHistoricoS.Tables(0).Rows.Count > 0 Then
                dSetHistoricoS.Tables(0).Rows.Clear()
            End If
            dSetHistoricoS.Clear()
        End If

        'Abre a conexão com banco de dados e preenche dataGrid
        Try
            myConexaoF.Open()
            objAdaptadorF.SelectCommand = comando
            objAdaptadorF.Fill(dSetHistoricoS, "historicoS")
        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO no banco de dados...")
            If dSetHistoricoS.Tables.Count = 0 Then dSetHistoricoS.Tables.Add("historicoS")
            Exit Sub
        Finally
            myConexaoF.Close()
            Cursor.Current = Cursors.Default
        End Try

        dgvHS.DataSource = dSetHistoricoS.Tables(0)
        dgvHS.ClearSelection()

        'Ajuste de layout que serao perdidos a cada Fill ...
        Configurar_GridHistorico_Saida()


    End Sub

    ''' <summary>
    ''' Columns are addressed by position from SELECT *. Position 0 (id) and position 3 are hidden;
    ''' positions 1 and 2 are the code and description, which the duplicate check also reads by
    ''' index. Widths follow the grid: a 600 px grid gives 120 and 450 px, leaving 30 px for borders
    ''' and the scrollbar.
    ''' </summary>
    Private Sub Configurar_GridHistorico_Saida()

        dgvHS.AlternatingRowsDefaultCellStyle.BackColor = Color.WhiteSmoke
        dgvHS.Columns(0).Visible = False        ' Nao mostrar o IdHistorico
        With dgvHS
            .RowHeadersVisible = False

            With .Columns(1)
                .HeaderText = "CÓDIGO"
                .Width = CInt(0.2 * dgvHS.Width)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            With .Columns(2)
                .HeaderText = "HISTÓRICO DAS SAÍDAS"
                .Width = CInt(0.75 * dgvHS.Width)
            End With
            .Columns(3).Visible = False
        End With

    End Sub
    ''' <summary>
    ''' Same layout as the exit grid, with the entries header. It runs after each Fill because
    ''' rebinding resets the columns.
    ''' </summary>
    Private Sub Configurar_GridHistorico_Entrada()

        dgvHE.AlternatingRowsDefaultCellStyle.BackColor = Color.WhiteSmoke
        dgvHE.Columns(0).Visible = False        ' Nao mostrar o IdHistorico
        With dgvHE
            .RowHeadersVisible = False

            With .Columns(1)
                .HeaderText = "CÓDIGO"
                .Width = CInt(0.2 * dgvHE.Width)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            With .Columns(2)
                .HeaderText = "HISTÓRICO DAS ENTRADAS"
                .Width = CInt(0.75 * dgvHE.Width)
            End With
            .Columns(3).Visible = False
        End With

    End Sub

    ''' <summary>
    ''' Checks the typed code and description against the rows loaded in both grids, not against the
    ''' database. A code or description must be unique across entries and exits together. It returns
    ''' True after showing a message and focusing the box to fix. Under Option Compare Text,
    ''' "Aluguel" matches "ALUGUEL".
    ''' </summary>
    Private Function VerificarExisteHistorico(ByVal codigo As String, ByVal historico As String) As Boolean
        Dim i As Integer
        'tabela do Dataset usada para Verificar duplicidade...

        For i = 0 To (dSetHistoricoE.Tables(0).Rows.Count - 1)
            Dim IdH As Integer

            ' Item(0) is the row id, compared with intIdHistorico so the record being edited does
            ' not count as its own duplicate.
            IdH = CInt(dSetHistoricoE.Tables(0).Rows(i).Item(0))
            'Identificador único é cod + historico

            'Saber qual (entradas, saidas) deu positivo na verificacao de Duplicidade
            Dim codentrada As String
            Dim HistoricoEntrada As String

            ' An empty code or "0" means no code, so any number of rows may share it and the code
            ' test is skipped.
            If Not (codigo.Length = 0 Or codigo = "0") Then
                codentrada = Trim(dSetHistoricoE.Tables(0).Rows(i).Item(1).ToString)
                If codentrada = codigo Then
                    'escape de verificacao... é o proprio... 
                    If IdH = intIdHistorico Then
                        Continue For
                    End If
                    MsgBox("Escolha outro código." & vbCrLf & "CÓDIGO já existente em ENTRADAS.", MsgBoxStyle.Information, "Duplicado...")
                    txtCodHistorico.Focus()
                    txtCodHistorico.SelectionStart = 0
                    Return True
                End If
            End If

            ' Descriptions are compared on every row, trimmed on both sides, whether or not a code
            ' was given.
            HistoricoEntrada = Trim(dSetHistoricoE.Tables(0).Rows(i).Item(2).ToString)
            If HistoricoEntrada = historico Then
                'escape de verificacao... é o proprio... 
                If IdH = intIdHistorico Then
                    Continue For
                End If
                MsgBox("Escolha outra descrição para o histórico." & vbCrLf & "HISTÓRICO já existente em ENTRADAS.", MsgBoxStyle.Information, "Duplicado...")
                txtHistorico.Focus()
                txtHistorico.SelectionStart = 0
                Return True
            End If
        Next

        'repetir para a tabela de saídas!!
        For i = 0 To (dSetHistoricoS.Tables(0).Rows.Count - 1)
            Dim IdH As Integer

            IdH = CInt(dSetHistoricoS.Tables(0).Rows(i).Item(0))
            'Identificador único é cod + historico

            'Saber qual (entradas, saidas) deu positivo na verificacao de Duplicidade
            Dim codsaida As String
            Dim HistoricoSaida As String

            'Débito: codsaida
            If Not (codigo.Length = 0 Or codigo = "0") Then
                codsaida = Trim(dSetHistoricoS.Tables(0).Rows(i).Item(1).ToString)
                If codsaida = codigo Then
                    'escape de verificacao... é o proprio... 
                    If IdH = intIdHistorico Then
                        Continue For
                    End If
                    MsgBox("Escolha outro código." & vbCrLf & "CÓDIGO já existente em SAÍDAS.", MsgBoxStyle.Information, "Duplicado...")
                    txtCodHistorico.Focus()
                    txtCodHistorico.SelectionStart = 0
                    Return True
                End If

            End If


            HistoricoSaida = Trim(dSetHistoricoS.Tables(0).Rows(i).Item(2).ToString)

            'Identificador único é cod + historico

            If HistoricoSaida = historico Then
                'escape de verificacao... é o proprio...
                If IdH = intIdHistorico Then
                    Continue For
                End If
                MsgBox("Escolha outra descrição para o histórico." & vbCrLf & "HISTÓRICO já existente em SAÍDAS.", MsgBoxStyle.Information, "Duplicado...")
                txtHistorico.Focus()
                txtHistorico.SelectionStart = 0
                Return True
            End If

        Next

        ' No row in either table matched, so the save may go ahead.
        Return False
    End Function

End Class
