Option Compare Text

''' <summary>Register of suppliers: the frmUnidade register over the Fornecedor table.</summary>
Public Class frmFornecedor
    Inherits frmUnidade

    Public Sub New()
        MyBase.New()
        tabela = "Fornecedor"
        nomeRegistro = "Fornecedor"
        Me.Text = "e-Igreja - Fornecedores"
        lblTitulo.Text = "Fornecedores dos bens e itens"
    End Sub

    Protected Overrides Function Preencher() As DataSet
        Preencher_dSetFornecedor()
        Return dSetFornecedor
    End Function
End Class
