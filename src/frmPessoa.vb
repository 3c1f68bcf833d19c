Option Compare Text
Imports FirebirdSql.Data.FirebirdClient

''' <summary>
''' Register of people (PessoaF/J): list, add, edit and delete rows of Pessoa. dSetPessoa is
''' refilled after each change, so Gerenciar and the book see it.
''' </summary>
Public Class frmPessoa

    ''' <summary>
    ''' While True, the TextChanged handler does not mark the form as changed, so code filling the
    ''' fields does not enable Salvar.
    ''' </summary>
    Dim formLoading As Boolean = True                 'auxiliar para controle interno

    'ROTINAS InIcIaIS ....
    Private Sub frmPessoa_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The types are loaded before the grid so the combo has values when a row is shown; the
        ' form assumes this dataset has a table.
        Preencher_dSetTipo()
        cmbTipo.DataSource = dSetTipo.Tables(0)
        cmbTipo.DisplayMember = "NOMETIPO"
        cmbTipo.ValueMember = "IDTIPO"
        RecarregarGrid()
        ' Leaves an empty form in insert mode with Salvar disabled.
        btnNovo.PerformClick()
    End Sub

    Private Sub frmPessoa_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' btnSalvar.Enabled serves as the unsaved-changes flag, as in frmEvento.
        If Me.btnSalvar.Enabled Then
            Dim caixa As MsgBoxResult = MsgBox("As alterações  NÃO salvas serão perdidas." & vbNewLine & "Sair assim mesmo...??", _
                                  MsgBoxStyle.YesNo, "Salvar alterações...")
            ' Answering No cancels the close and returns to the name field.
            If caixa = MsgBoxResult.No Then
                e.Cancel = True
                Me.txtNomePessoa.Focus()
                Exit Sub
            End If
        End If
        ' The form is disposed on close, so the next use of the default instance builds a new form
        ' and runs Load again.
        Me.Dispose()
    End Sub

    Private Sub RecarregarGrid()
        formLoading = True
        ' The shared dSetPessoa is refilled, so the other forms that bind to it see the change.
        Preencher_dSetPessoa()
        dgvPessoa.DataSource = dSetPessoa.Tables(0)
        Dim titulos() As String = {"ID", "TIPO", "NOME", "ENDEREÇO", "TELEFONE", "CPF/CNPJ", "COMENTÁRIO", "DIA", "VALOR", "NASCIMENTO"}
        ' Titles are given by column position and only to columns that exist: with 8 columns the
        ' last two titles go unused.
        For i As Integer = 0 To Math.Min(titulos.Length, dgvPessoa.Columns.Count) - 1
            dgvPessoa.Columns(i).HeaderText = titulos(i)
        Next
        ' Column 1 holds the type id, which cmbTipo shows instead.
        dgvPessoa.Columns(1).Visible = False
        dgvPessoa.ClearSelection()
        formLoading = False
    End Sub

    'ROTINAS DE SUPORTE ...
    Private Sub txtNomePessoa_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtNomePessoa.TextChanged, txtEndPessoa.TextChanged, txtTelefone.TextChanged, txtComentario.TextChanged,
        txtCpfCnpj.TextChanged, txtNascimento.TextChanged, txtDia.TextChanged, txtValor.TextChanged, cmbTipo.SelectedIndexChanged
        If formLoading Then Exit Sub
        ' Any edit enables Salvar, which also serves as the unsaved-changes flag in
        ' frmPessoa_FormClosing.
        btnSalvar.Enabled = True
    End Sub

    Private Sub rdCPF_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdCnpj.CheckedChanged, rdCPF.CheckedChanged
        ''Seleciona o tipo de máscara para CPF ou CNPJ, mantendo os dígitos já digitados
        If Not DirectCast(sender, RadioButton).Checked Then Exit Sub
        TrocarMascaraCpfCnpj(txtCpfCnpj, rdCPF.Checked)
    End Sub

    Private Sub btnNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNovo.Click
        formLoading = True
        ' The shared id -1 makes the next save an INSERT.
        intIdPessoa = -1
        If cmbTipo.Items.Count > 0 Then cmbTipo.SelectedIndex = 0
        txtNomePessoa.Text = ""
        txtEndPessoa.Text = ""
        txtTelefone.Text = ""
        txtComentario.Text = ""
        ' Resets the CPF mask before the field is cleared.
        rdCPF.Checked = True
        txtCpfCnpj.Text = ""
        txtNascimento.Text = ""
        txtDia.Text = ""
        txtValor.Text = "0,00"
        dgvPessoa.ClearSelection()
        btnSalvar.Enabled = False
        btnExcluir.Enabled = False
        txtNomePessoa.Focus()
        formLoading = False
    End Sub

    Private Sub dgvPessoa_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvPessoa.SelectionChanged
        If formLoading Or dgvPessoa.CurrentRow Is Nothing Then Exit Sub
        If Not dgvPessoa.CurrentRow.Selected Then Exit Sub
        formLoading = True
        ' Reads the row by column position, in the order of the titles set in RecarregarGrid.
        Dim r As DataRowView = DirectCast(dgvPessoa.CurrentRow.DataBoundItem, DataRowView)
        intIdPessoa = Convert.ToInt32(r(0))
        ' The type is looked up by person id rather than read from the hidden column.
        cmbTipo.SelectedValue = Get_IdTipo_em_tablePessoa(intIdPessoa)
        txtNomePessoa.Text = Convert.ToString(r(2))
        txtEndPessoa.Text = Convert.ToString(r(3))
        txtTelefone.Text = Convert.ToString(r(4))
        Dim cpf As String = Convert.ToString(r(5))
        ' An 18-character value is a formatted CNPJ (14 for a CPF); the radio is set before the
        ' text so the mask fits the digits.
        If cpf.Length = 18 Then rdCnpj.Checked = True Else rdCPF.Checked = True
        txtCpfCnpj.Text = cpf
        txtComentario.Text = Convert.ToString(r(6))
        txtDia.Text = Convert.ToString(r(7))
        ' NULL fields are shown as 0,00 and as an empty date.
        txtValor.Text = If(r(8) Is DBNull.Value, "0,00", Format(r(8), "###,###,##0.00"))
        txtNascimento.Text = If(r(9) Is DBNull.Value, "", Format(r(9), "dd/MM/yyyy"))
        ' Salvar starts disabled because the fields match the stored row.
        btnSalvar.Enabled = False
        btnExcluir.Enabled = True
        formLoading = False
    End Sub

    Private Sub btnSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvar.Click
        If Trim(txtNomePessoa.Text).Length = 0 Then
            MsgBox("Preencher Nome.", MsgBoxStyle.Information, "Preencher Nome")
            txtNomePessoa.Focus()
            Exit Sub
        End If

        Dim decValor As Decimal = 0
        ' An empty value is accepted and saved as 0.
        If Trim(txtValor.Text) <> "" AndAlso Not Decimal.TryParse(txtValor.Text, decValor) Then
            MsgBox("Corrija o valor.", MsgBoxStyle.Information, "Corrigir valor...")
            txtValor.Focus()
            Exit Sub
        End If

        Dim nascimento As Object = DBNull.Value
        Dim localDate As DateTime
        ' An empty or unreadable birth date is saved as NULL; only a date in the future is
        ' rejected.
        If DateTime.TryParse(txtNascimento.Text, localDate) Then
            If localDate > Now Then
                MsgBox("Corrigir Nascimento.", MsgBoxStyle.Information, "Corrigir data...")
                txtNascimento.Focus()
                Exit Sub
            End If
            nascimento = localDate
        End If

        Dim intDia As Integer = 0
        ' An unreadable day becomes 0, and it and any negative day are stored as empty text below;
        ' only days above 31 are rejected.
        Integer.TryParse(txtDia.Text, intDia)
        If intDia > 31 Then
            MsgBox("Corrigir Dia do Pagamento.", MsgBoxStyle.Information, "Corrigir dia...")
            txtDia.Focus()
            Exit Sub
        End If

        ' An empty CPF/CNPJ is stored as an empty text, never as the mask's prompts.
        Dim cpfVazio As Boolean = txtCpfCnpj.MaskedTextProvider.AssignedEditPositionCount = 0
        Dim cpfcnpj As String = IIf(cpfVazio, "", txtCpfCnpj.Text)
        ' A search result other than -1 stops the save.
        If Not cpfVazio AndAlso VerificarSeExisteCpf(cpfcnpj) <> -1 Then
            txtCpfCnpj.Focus()
            Exit Sub
        End If

        Dim strSQL As String
        ' New people need the licence check; editing an existing one does not.
        If intIdPessoa <= 0 Then
            'Cadastrar: conta na licença de teste
            If Not Verificar_PermitirOperacao_Anual_Simplificado(2) Then Exit Sub
            strSQL = "INSERT INTO Pessoa (IdTipo, NomePessoa, EndPessoa, TelPessoa, CpfCnpj, ComentarioPessoa, DiaPagamento, Valor, Nascimento) " & _
                     "VALUES (@IdTipo, @NomePessoa, @EndPessoa, @TelPessoa, @CpfCnpj, @ComentarioPessoa, @DiaPagamento, @Valor, @Nascimento)"
        Else
            strSQL = "UPDATE Pessoa SET IdTipo=@IdTipo, NomePessoa=@NomePessoa, EndPessoa=@EndPessoa, TelPessoa=@TelPessoa, CpfCnpj=@CpfCnpj, " & _
                     "ComentarioPessoa=@ComentarioPessoa, DiaPagamento=@DiaPagamento, Valor=@Valor, Nascimento=@Nascimento WHERE IdPessoa=@IdPessoa"
        End If
        Dim cmd As New FbCommand(strSQL, myConexaoF)
        cmd.Parameters.Add("@IdTipo", FbDbType.Integer).Value = cmbTipo.SelectedValue
        cmd.Parameters.Add("@NomePessoa", FbDbType.VarChar, 30).Value = Trim(txtNomePessoa.Text)
        cmd.Parameters.Add("@EndPessoa", FbDbType.VarChar, 50).Value = Trim(txtEndPessoa.Text)
        cmd.Parameters.Add("@TelPessoa", FbDbType.VarChar, 30).Value = Trim(txtTelefone.Text)
        cmd.Parameters.Add("@CpfCnpj", FbDbType.VarChar, 18).Value = cpfcnpj
        cmd.Parameters.Add("@ComentarioPessoa", FbDbType.VarChar, 50).Value = Trim(txtComentario.Text)
        cmd.Parameters.Add("@DiaPagamento", FbDbType.VarChar, 2).Value = IIf(intDia > 0, intDia.ToString, "")
        cmd.Parameters.Add("@Valor", FbDbType.Numeric).Value = decValor
        cmd.Parameters.Add("@Nascimento", FbDbType.Date).Value = nascimento
        ' Only the UPDATE uses the id.
        cmd.Parameters.Add("@IdPessoa", FbDbType.Integer).Value = intIdPessoa
        Try
            myConexaoF.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados. O sistema retornou: " + vbCrLf + ex.Message, MsgBoxStyle.Critical, "ERRO...")
            Exit Sub
        Finally
            myConexaoF.Close()
        End Try

        MsgBox("PessoaF/J salva com sucesso!", MsgBoxStyle.Information, "Gravado...")
        ' Reloads the shared list and the grid, then clears the form for the next entry.
        RecarregarGrid()
        btnNovo.PerformClick()
    End Sub

    Private Sub btnExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcluir.Click
        ' Nothing loaded, so there is nothing to delete.
        If intIdPessoa <= 0 Then
            btnExcluir.Enabled = False
            Exit Sub
        End If
        Dim retorno As MsgBoxResult = MsgBox("A PessoaF/J selecionada será excluída!", vbQuestion + vbOKCancel + vbDefaultButton2, "Confirmar...")
        ' Cancel is the default button, so pressing Enter does not delete.
        If retorno = MsgBoxResult.Cancel Then Exit Sub

        Dim cmd As New FbCommand("DELETE FROM Pessoa WHERE IdPessoa = @IdPessoa", myConexaoF)
        cmd.Parameters.Add("@IdPessoa", FbDbType.Integer).Value = intIdPessoa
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
