Option Compare Text
Imports FirebirdSql.Data.FirebirdClient

''' <summary>
''' Name register in the pattern of frmTipo: units of the goods and items. frmFornecedor is the
''' same register over the Fornecedor table.
''' </summary>
Public Class frmUnidade

    ''' <summary>
    ''' tabela builds every SQL name: Nome plus tabela, Id plus tabela, and the Item column checked
    ''' before a delete. For example, "Fornecedor" gives NomeFornecedor and IdFornecedor.
    ''' </summary>
    Protected tabela As String = "Unidade"
    Protected nomeRegistro As String = "Unidade"
    Dim formLoading As Boolean = True                 'auxiliar para controle interno
    ''' <summary>
    ''' -1 means a new record. A positive value is the id of the grid row being edited.
    ''' </summary>
    Private idSelecionado As Integer = -1

    ''' <summary>
    ''' Subclasses override this to refill and return their own data set. Its first table must hold
    ''' the id in column 0 and the name in column 1.
    ''' </summary>
    Protected Overridable Function Preencher() As DataSet
        PreencherDsetUnidade()
        Return dSetUnidade
    End Function

    Private Sub frmUnidade_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RecarregarGrid()
        ' Load ends in the new-record state, with no row selected.
        btnNovo.PerformClick()
    End Sub

    Private Sub RecarregarGrid()
        ' Holds off SelectionChanged while binding, which would otherwise load the first row into
        ' the editor.
        formLoading = True
        dgvNome.DataSource = Preencher().Tables(0)
        dgvNome.Columns(0).HeaderText = "IDENTIFICADOR"
        dgvNome.Columns(1).HeaderText = "NOME"
        dgvNome.ClearSelection()
        formLoading = False
    End Sub

    Private Sub btnNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovo.Click
        formLoading = True
        idSelecionado = -1
        txtNome.Text = ""
        dgvNome.ClearSelection()
        btnExcluir.Enabled = False
        txtNome.Focus()
        formLoading = False
    End Sub

    Private Sub dgvNome_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvNome.SelectionChanged
        If formLoading Or dgvNome.CurrentRow Is Nothing Then Exit Sub
        ' ClearSelection can leave CurrentRow set, so only a row the user actually selects loads
        ' into the editor.
        If Not dgvNome.CurrentRow.Selected Then Exit Sub
        idSelecionado = Convert.ToInt32(dgvNome.CurrentRow.Cells(0).Value)
        txtNome.Text = Trim(Convert.ToString(dgvNome.CurrentRow.Cells(1).Value))
        btnExcluir.Enabled = True
    End Sub

    Private Sub btnSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvar.Click
        Dim nome As String = Trim(txtNome.Text)
        If nome.Length = 0 Then
            MsgBox("Preencher Nome.", MsgBoxStyle.Information, "Preencher Nome")
            txtNome.Focus()
            Exit Sub
        End If
        ' Reloads from the database for the duplicate check, skipping the record being edited by
        ' its id. Option Compare Text makes "kg" clash with "KG".
        For Each r As DataRow In Preencher().Tables(0).Rows
            If Trim(Convert.ToString(r(1))) = nome And Convert.ToInt32(r(0)) <> idSelecionado Then
                MsgBox(nomeRegistro & " já cadastrado(a) com este nome.", MsgBoxStyle.Information, "Nome existente...")
                txtNome.Focus()
                Exit Sub
            End If
        Next

        Dim strSQL As String
        ' Any id of zero or less inserts a new row.
        If idSelecionado <= 0 Then
            strSQL = "INSERT INTO " & tabela & " (Nome" & tabela & ") VALUES (@Nome)"
        Else
            strSQL = "UPDATE " & tabela & " SET Nome" & tabela & "=@Nome WHERE Id" & tabela & "=@Id"
        End If
        Dim cmd As New FbCommand(strSQL, myConexaoF)
        cmd.Parameters.Add("@Nome", FbDbType.VarChar, 50).Value = nome
        cmd.Parameters.Add("@Id", FbDbType.Integer).Value = idSelecionado
        If Not Executar(cmd) Then Exit Sub
        MsgBox(nomeRegistro & " salvo(a) com sucesso!", MsgBoxStyle.Information, "Gravado...")
        ' The grid is reloaded and btnNovo clears the editor, so the next save inserts unless a
        ' row is picked.
        RecarregarGrid()
        btnNovo.PerformClick()
    End Sub

    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluir.Click
        If idSelecionado <= 0 Then
            btnExcluir.Enabled = False
            Exit Sub
        End If
        ' Refuses a delete while any Item row refers to this id through the column Id plus tabela.
        Dim cmdUso As New FbCommand("SELECT COUNT(*) FROM Item WHERE Id" & tabela & " = @Id", myConexaoF)
        cmdUso.Parameters.Add("@Id", FbDbType.Integer).Value = idSelecionado
        Dim emUso As Integer
        Try
            myConexaoF.Open()
            emUso = Convert.ToInt32(cmdUso.ExecuteScalar())
        Finally
            myConexaoF.Close()
        End Try
        If emUso > 0 Then
            MsgBox("Não é possível excluir: há Bem/Item cadastrado usando este(a) " & nomeRegistro & ".", vbOKOnly + MsgBoxStyle.Information, "Exclusão cancelada...")
            Exit Sub
        End If
        ' vbDefaultButton2 makes Cancel the default button, so pressing Enter does not delete.
        If MsgBox("O(A) " & nomeRegistro & " selecionado(a) será excluído(a)!", vbQuestion + vbOKCancel + vbDefaultButton2, "Confirmar...") = MsgBoxResult.Cancel Then Exit Sub

        Dim cmd As New FbCommand("DELETE FROM " & tabela & " WHERE Id" & tabela & " = @Id", myConexaoF)
        cmd.Parameters.Add("@Id", FbDbType.Integer).Value = idSelecionado
        If Not Executar(cmd) Then Exit Sub
        MsgBox("EXCLUSÃO realizada!", vbOKOnly + MsgBoxStyle.Information, "Sucesso!")
        RecarregarGrid()
        btnNovo.PerformClick()
    End Sub

    ''' <summary>
    ''' Opens and closes the shared connection around one statement. It returns False after showing
    ''' the error, so callers stop without reloading or clearing.
    ''' </summary>
    Private Function Executar(ByVal cmd As FbCommand) As Boolean
        Try
            myConexaoF.Open()
            cmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados. O sistema retornou: " + vbCrLf + ex.Message, MsgBoxStyle.Critical, "ERRO...")
            Return False
        Finally
            myConexaoF.Close()
        End Try
    End Function

    Private Sub btnFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechar.Click
        Me.Close()
    End Sub
End Class
