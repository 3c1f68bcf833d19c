Option Compare Text
Imports FirebirdSql.Data.FirebirdClient

''' <summary>
''' Inventories: a dated inventory with the counted quantity of each item (dSetItem), kept in
''' Inventario and InventarioMov.
''' </summary>
Public Class frmInventario

    ''' <summary>
    ''' Stays True while the form reloads or resets its own controls, so that
    ''' dgvInventario_SelectionChanged ignores the selection changes caused by rebinding and
    ''' ClearSelection.
    ''' </summary>
    Dim formLoading As Boolean = True                 'auxiliar para controle interno
    ''' <summary>
    ''' Id of the inventory being edited; -1 (any value &lt;= 0) means a new inventory, which makes
    ''' btnSalvar_Click insert instead of update.
    ''' </summary>
    Private idInventarioSel As Integer = -1

    Private Sub frmInventario_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The items must be loaded before btnNovo runs, because MontarItens builds its list from
        ' dSetItem.
        PreencherDsetItem()
        RecarregarGrid()
        btnNovo.PerformClick()
    End Sub

    Private Sub RecarregarGrid()
        formLoading = True
        Preencher_dSetInventario()
        dgvInventario.DataSource = dSetInventario.Tables(0)
        ' Assumes the inventory query returns the id, date and observation as its first three
        ' columns; dgvInventario_SelectionChanged reads the row by these same positions.
        dgvInventario.Columns(0).HeaderText = "ID"
        dgvInventario.Columns(1).HeaderText = "DATA"
        dgvInventario.Columns(2).HeaderText = "OBSERVAÇÃO"
        dgvInventario.ClearSelection()
        formLoading = False
    End Sub

    ''' <summary>Shows every item with its counted quantity in the given inventory (0 when none).</summary>
    Private Sub MontarItens(ByVal idInventario As Integer)
        ' Clearing the tables lets Fill create a fresh table, which is always at index 0 where the
        ' merge below looks for it.
        If dSetInventarioMov.Tables.Count > 0 Then dSetInventarioMov.Tables.Clear()
        Dim cmd As New FbCommand("SELECT IdItem, Quantidade FROM InventarioMov WHERE IdInventario = @IdInventario", myConexaoF)
        cmd.Parameters.Add("@IdInventario", FbDbType.Integer).Value = idInventario
        Try
            myConexaoF.Open()
            objAdaptadorF.SelectCommand = cmd
            objAdaptadorF.Fill(dSetInventarioMov, "inventarioMov")
        Catch ex As Exception
            MsgBox(ex.Message)
            ' Leaving here keeps the grid as it was, since the counted rows needed below could not
            ' be read.
            Exit Sub
        Finally
            myConexaoF.Close()
        End Try

        Dim tabela As New DataTable("itens")
        tabela.Columns.Add("IdItem", GetType(Integer))
        tabela.Columns.Add("Código", GetType(String))
        tabela.Columns.Add("Item", GetType(String))
        tabela.Columns.Add("Quantidade", GetType(Decimal))
        If dSetItem.Tables.Count > 0 Then
            For Each it As DataRow In dSetItem.Tables(0).Rows
                ' Each item is looked up among the counted rows. For example, if IdItem 7 was
                ' counted as 12.5 it shows 12.5, and an item with no row shows 0.
                Dim contado() As DataRow = dSetInventarioMov.Tables(0).Select("IDITEM = " & Convert.ToInt32(it(0)))
                tabela.Rows.Add(it(0), Trim(Convert.ToString(it(1))), Trim(Convert.ToString(it(2))), If(contado.Length > 0, contado(0)(1), 0D))
            Next
        End If
        dgvItens.DataSource = tabela
        ' IdItem stays in the table but is hidden, because btnSalvar_Click needs it to write each
        ' row. Only Quantidade stays editable.
        dgvItens.Columns("IdItem").Visible = False
        dgvItens.Columns("Código").ReadOnly = True
        dgvItens.Columns("Item").ReadOnly = True
    End Sub

    Private Sub btnNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovo.Click
        formLoading = True
        idInventarioSel = -1
        mskDia.Text = Format(Now, "dd/MM/yyyy")
        txtObs.Text = ""
        dgvInventario.ClearSelection()
        ' With -1 the list shows every item from dSetItem, so a new count starts from the whole
        ' item list.
        MontarItens(-1)
        btnExcluir.Enabled = False
        formLoading = False
    End Sub

    Private Sub dgvInventario_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvInventario.SelectionChanged
        If formLoading Or dgvInventario.CurrentRow Is Nothing Then Exit Sub
        ' After ClearSelection the current row can still exist without being selected; this check
        ' stops that row from being loaded into the fields.
        If Not dgvInventario.CurrentRow.Selected Then Exit Sub
        Dim r As DataRowView = DirectCast(dgvInventario.CurrentRow.DataBoundItem, DataRowView)
        idInventarioSel = Convert.ToInt32(r(0))
        ' A null date leaves the date field empty, which btnSalvar_Click will reject until a date
        ' is typed.
        mskDia.Text = If(r(1) Is DBNull.Value, "", Format(r(1), "dd/MM/yyyy"))
        txtObs.Text = Convert.ToString(r(2))
        MontarItens(idInventarioSel)
        btnExcluir.Enabled = True
    End Sub

    Private Sub btnSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvar.Click
        ' Commits a cell still being edited into the DataTable, so the quantity typed last is not
        ' lost.
        dgvItens.EndEdit()
        Dim dia As Date
        If Not Date.TryParse(mskDia.Text, dia) Then
            MsgBox("Preencher Data do Inventário.", MsgBoxStyle.Information, "Usar Data válida...")
            mskDia.Focus()
            Exit Sub
        End If

        Dim tr As FbTransaction = Nothing
        Try
            myConexaoF.Open()
            ' The header and all of its item rows are written in one transaction, so an error
            ' anywhere rolls back the whole save.
            tr = myConexaoF.BeginTransaction()
            Dim cmd As FbCommand
            If idInventarioSel <= 0 Then
                cmd = New FbCommand("INSERT INTO Inventario (DiaInventario, ObsInventario) VALUES (@Dia, @Obs) RETURNING IdInventario", myConexaoF, tr)
            Else
                cmd = New FbCommand("UPDATE Inventario SET DiaInventario=@Dia, ObsInventario=@Obs WHERE IdInventario=@IdInventario", myConexaoF, tr)
            End If
            cmd.Parameters.Add("@Dia", FbDbType.Date).Value = dia
            cmd.Parameters.Add("@Obs", FbDbType.VarChar, 100).Value = Trim(txtObs.Text)
            cmd.Parameters.Add("@IdInventario", FbDbType.Integer).Value = idInventarioSel
            ' For a new inventory the id comes from RETURNING and is used for the item rows below.
            If idInventarioSel <= 0 Then idInventarioSel = Convert.ToInt32(cmd.ExecuteScalar()) Else cmd.ExecuteNonQuery()

            ' The inventory's item rows are deleted and rewritten from the grid, so the saved rows
            ' always match what is on screen.
            Dim cmdApagar As New FbCommand("DELETE FROM InventarioMov WHERE IdInventario=@IdInventario", myConexaoF, tr)
            cmdApagar.Parameters.Add("@IdInventario", FbDbType.Integer).Value = idInventarioSel
            cmdApagar.ExecuteNonQuery()
            Dim cmdItem As New FbCommand("INSERT INTO InventarioMov (IdInventario, IdItem, Quantidade) VALUES (@IdInventario, @IdItem, @Quantidade)", myConexaoF, tr)
            cmdItem.Parameters.Add("@IdInventario", FbDbType.Integer).Value = idInventarioSel
            cmdItem.Parameters.Add("@IdItem", FbDbType.Integer)
            cmdItem.Parameters.Add("@Quantidade", FbDbType.Numeric)
            For Each r As DataRow In CType(dgvItens.DataSource, DataTable).Rows
                ' Empty or zero quantities are not stored. MontarItens shows 0 for a missing row,
                ' so the grid looks the same when reopened.
                If r("Quantidade") Is DBNull.Value OrElse Convert.ToDecimal(r("Quantidade")) = 0 Then Continue For
                ' The same command is reused for each row, and only the item and quantity values
                ' change.
                cmdItem.Parameters("@IdItem").Value = r("IdItem")
                cmdItem.Parameters("@Quantidade").Value = r("Quantidade")
                cmdItem.ExecuteNonQuery()
            Next
            tr.Commit()
        Catch ex As Exception
            If tr IsNot Nothing Then tr.Rollback()
            MsgBox("ERRO ao acessar o banco de dados. O sistema retornou: " + vbCrLf + ex.Message, MsgBoxStyle.Critical, "ERRO...")
            Exit Sub
        Finally
            myConexaoF.Close()
        End Try
        MsgBox("Inventário salvo com sucesso!", MsgBoxStyle.Information, "Gravado...")
        RecarregarGrid()
        ' After a successful save the list is reloaded and the form returns to a blank new
        ' inventory.
        btnNovo.PerformClick()
    End Sub

    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluir.Click
        If idInventarioSel <= 0 Then
            btnExcluir.Enabled = False
            Exit Sub
        End If
        If MsgBox("O Inventário selecionado será excluído!", vbQuestion + vbOKCancel + vbDefaultButton2, "Confirmar...") = MsgBoxResult.Cancel Then Exit Sub
        Try
            myConexaoF.Open()
            ' The item rows are deleted before their header, so no InventarioMov rows are left for
            ' a removed inventory.
            For Each strSQL As String In New String() {"DELETE FROM InventarioMov WHERE IdInventario=@IdInventario", "DELETE FROM Inventario WHERE IdInventario=@IdInventario"}
                Dim cmd As New FbCommand(strSQL, myConexaoF)
                cmd.Parameters.Add("@IdInventario", FbDbType.Integer).Value = idInventarioSel
                cmd.ExecuteNonQuery()
            Next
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
