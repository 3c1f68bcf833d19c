''' <summary>
''' Drives frmPessoa through include, change and delete, the duplicate-CPF check and the trial
''' limit, and checks that frmPessoaListar lists only the type held in intIdTipo. Preencher fills
''' name, CPF, value and payment day the same way in every case.
''' </summary>
Public Class PessoaTests
    Inherits Teste

    Private Sub Preencher(ByVal f As frmPessoa, ByVal nome As String, ByVal cpf As String)
        f.txtNomePessoa.Text = nome
        f.txtCpfCnpj.Text = cpf
        f.txtValor.Text = "12,50"
        f.txtDia.Text = "10"
    End Sub

    <Fact>
    Public Sub Incluir_alterar_e_excluir_uma_pessoa()
        Using f As New frmPessoa()
            f.Show()
            Preencher(f, "Joana", "12345678901")
            f.btnSalvar.PerformClick()
            Dim t = Tabela("SELECT IdTipo, NomePessoa, CpfCnpj, Valor, DiaPagamento FROM Pessoa")
            Assert.Equal(1, t.Rows.Count)
            Assert.Equal("Joana", t.Rows(0)("NOMEPESSOA"))
            ' The eleven CPF digits are stored formatted as ###.###.###-##, and 12,50 is stored as
            ' 12.5.
            Assert.Equal("123.456.789-01", t.Rows(0)("CPFCNPJ"))
            Assert.Equal(12.5D, t.Rows(0)("VALOR"))
            Assert.Equal(1, dSetPessoa.Tables(0).Rows.Count)

            ' Selecting row 0 loads the person into the text boxes, so the save then updates that
            ' person, and choosing type 2 moves the person to that type.
            f.dgvPessoa.CurrentCell = f.dgvPessoa.Rows(0).Cells(2)
            f.dgvPessoa.Rows(0).Selected = True
            Assert.Equal("Joana", f.txtNomePessoa.Text)
            f.txtNomePessoa.Text = "Joana Silva"
            f.cmbTipo.SelectedValue = 2
            f.btnSalvar.PerformClick()
            Assert.Equal("Joana Silva", Executar("SELECT NomePessoa FROM Pessoa WHERE IdTipo = 2"))

            f.dgvPessoa.CurrentCell = f.dgvPessoa.Rows(0).Cells(2)
            f.dgvPessoa.Rows(0).Selected = True
            f.btnExcluir.PerformClick()
            Assert.Equal(0, Convert.ToInt32(Executar("SELECT COUNT(*) FROM Pessoa")))
            Assert.Equal(0, dSetPessoa.Tables(0).Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Cpf_ja_cadastrado_e_recusado()
        ' The existing CPF is stored already formatted while the new one is typed as bare digits,
        ' so the refusal shows that the duplicate check compares the formatted form.
        Executar("INSERT INTO Pessoa (IdTipo, NomePessoa, CpfCnpj) VALUES (1, 'Pedro', '123.456.789-01')")
        Using f As New frmPessoa()
            f.Show()
            Preencher(f, "Outro", "12345678901")
            f.btnSalvar.PerformClick()
            Assert.Equal(1, Convert.ToInt32(Executar("SELECT COUNT(*) FROM Pessoa")))
            Assert.Contains(Mensagens, Function(m) m.StartsWith("O CPF/CNPJ já está cadastrado"))
        End Using
    End Sub

    <Fact>
    Public Sub Nova_pessoa_alem_do_limite_de_teste_e_recusada()
        WriteNewigrDll("123456", "51")
        ' A used count of 51 against an allowance of 51 makes the save of a new person fail.
        strCliquesPermitidos = "51"
        Using f As New frmPessoa()
            f.Show()
            Preencher(f, "Joana", "")
            f.btnSalvar.PerformClick()
            Assert.Equal(0, Convert.ToInt32(Executar("SELECT COUNT(*) FROM Pessoa")))
            Assert.Contains(Mensagens, Function(m) m.StartsWith("Operação NÃO realizada."))
        End Using
    End Sub

    <Fact>
    Public Sub Listagem_mostra_so_o_tipo_escolhido()
        Executar("INSERT INTO Pessoa (IdTipo, NomePessoa, CpfCnpj) VALUES (1, 'Ana', '')")
        Executar("INSERT INTO Pessoa (IdTipo, NomePessoa, CpfCnpj) VALUES (2, 'Templo', '')")
        ' With type 2 chosen, only the second row appears, with the type name Igreja and a total
        ' of 1.
        intIdTipo = 2
        Using f As New frmPessoaListar()
            f.Show()
            Dim t As DataTable = f.dgvListagem.DataSource
            Assert.Equal(1, t.Rows.Count)
            Assert.Equal("Templo", t.Rows(0)("Nome"))
            Assert.Equal("Igreja", t.Rows(0)("Tipo"))
            Assert.Equal("Total: 1", f.lblTotal.Text)
        End Using
    End Sub
End Class
