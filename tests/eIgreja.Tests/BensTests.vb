''' <summary>
''' Drives the unit, supplier, item and inventory forms as a user would: it types into text boxes,
''' picks grid rows and clicks buttons, then checks the database rows, the shared datasets and the
''' collected messages. Each test runs include, change and delete in that order on one open form, so
''' every step depends on the row the step before it left behind.
''' </summary>
Public Class BensTests
    Inherits Teste

    ''' <summary>
    ''' Moves the current cell to column 1 of row linha and marks that row selected, so the form
    ''' treats it as the chosen record, as a click would; the saves and deletes that follow act on
    ''' that record.
    ''' </summary>
    Private Shared Sub Selecionar(ByVal g As DataGridView, ByVal linha As Integer)
        g.CurrentCell = g.Rows(linha).Cells(1)
        g.Rows(linha).Selected = True
    End Sub

    <Fact>
    Public Sub Unidade_incluir_alterar_e_excluir_e_recusa_quando_em_uso()
        Using f As New frmUnidade()
            f.Show()
            f.txtNome.Text = "Caixa"
            f.btnSalvar.PerformClick()
            f.txtNome.Text = "Caixa"
            f.btnSalvar.PerformClick()
            Assert.Equal(1, Convert.ToInt32(Executar("SELECT COUNT(*) FROM Unidade")))
            Assert.Contains("Unidade já cadastrado(a) com este nome.", Mensagens)
            Selecionar(f.dgvNome, 0)
            ' Row 0 is selected, so this save renames the existing unit instead of adding one, and
            ' the shared dSetUnidade is reloaded with that single row.
            f.txtNome.Text = "Pacote"
            f.btnSalvar.PerformClick()
            Assert.Equal("Pacote", Executar("SELECT NomeUnidade FROM Unidade"))
            Assert.Equal(1, dSetUnidade.Tables(0).Rows.Count)

            ' An item that points at the unit puts the unit in use, so the delete below is
            ' refused; once the item is removed, the second delete goes through.
            Executar("INSERT INTO Item (CodItem, NomeItem, IdUnidade) VALUES ('A1', 'Cadeira', " & Executar("SELECT IdUnidade FROM Unidade").ToString & ")")
            Selecionar(f.dgvNome, 0)
            f.btnExcluir.PerformClick()
            Assert.Contains(Mensagens, Function(m) m.StartsWith("Não é possível excluir"))
            Executar("DELETE FROM Item")
            Selecionar(f.dgvNome, 0)
            f.btnExcluir.PerformClick()
            Assert.Equal(0, Convert.ToInt32(Executar("SELECT COUNT(*) FROM Unidade")))
        End Using
    End Sub

    <Fact>
    Public Sub Fornecedor_incluir_alterar_e_excluir()
        Using f As New frmFornecedor()
            f.Show()
            f.txtNome.Text = "Loja A"
            f.btnSalvar.PerformClick()
            Selecionar(f.dgvNome, 0)
            f.txtNome.Text = "Loja B"
            f.btnSalvar.PerformClick()
            Assert.Equal("Loja B", Executar("SELECT NomeFornecedor FROM Fornecedor"))
            Assert.Equal(1, dSetFornecedor.Tables(0).Rows.Count)
            Selecionar(f.dgvNome, 0)
            f.btnExcluir.PerformClick()
            Assert.Equal(0, Convert.ToInt32(Executar("SELECT COUNT(*) FROM Fornecedor")))
        End Using
    End Sub

    <Fact>
    Public Sub Item_com_historico_de_valores_e_codigo_repetido_recusado()
        Executar("INSERT INTO Unidade (NomeUnidade) VALUES ('Un')")
        Executar("INSERT INTO Fornecedor (NomeFornecedor) VALUES ('Loja')")
        Using f As New frmItemEstoque()
            f.Show()
            f.txtCodigo.Text = "B1"
            f.txtNome.Text = "Mesa"
            f.cmbUnidade.SelectedIndex = 0
            f.cmbFornecedor.SelectedIndex = 0
            f.txtVUentrada.Text = "10,00"
            f.txtVUsaida.Text = "12,00"
            f.btnSalvar.PerformClick()
            Dim t = Tabela("SELECT i.NomeItem, u.NomeUnidade, f.NomeFornecedor FROM Item i JOIN Unidade u ON u.IdUnidade = i.IdUnidade JOIN Fornecedor f ON f.IdFornecedor = i.IdFornecedor")
            Assert.Equal("Mesa", t.Rows(0)(0))
            Assert.Equal(1, Convert.ToInt32(Executar("SELECT COUNT(*) FROM ItemValorUnitario WHERE VUentrada = 10 AND VUsaida = 12")))

            Selecionar(f.dgvItem, 0)
            ' Changing only the name keeps the price history at one row, while changing the entry
            ' price below adds a second one, so a history row is written only when a price
            ' changes.
            f.txtNome.Text = "Mesa grande"
            f.btnSalvar.PerformClick()
            Assert.Equal(1, Convert.ToInt32(Executar("SELECT COUNT(*) FROM ItemValorUnitario")))
            Selecionar(f.dgvItem, 0)
            f.txtVUentrada.Text = "11,00"
            f.btnSalvar.PerformClick()
            Assert.Equal(2, Convert.ToInt32(Executar("SELECT COUNT(*) FROM ItemValorUnitario")))

            ' Novo clears the selection, so reusing code B1 is an insert attempt that the
            ' duplicate-code check rejects.
            f.btnNovo.PerformClick()
            f.txtCodigo.Text = "B1"
            f.txtNome.Text = "Outra"
            f.btnSalvar.PerformClick()
            Assert.Equal(1, Convert.ToInt32(Executar("SELECT COUNT(*) FROM Item")))
            Assert.Contains(Mensagens, Function(m) m.StartsWith("O Código já está cadastrado"))

            Selecionar(f.dgvItem, 0)
            f.btnExcluir.PerformClick()
            Assert.Equal(0, Convert.ToInt32(Executar("SELECT COUNT(*) FROM Item")))
        End Using
    End Sub

    <Fact>
    Public Sub Inventario_com_dois_itens_salvo_reaberto_e_excluido()
        Executar("INSERT INTO Item (CodItem, NomeItem) VALUES ('C1', 'Banco')")
        Executar("INSERT INTO Item (CodItem, NomeItem) VALUES ('C2', 'Cadeira')")
        Using f As New frmInventario()
            f.Show()
            ' Quantities typed into the grid's bound DataTable are what gets saved, and the two
            ' items give the two InventarioMov rows asserted below.
            Dim itens As DataTable = f.dgvItens.DataSource
            itens.Rows(0)("Quantidade") = 3D
            itens.Rows(1)("Quantidade") = 40D
            ' The date is read day first, so 05/03 becomes the fifth of March.
            f.mskDia.Text = "05/03/" & Now.Year
            f.btnSalvar.PerformClick()
            Assert.Equal(2, Convert.ToInt32(Executar("SELECT COUNT(*) FROM InventarioMov")))
            Assert.Equal(New Date(Now.Year, 3, 5), Executar("SELECT DiaInventario FROM Inventario"))

            ' Selecting the saved inventory rebinds the item grid, so the table is fetched again
            ' before the loaded quantities are checked.
            Selecionar(f.dgvInventario, 0)
            itens = f.dgvItens.DataSource
            Assert.Equal(3D, itens.Select("Item = 'Banco'")(0)("Quantidade"))
            Assert.Equal(40D, itens.Select("Item = 'Cadeira'")(0)("Quantidade"))
            ' Deleting the inventory removes its movement rows as well as its header row.
            f.btnExcluir.PerformClick()
            Assert.Equal(0, Convert.ToInt32(Executar("SELECT COUNT(*) FROM InventarioMov")))
            Assert.Equal(0, Convert.ToInt32(Executar("SELECT COUNT(*) FROM Inventario")))
        End Using
    End Sub
End Class
