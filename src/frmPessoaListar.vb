Option Compare Text

''' <summary>Read-only list of the people of the type chosen in Gerenciar (intIdTipo; -1 = all).</summary>
Public Class frmPessoaListar

    ''' <summary>
    ''' Load rebuilds the grid from dSetPessoa and dSetTipo, which the module's Preencher_
    ''' procedures refill. Person rows are read by position: p(1) is the type id, and p(2) to p(6)
    ''' fill the six display columns in order.
    ''' </summary>
    Private Sub frmPessoaListar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Preencher_dSetPessoa()
        Preencher_dSetTipo()
        ' Maps each type id to its name, so no row needs its own query. A person whose type id is
        ' not in dSetTipo gets an empty Tipo.
        Dim nomesTipo As New Dictionary(Of Integer, String)
        For Each t As DataRow In dSetTipo.Tables(0).Rows
            nomesTipo(Convert.ToInt32(t(0))) = Convert.ToString(t(1))
        Next

        Dim tabela As New DataTable("listagem")
        For Each coluna As String In New String() {"Nome", "Tipo", "Endereço", "Telefone", "CPF/CNPJ", "Comentário"}
            tabela.Columns.Add(coluna, GetType(String))
        Next
        For Each p As DataRow In dSetPessoa.Tables(0).Rows
            Dim idTipoP As Integer = Convert.ToInt32(p(1))
            ' An intIdTipo of -1 keeps every row. Otherwise only matching rows are kept, so
            ' intIdTipo 3 skips a person of type 1.
            If intIdTipo <> -1 And idTipoP <> intIdTipo Then Continue For
            tabela.Rows.Add(p(2), IIf(nomesTipo.ContainsKey(idTipoP), nomesTipo(idTipoP), ""), p(3), p(4), p(5), p(6))
        Next
        dgvListagem.DataSource = tabela

        ' When intIdTipo is a type that is not in dSetTipo, lblTipo keeps its designer text.
        If intIdTipo = -1 Then
            lblTipo.Text = "Todas as PessoasF/J"
        ElseIf nomesTipo.ContainsKey(intIdTipo) Then
            lblTipo.Text = "PessoasF/J do tipo " & nomesTipo(intIdTipo)
        End If
        ' Counts only the rows left after the type filter.
        lblTotal.Text = "Total: " & tabela.Rows.Count
    End Sub

    Private Sub btnFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechar.Click
        Me.Close()
    End Sub
End Class
