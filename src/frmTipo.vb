' Maintains the rows of the Firebird table Tipo through a grid and two text boxes, and the shared
' intIdTipo holds the row being edited, where a value of 0 or less means a new row. Saving checks
' that the name is not empty, runs a duplicate-name check, then inserts or updates. Deleting
' refuses types still referenced from Pessoa and ids 1 and 2, then asks for confirmation. After
' each change the grid is reloaded through Preencher_dSetTipo and reformatted, and btnNovo resets
' the editor. The formLoading flag keeps SelectionChanged from overwriting the fields while the
' grid is being cleared. Option Compare Text makes the string comparisons below case-insensitive.
Option Compare Text
Imports System.Windows.Forms
Imports FirebirdSql.Data.FirebirdClient
Public Class frmTipo

    ''' <summary>
    ''' While this is True, dgvTipo_SelectionChanged returns at once, so clearing or loading the
    ''' grid does not copy a row into the text boxes.
    ''' </summary>
    Dim formLoading As Boolean = True                 'auxiliar para controle interno
    'ROTINAS InIcIaIS ....
    Private Sub frmTipo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The grid is bound before it is formatted, because Configurar_dgvTipo needs the columns
        ' and rows to already exist.
        Preencher_dSetTipo()
        dgvTipo.DataSource = dSetTipo.Tables(0)
        Configurar_dgvTipo()

        ' Starts the form in "new record" mode, with an empty editor, no selected row and
        ' intIdTipo at -1.
        btnNovo.PerformClick()

        formLoading = False

    End Sub
    'ROTINAS DE SUPORTE ...
    Private Sub txtNometipo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNomeTipo.TextChanged
        ' Any edit to the name or the comment enables saving, and this also fires when code
        ' assigns the Text property.
        btnSalvar.Enabled = True
    End Sub
    Private Sub txtcomentariotipo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComentarioTipo.TextChanged
        btnSalvar.Enabled = True
    End Sub

    Private Sub btnNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovo.Click

        ' Suppresses SelectionChanged while the selection is cleared, so no row is loaded back
        ' into the fields.
        formLoading = True

        ' A value of 0 or less is how the save handler decides to INSERT rather than UPDATE.
        intIdTipo = -1                                       '-182014
        txtNomeTipo.Text = ""
        txtComentarioTipo.Text = ""

        dgvTipo.ClearSelection()

        txtNomeTipo.Focus()

        formLoading = False

    End Sub

    Private Sub Configurar_dgvTipo()
        ' An empty grid is left unformatted.
        If dgvTipo.Rows.Count <= 0 Then Return
        With dgvTipo
            .AlternatingRowsDefaultCellStyle.BackColor = Color.WhiteSmoke
            .RowHeadersVisible = False
            With .Columns.Item(0)  'Codigo
                .HeaderText = "IDENTIFICADOR"
                ' Column widths are fractions of the current grid width, so a grid 800 pixels wide
                ' gives 120, 320 and 320.
                .Width = Convert.ToInt32(0.15 * dgvTipo.Width)
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            With .Columns.Item(1) 'Qualidade do Tipo 
                .HeaderText = "NOME DO TIPO"
                .Width = Convert.ToInt32(0.4 * dgvTipo.Width)
            End With
            With .Columns.Item(2)    'Comentário
                .HeaderText = "OBSERVAÇÃO"
                .Width = Convert.ToInt32(0.4 * dgvTipo.Width)
            End With
        End With

    End Sub

    Private Sub btnSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvar.Click

        Dim res As Boolean
        Dim intNovoTipo As Integer

        ' Only an empty name blocks the save here, while a name made only of spaces passes this
        ' check and is trimmed later.
        If txtNomeTipo.Text.Length = 0 Then
            txtNomeTipo.Focus()
            Exit Sub
        End If

        Dim result As Integer = -1
        ' The helper shows its own "duplicate" message, so a positive result only needs the focus
        ' moved back to the name.
        result = VerificarSeExisteTipo(Trim(txtNomeTipo.Text))

        If result > 0 Then       'Já existe TIPO com o mesmo nome,  igual ou != Selecionado
            txtNomeTipo.Focus()
            txtNomeTipo.SelectionStart = 0
        Else
            ' The shared intIdTipo chooses the path: 0 or less inserts, and a positive value
            ' updates that id.
            If intIdTipo <= 0 Then
                intNovoTipo = SalvarTipoIncluido()

                If intNovoTipo < 0 Then
                    Exit Sub
                Else
                    ' The new key returned by the INSERT becomes the current id, but the btnNovo
                    ' click below resets it to -1.
                    intIdTipo = intNovoTipo
                    MsgBox("Tipo de PessoaF/J INCLUÍDO com sucesso!", vbOKOnly + MsgBoxStyle.Information, "Tipo Salvo...")

                End If
            Else        'ALTERAR TIPO SELECIONADO
                res = SalvarTipoSelecionado(intIdTipo)
                If Not res Then Exit Sub
                MsgBox("Tipo de PessoaF/J  ALTERADO com sucesso!", vbOKOnly + MsgBoxStyle.Information, "Tipo Salvo...")


            End If             '----------------------------------------------
            ' Reached after an insert or an update that succeeded; reloads the grid, then clears
            ' the editor for the next entry.
            Preencher_dSetTipo()
            dgvTipo.DataSource = dSetTipo.Tables(0)
            Configurar_dgvTipo()

            btnNovo.PerformClick()
        End If          '---------------------------------------------
    End Sub

    ''' <summary>
    ''' Reads the whole Tipo table and compares column 1, trimmed, with the name, ignoring case
    ''' because of Option Compare Text. A matching row whose id (column 0) equals intIdTipo is the
    ''' row being edited and is skipped. Any other match shows a message and returns that row's id.
    ''' It returns -1 when there is no conflicting match, when the table is empty, and also after a
    ''' read error, where it shows its own message first. For example, while editing id 5 with the
    ''' name "igreja", a row with id 2 and the name "Igreja" returns 2.
    ''' </summary>
    Function VerificarSeExisteTipo(ByVal tipoApesquisar As String) As Integer         'Retorna -1 se não existir ou se for o atual em uso. 
        'ambos casos: nome jah existe em outro tipo ou sera trocado o tipo.
        'Caso contrário retorna
        'o código do TIPO encontrado com este nome. Somente neste caso, minha rotina 'EDITAR' àbortará.
        '-----------------------------------------------------------------
        Dim dsLocal As DataSet = New DataSet
        Dim codTipoLocalizado As Integer

        Dim strComandoSQL As String

        ' The connection string is assigned again before every open, and the same pattern is
        ' repeated in each database method here.
        myConexaoF.ConnectionString = strConexaoF
        '------------------------------------------
        Try                 '1. Traz TODO o conteúdo em View  tabela tipoPessoa
            '2. Verifica se já possui este nome de tipo cadastrado
            '3. Se 'sim', retorna o código do tipo e desabilita 'EDIÇÃO'
            myConexaoF.Open()

            strComandoSQL = String.Empty

            strComandoSQL = "SELECT * FROM Tipo "

            Dim comandoSelect As New FbCommand(strComandoSQL, myConexaoF)
            objAdaptadorF.SelectCommand = comandoSelect
            objAdaptadorF.Fill(dsLocal, "tipoPessoa")    'Fill method opens and closes the connection automaticaly

        Catch ex As Exception
            MsgBox("Sem acesso ao banco de dados. O sistema retornou: " & vbCrLf & ex.Message, vbOKOnly + MsgBoxStyle.Critical, "ERRO...")
            Return -1           'Sem acesso ao banco de dados
        Finally
            myConexaoF.Close()

        End Try
        'CASO CONTRÁRIO, CONTINUA...
        '---------------------------------------------------------
        If dsLocal.Tables.Count <= 0 Then
            Return -1      'nao tem nada na tabela Tipo.
        Else
            If dsLocal.Tables(0).Rows.Count <= 0 Then Return -1  'nao tem nada na tabela Tipo.

            ' The scan stops at the first row whose name matches and does not belong to the
            ' current record.
            For ix As Integer = 0 To dsLocal.Tables(0).Rows.Count - 1
                If tipoApesquisar = Trim(dsLocal.Tables(0).Rows(ix).Item(1).ToString) Then
                    'se é 'exatamente' o selecionado... então passa. 
                    'Já existe com exato nome, mas não é o selecionado: ABORTAR SALVAMENTO
                    codTipoLocalizado = Convert.ToInt32(dsLocal.Tables(0).Rows(ix).Item(0))

                    If intIdTipo <= 0 Then                                                                             '

                        MsgBox("Já existe um Tipo de PessoaF/J com o mesmo nome.", vbOKOnly + MsgBoxStyle.Information, "Nome duplicado...")

                        Return codTipoLocalizado                                     'Não passar para INSERÇÃo...
                    Else
                        If codTipoLocalizado = intIdTipo Then                         'é igual ao selecionado..
                            'entao eu estou alterando qualquer coisa no selecionado.. Sem problema
                        Else
                            MsgBox("Já existe um Tipo de PessoaF/J com o mesmo nome.", vbOKOnly + MsgBoxStyle.Information, "Nome duplicado...")
                            Return codTipoLocalizado                          'Não passar pro UPDATE
                        End If
                    End If
                End If
            Next
            '-------------------------------------------------
            Return -1      'Se não encontrar o valor, retorna um valor negativo
        End If          '-----Final Do IF Count
    End Function    'VerificarSeExisteTipo

    Private Function SalvarTipoIncluido() As Integer
        ' RETURNING IdTipo makes the database hand back the generated key, which ExecuteScalar
        ' reads as a single value.
        Dim strT0 As String = "INSERT INTO Tipo ( NomeTipo, ComentarioTipo ) VALUES (@NomeTipo, @ComentarioTipo) RETURNING IdTipo"
        Dim cmdF As New FbCommand(strT0, myConexaoF)

        ' The parameter sizes of 30 and 50 characters limit the trimmed name and comment sent to
        ' the table.
        cmdF.Parameters.Add("@NomeTipo", FbDbType.VarChar, 30).Value = Trim(txtNomeTipo.Text)
        cmdF.Parameters.Add("@ComentarioTipo", FbDbType.VarChar, 50).Value = Trim(txtComentarioTipo.Text)

        myConexaoF.ConnectionString = strConexaoF

        Try        '2. Incluir 
            myConexaoF.Open()
            '1. o ID desta linha vem do próprio INSERT (RETURNING)
            Dim intRet As Integer = Convert.ToInt32(cmdF.ExecuteScalar())
            ' No id back means no row was inserted, reported as a failure.
            If intRet <= 0 Then
                MsgBox("O Tipo  NÃO foi incluído.", vbOKOnly + MsgBoxStyle.Information, "ERRO no banco de dados...")
                Return -1
            End If
            Return intRet

        Catch ex As Exception
            MsgBox("O Tipo de PessoaF/J NÃO foi incluído." & vbCrLf & "O sistema retornou: " & ex.Message, vbOKOnly + MsgBoxStyle.Information, "ERRO...")
            Return -1

        Finally
            myConexaoF.Close()                      'Fecha a conexao aberta anteriormente
            ' Resets the cursor whether the insert succeeded or failed.
            Cursor.Current = Cursors.Default

        End Try

    End Function

    Function SalvarTipoSelecionado(ByVal IdTipoX As Integer) As Boolean        'Retorna True se execucao está OK

        ' The user is asked before anything is sent, and answering No returns False, so the caller
        ' exits without a message.
        Dim opcao As MsgBoxResult = MsgBox("O Tipo SELECIONADO será MODIFICADO." & vbCrLf & "Confirma??" _
                                           , MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Modificar Tipo de PessoaF/J...")

        If opcao = vbNo Then Return False

        Dim strT As String = "UPDATE Tipo SET NomeTipo=@NomeTipo, ComentarioTipo=@ComentarioTipo WHERE IdTipo=@IdTipo"

        Dim cmdF As New FbCommand(strT, myConexaoF)

        cmdF.Parameters.Add("@NomeTipo", FbDbType.VarChar, 30).Value = Trim(txtNomeTipo.Text)
        cmdF.Parameters.Add("@ComentarioTipo", FbDbType.VarChar, 50).Value = Trim(txtComentarioTipo.Text)

        ' Only the row with this id is updated, and success is measured by the affected-row count
        ' below.
        cmdF.Parameters.Add("@IdTipo", FbDbType.Numeric).Value = IdTipoX
        myConexaoF.ConnectionString = strConexaoF

        Try

            myConexaoF.Open()
            Dim intRet As Integer = cmdF.ExecuteNonQuery()

            ' A count other than exactly 1, for example 0 when the row was already removed,
            ' returns False with no message shown.
            If intRet <> 1 Then Return False
            Return True

        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados. O sistema retornou: " & vbCrLf & ex.Message, vbOKOnly + MsgBoxStyle.Critical, "ERRO...")
            Return False

        Finally
            myConexaoF.Close()

            Cursor.Current = Cursors.Default
        End Try

    End Function

    Private Sub dgvTipo_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTipo.SelectionChanged
        If formLoading Then Exit Sub
        If dgvTipo.CurrentRow Is Nothing Then
            Exit Sub
        End If
        ' The current row is read instead of the event arguments, because this event carries no
        ' row information.
        Dim rowIndex As Integer = dgvTipo.CurrentRow.Index

        intIdTipo = -1
        ' Cells are looked up by column name, so these names must match the columns produced by
        ' Preencher_dSetTipo. When the text does not parse, TryParse stores 0, which the save and
        ' delete handlers treat like a new record.
        Integer.TryParse(dgvTipo.Rows(rowIndex).Cells("IdTipo").Value.ToString, intIdTipo)
        If intIdTipo = -1 Then
            Exit Sub
        End If

        txtNomeTipo.Text = String.Empty
        ' The cell lookup is checked for Nothing, but Value.ToString still expects a non-null
        ' value.
        If Not dgvTipo.Rows(rowIndex).Cells("NomeTipo") Is Nothing Then
            txtNomeTipo.Text = dgvTipo.Rows(rowIndex).Cells("NomeTipo").Value.ToString
            txtNomeTipo.Text = Trim(txtNomeTipo.Text)
        End If

        txtComentarioTipo.Text = String.Empty
        If Not dgvTipo.Rows(rowIndex).Cells("comentarioTipo") Is Nothing Then
            txtComentarioTipo.Text = dgvTipo.Rows(rowIndex).Cells("comentarioTipo").Value.ToString
            txtComentarioTipo.Text = Trim(txtComentarioTipo.Text)
        End If
        '---------------------------------
        btnExcluir.Enabled = True
        btnNovo.Enabled = True
        ' Disabled only after both text boxes are filled, because assigning their Text raises
        ' TextChanged and would otherwise leave saving enabled for an unedited row.
        btnSalvar.Enabled = False

        txtNomeTipo.SelectionStart = 0
        txtNomeTipo.SelectAll()
        txtNomeTipo.Focus()
    End Sub


    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluir.Click

        ' Without a selected stored row there is nothing to delete, so the button turns itself
        ' off.
        If intIdTipo <= 0 Then
            btnExcluir.Enabled = False
            Exit Sub
        End If
        '-----------------------------------------------------
        Dim blnExisteTipo As Boolean = ExisteTipo_TablePessoa(intIdTipo)

        ' The reference check runs before the protected-id check, so a type still in use gets the
        ' "in use" message even when its id is 1 or 2.
        If blnExisteTipo = True Then
            MsgBox("Não é possível excluir o Tipo selecionado!" & vbCrLf & "Há PessoaF/J cadastrada usando este Tipo.", vbOKOnly + MsgBoxStyle.Information, "Exclusão cancelada...")
        Else
            '---------------
            If intIdTipo = 1 Or intIdTipo = 2 Then
                MsgBox("Negada Exclusão de Dizimistas e Igreja.", vbOKOnly + MsgBoxStyle.Information, "Não permitido...")
                Exit Sub
            End If
            Dim retorno As MsgBoxResult
            ' vbDefaultButton2 makes Cancel the default answer.
            retorno = MsgBox("O Tipo selecionado será excluído!", vbQuestion + vbOKCancel + vbDefaultButton2, "Confirmar...")
            If retorno = MsgBoxResult.Cancel Then Exit Sub

            ' A False result means an error message was already shown, so the grid is left as it
            ' is.
            Dim voltouSuExclusao As Boolean = ExcluirTipo()
            If Not voltouSuExclusao Then Exit Sub

            MsgBox("EXCLUSÃO realizada!", vbOKOnly + MsgBoxStyle.Information, "Sucesso!")

            Preencher_dSetTipo()
            dgvTipo.DataSource = dSetTipo.Tables(0)
            Configurar_dgvTipo()

            btnNovo.PerformClick()

        End If
    End Sub

    Private Function ExcluirTipo() As Boolean
        Dim strExclui As String = "DELETE  FROM Tipo WHERE IdTipo = @IdTipo"
        Dim cmdFX As New FbCommand(strExclui, myConexaoF)
        ' Deletes the row held in the shared intIdTipo rather than taking a parameter.
        cmdFX.Parameters.Add("@IdTipo", FbDbType.Integer).Value = intIdTipo

        myConexaoF.ConnectionString = strConexaoF
        Try        '2. Tentar exclui-la 
            myConexaoF.Open()
            Dim intRet As Integer = cmdFX.ExecuteNonQuery()
            ' Returns True whenever no exception occurs, whatever the affected-row count was.
            Return True

        Catch ex As Exception
            MsgBox("ERRO - Tipo não foi excluído. O sistema retornou: " & vbCrLf & ex.Message, vbOKOnly + MsgBoxStyle.Information, "Erro...")
            Return False

        Finally
            myConexaoF.Close()                      'Fecha a conexao aberta anteriormente

        End Try

    End Function

    ''' <summary>
    ''' Counts the Pessoa rows whose IdTipo equals the given id and returns True only when that
    ''' count is above zero. An exception returns False, which is the same result as "not in use",
    ''' and no message is shown.
    ''' </summary>
    Private Function ExisteTipo_TablePessoa(ByVal idTipoX As Integer) As Boolean
        Try
            Dim strQuery As String = "SELECT count(*) FROM "
            '='''''''''''''''''''''''''''''''''''''''''''''

            strQuery = strQuery & " Pessoa "
            strQuery = strQuery & " WHERE IdTipo = @IdTipo"

            ' Opens myConexaoF without assigning its ConnectionString, so it relies on the one set
            ' by an earlier call.
            myConexaoF.Open()
            Dim cmdF As New FbCommand(strQuery, myConexaoF)
            cmdF.Parameters.Add("@IdTipo", FbDbType.Integer).Value = idTipoX
            Dim x As Integer = Convert.ToInt32(cmdF.ExecuteScalar())
            '-------------------------------------------------------------------
            If x > 0 Then                           'é um TIPO
                Return True
            End If
        Catch ex As Exception
            Return False
        Finally
            myConexaoF.Close()
        End Try
        'Caso contrário, continua... caso 'bdPessoa' não tenha registros
        '------------------------------------------------------------
        'TIPO NÃO está sendo utilizado...

        Return False
    End Function
End Class
