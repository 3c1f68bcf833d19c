''' <summary>
''' Saves the company form twice: once into an empty Owner table, where the save inserts the only
''' row, and once over an existing row, where it updates that row. Each test checks that the count
''' stays 1 and that the global company fields then hold what was saved, with the 14-digit CNPJ
''' stored as 12.345.678/0001-99. The second test also checks that strNomeEmpresa, set beforehand,
''' is left as it was.
''' </summary>
Public Class EmpresaTests
    Inherits Teste

    <Fact>
    Public Sub Tabela_vazia_recebe_a_primeira_linha_e_PreencherEmpresa_a_le()
        Using f As New frmEmpresa()
            f.Show()
            f.txtNome.Text = "Igreja Central"
            f.txtEndereco.Text = "Rua das Flores, 10"
            f.txtTelefone.Text = "(11) 5555-0000"
            f.txtCpfCnpj.Text = "12345678000199"
            f.txtCidade.Text = "Campinas"
            f.btnSalvar.PerformClick()
        End Using
        Assert.Equal(1, Convert.ToInt32(Executar("SELECT COUNT(*) FROM Owner")))
        Assert.Equal("Rua das Flores, 10", strEndEmpresa)
        Assert.Equal("(11) 5555-0000", strTelEmpresa)
        Assert.Equal("12.345.678/0001-99", strCnpjEmpresa)
        Assert.Equal("Campinas", strCidadeEmpresa)
    End Sub

    <Fact>
    Public Sub Salvar_altera_a_linha_existente_sem_mudar_o_nome_dos_relatorios()
        Executar("INSERT INTO Owner (NomeOwner, EndOwner, TelOwner, CnpjOwner, CidadeOwner) VALUES ('Velha', 'Rua A', '1', '', 'Santos')")
        strNomeEmpresa = strNomeEmpresaStandard
        Using f As New frmEmpresa()
            f.Show()
            Assert.Equal("Rua A", f.txtEndereco.Text)
            f.txtEndereco.Text = "Rua B, 20"
            f.btnSalvar.PerformClick()
        End Using
        Assert.Equal(1, Convert.ToInt32(Executar("SELECT COUNT(*) FROM Owner")))
        Assert.Equal("Rua B, 20", strEndEmpresa)
        Assert.Equal("Santos", strCidadeEmpresa)
        Assert.Equal(strNomeEmpresaStandard, strNomeEmpresa)
    End Sub
End Class
