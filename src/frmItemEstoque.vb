Option Compare Text
Imports FirebirdSql.Data.FirebirdClient

''' <summary>
''' Register of goods and items (Bens e Itens). When an item's unit values change they are kept
''' in ItemValorUnitario through the module's helpers.
''' </summary>
Public Class frmItemEstoque

    ''' <summary>
    ''' Stays True while the grid is rebound or the form is reset, so dgvItem_SelectionChanged
    ''' ignores those selection changes.
    ''' </summary>
    Dim formLoading As Boolean = True                 'auxiliar para controle interno
    ''' <summary>
    ''' Id of the item being edited; any value &lt;= 0 means a new item, which makes the save an
    ''' INSERT.
    ''' </summary>
    Private idItemSel As Integer = -1

    Private Sub frmItemEstoque_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PreencherDsetUnidade()
        Preencher_dSetFornecedor()
        ' The unit and supplier lists are bound before btnNovo runs, because btnNovo clears their
        ' selection by index.
        cmbUnidade.DataSource = dSetUnidade.Tables(0)
        cmbUnidade.DisplayMember = "NOMEUNIDADE"
        cmbUnidade.ValueMember = "IDUNIDADE"
        cmbFornecedor.DataSource = dSetFornecedor.Tables(0)
        cmbFornecedor.DisplayMember = "NOMEFORNECEDOR"
        cmbFornecedor.ValueMember = "IDFORNECEDOR"
        RecarregarGrid()
        btnNovo.PerformClick()
    End Sub

    Private Sub RecarregarGrid()
        formLoading = True
        ' Reloads dSetItem, which frmInventario also lists and which the code-duplicate check in
        ' btnSalvar_Click reads by row index.
        PreencherDsetItem()
        dgvItem.DataSource = dSetItem.Tables(0)
        Dim titulos() As String = {"ID", "CÓDIGO", "NOME", "UNIDADE", "FORNECEDOR", "VALOR ENTRADA", "VALOR SAÍDA"}
        ' Headers are applied only to as many columns as both the title list and the grid have, so
        ' a shorter query cannot cause an index error.
        For i As Integer = 0 To Math.Min(titulos.Length, dgvItem.Columns.Count) - 1
            dgvItem.Columns(i).HeaderText = titulos(i)
        Next
        ' Columns 3 and 4 hold the unit and supplier ids. They are hidden but kept, because
        ' dgvItem_SelectionChanged uses them to select the matching combo entries.
        dgvItem.Columns(3).Visible = False
        dgvItem.Columns(4).Visible = False
        dgvItem.ClearSelection()
        formLoading = False
    End Sub

    Private Sub btnNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovo.Click
        formLoading = True
        idItemSel = -1
        txtCodigo.Text = ""
        txtNome.Text = ""
        cmbUnidade.SelectedIndex = -1
        cmbFornecedor.SelectedIndex = -1
        txtVUentrada.Text = "0,00"
        txtVUsaida.Text = "0,00"
        dgvItem.ClearSelection()
        btnExcluir.Enabled = False
        txtCodigo.Focus()
        formLoading = False
    End Sub

    Private Sub dgvItem_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvItem.SelectionChanged
        If formLoading Or dgvItem.CurrentRow Is Nothing Then Exit Sub
        If Not dgvItem.CurrentRow.Selected Then Exit Sub
        Dim r As DataRowView = DirectCast(dgvItem.CurrentRow.DataBoundItem, DataRowView)
        idItemSel = Convert.ToInt32(r(0))
        txtCodigo.Text = Trim(Convert.ToString(r(1)))
        txtNome.Text = Trim(Convert.ToString(r(2)))
        ' A null id clears the combo; otherwise SelectedValue selects the entry whose IDUNIDADE or
        ' IDFORNECEDOR matches.
        If r(3) Is DBNull.Value Then cmbUnidade.SelectedIndex = -1 Else cmbUnidade.SelectedValue = r(3)
        If r(4) Is DBNull.Value Then cmbFornecedor.SelectedIndex = -1 Else cmbFornecedor.SelectedValue = r(4)
        ' Values are shown with two decimals and group separators in the current culture. For
        ' example, 1234.5 is shown as 1.234,50 under a comma-decimal culture.
        txtVUentrada.Text = If(r(5) Is DBNull.Value, "0,00", Format(r(5), "###,###,##0.00"))
        txtVUsaida.Text = If(r(6) Is DBNull.Value, "0,00", Format(r(6), "###,###,##0.00"))
        btnExcluir.Enabled = True
    End Sub

    Private Sub btnSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvar.Click
        Dim codigo As String = Trim(txtCodigo.Text)
        If codigo = "" Then
            MsgBox("Preencher Código.", MsgBoxStyle.Information, "Preencher Código")
            txtCodigo.Focus()
            Exit Sub
        End If
        If Trim(txtNome.Text) = "" Then
            MsgBox("Preencher Nome.", MsgBoxStyle.Information, "Preencher Nome")
            txtNome.Focus()
            Exit Sub
        End If
        Dim linhaCodigo As Integer = ExisteCodigoItem(codigo)
        ' The code may already exist on this same item being edited. It is rejected only when the
        ' matching row belongs to a different id.
        If linhaCodigo >= 0 AndAlso Convert.ToInt32(dSetItem.Tables(0).Rows(linhaCodigo)(0)) <> idItemSel Then
            MsgBox("O Código já está cadastrado, sob o nome: " & vbCrLf & Trim(Convert.ToString(dSetItem.Tables(0).Rows(linhaCodigo)(2))), MsgBoxStyle.Information, "Código já existe...")
            txtCodigo.Focus()
            Exit Sub
        End If
        Dim vuEntrada, vuSaida As Decimal
        ' Both fields are parsed in the current culture. If either one fails to parse, the save
        ' stops before reaching the database.
        If Not Decimal.TryParse(txtVUentrada.Text, vuEntrada) Or Not Decimal.TryParse(txtVUsaida.Text, vuSaida) Then
            MsgBox("Corrija o valor.", MsgBoxStyle.Information, "Corrigir valor...")
            txtVUentrada.Focus()
            Exit Sub
        End If

        Dim strSQL As String
        If idItemSel <= 0 Then
            strSQL = "INSERT INTO Item (CodItem, NomeItem, IdUnidade, IdFornecedor, VUentrada, VUsaida) VALUES (@Cod, @Nome, @IdUnidade, @IdFornecedor, @VUentrada, @VUsaida) RETURNING IdItem"
        Else
            strSQL = "UPDATE Item SET CodItem=@Cod, NomeItem=@Nome, IdUnidade=@IdUnidade, IdFornecedor=@IdFornecedor, VUentrada=@VUentrada, VUsaida=@VUsaida WHERE IdItem=@IdItem"
        End If
        Dim cmd As New FbCommand(strSQL, myConexaoF)
        cmd.Parameters.Add("@Cod", FbDbType.VarChar, 20).Value = codigo
        cmd.Parameters.Add("@Nome", FbDbType.VarChar, 50).Value = Trim(txtNome.Text)
        ' With no unit or supplier chosen, the column is stored as NULL.
        cmd.Parameters.Add("@IdUnidade", FbDbType.Integer).Value = If(cmbUnidade.SelectedIndex < 0, DBNull.Value, cmbUnidade.SelectedValue)
        cmd.Parameters.Add("@IdFornecedor", FbDbType.Integer).Value = If(cmbFornecedor.SelectedIndex < 0, DBNull.Value, cmbFornecedor.SelectedValue)
        cmd.Parameters.Add("@VUentrada", FbDbType.Numeric).Value = vuEntrada
        cmd.Parameters.Add("@VUsaida", FbDbType.Numeric).Value = vuSaida
        cmd.Parameters.Add("@IdItem", FbDbType.Integer).Value = idItemSel
        Try
            myConexaoF.Open()
            ' For a new item the id returned by RETURNING replaces -1, so the history step below
            ' uses the real id.
            If idItemSel <= 0 Then idItemSel = Convert.ToInt32(cmd.ExecuteScalar()) Else cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados. O sistema retornou: " + vbCrLf + ex.Message, MsgBoxStyle.Critical, "ERRO...")
            ' A failed save leaves here, so no unit-value history is written for it.
            Exit Sub
        Finally
            myConexaoF.Close()
        End Try

        'Histórico dos valores unitários: grava quando mudam
        If Not ExisteIdItem_em_ItemValorUnitario(idItemSel, vuEntrada, vuSaida) Then
            InsertTable_ItemValorUnitario(idItemSel, vuEntrada, vuSaida, Now)
        End If

        MsgBox("Bem/Item salvo com sucesso!", MsgBoxStyle.Information, "Gravado...")
        RecarregarGrid()
        btnNovo.PerformClick()
    End Sub

    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluir.Click
        If idItemSel <= 0 Then
            btnExcluir.Enabled = False
            Exit Sub
        End If
        If MsgBox("O Bem/Item selecionado será excluído!", vbQuestion + vbOKCancel + vbDefaultButton2, "Confirmar...") = MsgBoxResult.Cancel Then Exit Sub
        ' Only the Item row is deleted here; its unit-value history rows are not touched.
        Dim cmd As New FbCommand("DELETE FROM Item WHERE IdItem = @IdItem", myConexaoF)
        cmd.Parameters.Add("@IdItem", FbDbType.Integer).Value = idItemSel
        Try
            myConexaoF.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados. O sistema retornou: " + vbCrLf + ex.Message, MsgBoxStyle.Critical, "ERRO...")
            Exit Sub
        Finally
            myConexaoF.Close()
        End Try
        MsgBox("EXCLUSÃO realizada!", vbOKOnly + MsgBoxStyle.Information, "Sucesso!")
        RecarregarGrid()
        btnNovo.PerformClick()
    End Sub

    Private Sub btnFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechar.Click
        Me.Close()
    End Sub
End Class
