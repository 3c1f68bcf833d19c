Option Compare Text
Imports FirebirdSql.Data.FirebirdClient

''' <summary>
''' The church's own data (row 0 of Owner), printed by reports and receipts through
''' PreencherEmpresa. The church name on reports (strNomeEmpresa) comes from the serial only.
''' </summary>
Public Class frmEmpresa

    ''' <summary>
    ''' Key of the loaded Owner row. Any value of 0 or less means no row is loaded, so Save inserts
    ''' instead of updating.
    ''' </summary>
    Private idOwner As Integer = -1

    Private Sub frmEmpresa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reset first, so that any early exit below leaves the form in insert mode.
        idOwner = -1
        If Not Preencher_dSetOwner() Then Exit Sub
        ' A missing table or an empty result also leaves insert mode with blank fields.
        If dSetOwner.Tables.Count <= 0 OrElse dSetOwner.Tables(0).Rows.Count <= 0 Then Exit Sub
        Dim r As DataRow = dSetOwner.Tables(0).Rows(0)
        ' Columns are read by position (0 id, 1 name, 2 address, 3 phone, 4 CPF/CNPJ, 5 city), so
        ' the query's column order must stay the same.
        idOwner = Convert.ToInt32(r(0))
        txtNome.Text = Convert.ToString(r(1))
        txtEndereco.Text = Convert.ToString(r(2))
        txtTelefone.Text = Convert.ToString(r(3))
        Dim cpf As String = Convert.ToString(r(4))
        ' A 14-character value has a CPF layout with literals. Checking rdCPF raises
        ' CheckedChanged, which switches the mask before the text is assigned on the next line.
        If cpf.Length = 14 Then rdCPF.Checked = True
        txtCpfCnpj.Text = cpf
        txtCidade.Text = Convert.ToString(r(5))
    End Sub

    Private Sub rdCPF_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdCnpj.CheckedChanged, rdCPF.CheckedChanged
        ''Seleciona o tipo de máscara para CPF ou CNPJ, mantendo os dígitos já digitados
        If Not DirectCast(sender, RadioButton).Checked Then Exit Sub
        ' rdCPF.Checked chooses the layout: True gives CPF and False gives CNPJ.
        TrocarMascaraCpfCnpj(txtCpfCnpj, rdCPF.Checked)
    End Sub

    Private Sub btnSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvar.Click
        ' No assigned edit positions means no digits were typed, so an empty string is stored
        ' instead of the mask's prompts and literals.
        Dim cpfVazio As Boolean = txtCpfCnpj.MaskedTextProvider.AssignedEditPositionCount = 0

        Dim strSQL As String
        ' @IdOwner is added below in both cases, but only the UPDATE uses it.
        If idOwner <= 0 Then
            strSQL = "INSERT INTO Owner (NomeOwner, EndOwner, TelOwner, CnpjOwner, CidadeOwner) VALUES (@Nome, @Endereco, @Telefone, @Cnpj, @Cidade)"
        Else
            strSQL = "UPDATE Owner SET NomeOwner=@Nome, EndOwner=@Endereco, TelOwner=@Telefone, CnpjOwner=@Cnpj, CidadeOwner=@Cidade WHERE IdOwner=@IdOwner"
        End If
        Dim cmd As New FbCommand(strSQL, myConexaoF)
        cmd.Parameters.Add("@Nome", FbDbType.VarChar, 50).Value = Trim(txtNome.Text)
        cmd.Parameters.Add("@Endereco", FbDbType.VarChar, 50).Value = Trim(txtEndereco.Text)
        cmd.Parameters.Add("@Telefone", FbDbType.VarChar, 30).Value = Trim(txtTelefone.Text)
        ' The masked text is stored with its literals and is not trimmed. A CNPJ layout is 18
        ' characters, which fits this size.
        cmd.Parameters.Add("@Cnpj", FbDbType.VarChar, 18).Value = IIf(cpfVazio, "", txtCpfCnpj.Text)
        cmd.Parameters.Add("@Cidade", FbDbType.VarChar, 50).Value = Trim(txtCidade.Text)
        cmd.Parameters.Add("@IdOwner", FbDbType.Integer).Value = idOwner
        Try
            ' Finally closes the connection on every path, including the Exit Sub in Catch.
            myConexaoF.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados. O sistema retornou: " + vbCrLf + ex.Message, MsgBoxStyle.Critical, "ERRO...")
            Exit Sub
        Finally
            myConexaoF.Close()
        End Try

        ' After the reload, row 0's id is adopted, so a second save following a first insert
        ' updates that row instead of inserting again.
        PreencherEmpresa()
        If dSetOwner.Tables.Count > 0 AndAlso dSetOwner.Tables(0).Rows.Count > 0 Then idOwner = Convert.ToInt32(dSetOwner.Tables(0).Rows(0)(0))
        MsgBox("Dados da Igreja salvos com sucesso!", MsgBoxStyle.Information, "Gravado...")
    End Sub

    Private Sub btnFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechar.Click
        Me.Close()
    End Sub
End Class
