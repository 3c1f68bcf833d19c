' Manages the person-detail fields and the movement panels of this form. The Enter-key chain and
' the CPF/CNPJ mask switch lead to SalvarPessoaSelecionada, which writes the edited person back
' with a parameterized UPDATE on the shared Firebird connection. Selecting a row in the movement
' grid loads its ids into the form's row-selection fields and fills either the entry panel or the
' exit panel. The radio buttons and New buttons reset a panel and set idES_rowSel_dgvUmDiz to -1.
' Every programmatic ClearSelection or DataSource change is wrapped in formLoading = True/False so
' that SelectionChanged ignores it. Option Compare Text makes the = comparisons on control names
' and on EntSai case-insensitive.
Option Compare Text
Imports FirebirdSql.Data.FirebirdClient
Partial Public Class frmGerenciarFull
    Inherits System.Windows.Forms.Form

#Region "variáveis Globais"
#End Region

    ''' <summary>
    ''' Shared by the payment-day and value boxes, so any edit to either one, including a text set
    ''' from code, enables the save button.
    ''' </summary>
    Private Sub txtDia_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDia.TextChanged, txtValor.TextChanged
        btnAlterar.Enabled = True
    End Sub

    ''' <summary>
    ''' Start of an Enter-key chain through the fields: name, then address, phone, comment, birth
    ''' date, CPF/CNPJ and finally the save button.
    ''' </summary>
    Private Sub txtNome_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNomePessoa.KeyDown
        'Se a tecla apertada for ENTER, passar o foco para próximo controle
        If e.KeyCode = Keys.Enter Then
            txtEndPessoa.Focus()
        End If
    End Sub

    Private Sub txtEndPessoa_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEndPessoa.KeyDown
        'Se a tecla apertada for ENTER, passar o foco para próximo controle
        If e.KeyCode = Keys.Enter Then
            txtTelefone.Focus()
        End If
    End Sub

    Private Sub txtTelefone_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTelefone.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtComentario.Focus()
        End If
    End Sub

    Private Sub txtComentario_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtComentario.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtNascimento.Focus()
        End If
    End Sub

    Private Sub txtNascimento_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNascimento.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtCpfCnpj.Focus()
        End If
    End Sub

    Private Sub txtCpfCnpj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCpfCnpj.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnAlterar.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Both radio buttons raise this handler on every switch, one for becoming unchecked and one
    ''' for becoming checked. Only the call whose sender is checked changes the mask. String.Equals
    ''' compares by ordinal, so Option Compare Text does not apply to the name test here.
    ''' </summary>
    Private Sub rdCPF_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdCnpj.CheckedChanged, rdCPF.CheckedChanged
        ''Seleciona o tipo de máscara para CPF ou CNPJ
        txtCpfCnpj.TextMaskFormat = MaskFormat.ExcludePromptAndLiterals
        ' Read while TextMaskFormat excludes prompts and literals, so only the typed digits
        ' survive the mask change. For example, "111,222,333-44" is read as "11122233344".
        Dim strTexto As String = txtCpfCnpj.Text
        If DirectCast(sender, RadioButton).Checked Then
            If DirectCast(sender, RadioButton).Name.Equals("rdCPF") Then
                txtCpfCnpj.Mask = "000,000,000-00"

            Else
                txtCpfCnpj.Mask = "00,000,000/0000-00"
            End If
        End If
        ' Literals are included again before the text is reassigned, so later reads of Text, such
        ' as the UPDATE parameter, carry the separators of the new mask.
        txtCpfCnpj.TextMaskFormat = MaskFormat.IncludePromptAndLiterals
        txtCpfCnpj.Text = strTexto
    End Sub

    ''' <summary>
    ''' Returns True only when the user confirms and exactly one row with IdPessoa = IdPessoaX is
    ''' updated. It returns False when the user declines, when zero or several rows match, or when
    ''' the database call throws, in which case it also shows the error text.
    ''' </summary>
    Public Function SalvarPessoaSelecionada(ByVal IdPessoaX As Integer) As Boolean
        Dim resposta As MsgBoxResult = MsgBox("O cadastro SELECIONADO será MODIFICADO." + vbCrLf + "Confirma??", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Modificar cadastro...")
        If resposta = MsgBoxResult.No Then
            Return False
        End If

        Dim strSQL As String = "UPDATE Pessoa " & _
                   "SET  NomePessoa=@NomePessoa, EndPessoa=@EndPessoa, TelPessoa=@TelPessoa, CpfCnpj=@CpfCnpj, ComentarioPessoa=@ComentarioPessoa, DiaPagamento=@DiaPagamento, Valor=@Valor, Nascimento=@Nascimento " & _
                    "WHERE IdPessoa=@IdPessoa"

        Dim cmd As New FbCommand(strSQL, myConexaoF)
        cmd.Parameters.Add("@NomePessoa", FbDbType.VarChar, 30).Value = Trim(txtNomePessoa.Text)
        cmd.Parameters.Add("@EndPessoa", FbDbType.VarChar, 50).Value = Trim(txtEndPessoa.Text)
        cmd.Parameters.Add("@TelPessoa", FbDbType.VarChar, 30).Value = Trim(txtTelefone.Text)
        ' A CNPJ with literals is 18 characters, for example 00,000,000/0000-00, which matches
        ' this size. A CPF with literals is 14. An empty box is stored empty, not as its prompts.
        cmd.Parameters.Add("@CpfCnpj", FbDbType.VarChar, 18).Value = IIf(txtCpfCnpj.MaskedTextProvider.AssignedEditPositionCount = 0, "", Trim(txtCpfCnpj.Text))
        cmd.Parameters.Add("@ComentarioPessoa", FbDbType.VarChar, 50).Value = Trim(txtComentario.Text)
        ' The day is stored as text of at most two characters, taken from the box without any
        ' numeric check.
        cmd.Parameters.Add("@DiaPagamento", FbDbType.VarChar, 2).Value = Trim(txtDia.Text)
        Try
            cmd.Parameters.Add("@Valor", FbDbType.Numeric).Value = Convert.ToDecimal(txtValor.Text)
        Catch ex As Exception
            ' Add has already run when the conversion throws, so the parameter is set, not added again.
            cmd.Parameters("@Valor").Value = DBNull.Value
        End Try
        Try
            ' A birth date that Convert.ToDateTime cannot parse, including an empty box, is stored
            ' as NULL by the same pattern as the value above.
            cmd.Parameters.Add("@Nascimento", FbDbType.Date).Value = Convert.ToDateTime(txtNascimento.Text)
        Catch ex As Exception
            cmd.Parameters("@Nascimento").Value = DBNull.Value
        End Try
        cmd.Parameters.Add("@IdPessoa", FbDbType.Numeric).Value = IdPessoaX

        ' The connection string is set again before each open, so this method does not depend on
        ' how the shared connection was last configured.
        myConexaoF.ConnectionString = strConexaoF
        Try
            myConexaoF.Open()


            Dim result As Integer = cmd.ExecuteNonQuery()
            ' Any count other than one, for example 0 when the id no longer exists, counts as a
            ' failure. The Finally block still closes the connection on this early return.
            If result <> 1 Then
                Return False
            End If
        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados. O sistema retornou: " + vbCrLf + ex.Message, MsgBoxStyle.Critical, "ERRO...")
            Return False
        Finally
            myConexaoF.Close()
            Cursor.Current = Cursors.Default
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Only runs when the grid has rows, because it indexes columns 0 to 8 by position. Visible
    ''' widths are fractions of the grid width: 0.12, 0.18, 0.30, 0.15, 0.15 and 0.05, which add up
    ''' to 0.95. For an 800-pixel grid they give 96, 144, 240, 120, 120 and 40 pixels.
    ''' </summary>
    Private Sub Configurar_dgvUmDizimista()
        If dgvUmDizimista.Rows.Count <= 0 Then Exit Sub
        dgvUmDizimista.AlternatingRowsDefaultCellStyle.BackColor = Color.WhiteSmoke
        With dgvUmDizimista.Columns(0)
            .HeaderText = "DIA "
            .Width = CType(0.12 * dgvUmDizimista.Width, Integer)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        With dgvUmDizimista.Columns(1)
            .HeaderText = "HISTÓRICO "
            .Width = CType(0.18 * dgvUmDizimista.Width, Integer)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With
        With dgvUmDizimista.Columns(2)
            .HeaderText = "HISTÓR.COMPLEMENTAR"
            .Width = CType(0.3 * dgvUmDizimista.Width, Integer)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With
        With dgvUmDizimista.Columns(3)
            .HeaderText = "VALOR"
            .Width = CType(0.15 * dgvUmDizimista.Width, Integer)
            ' The FormattedValue read in SelectionChanged uses this format, so the value boxes
            ' receive grouped text with two decimals in the current culture.
            .DefaultCellStyle.Format = "###,###,##0.00"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        With dgvUmDizimista.Columns(4)
            .HeaderText = "ENTR/SAÍDA "
            .Width = CType(0.15 * dgvUmDizimista.Width, Integer)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        With dgvUmDizimista.Columns(5)
            .HeaderText = "QUANTIDADE"
            .Width = CType(0.05 * dgvUmDizimista.Width, Integer)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With
        dgvUmDizimista.Columns(6).Visible = False
        dgvUmDizimista.Columns(7).Visible = False
        dgvUmDizimista.Columns(8).Visible = False
    End Sub

    ''' <summary>
    ''' Widths are recomputed from the grid's current width each time the form resizes.
    ''' </summary>
    Private Sub frmGerenciarFull_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Configurar_dgvUmDizimista()
    End Sub

    Private Sub rbEntrada_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbEntrada.CheckedChanged

    End Sub

    ''' <summary>
    ''' Handles both radio buttons. If the clicked button is not already checked, it unchecks every
    ''' RadioButton in the same parent container and then checks the clicked one.
    ''' </summary>
    Private Sub rbEntrada_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbSaida.Click, rbEntrada.Click
        Dim rd As RadioButton = DirectCast(sender, RadioButton)
        If Not rd.Checked Then
            Dim ctrl As Control
            For Each ctrl In rd.Parent.Controls
                If TypeOf ctrl Is RadioButton Then
                    DirectCast(ctrl, RadioButton).Checked = False
                End If
            Next
            rd.Checked = True
        End If
        If rd.Name = "rbEntrada" Then
            MostrarPanelEntrada()
            ' The guard keeps SelectionChanged from reacting to the cleared selection. The Limpar
            ' call that follows then resets the selected id to -1 and the panel fields.
            formLoading = True
            Me.dgvUmDizimista.ClearSelection()
            formLoading = False
            LimparPanelEntrada()
        ElseIf rd.Name = "rbSaida" Then
            MostrarPanelSaida()
            formLoading = True
            Me.dgvUmDizimista.ClearSelection()
            formLoading = False
            LimparPanelSaida()
        End If
    End Sub

    ''' <summary>
    ''' Fills the edit panel that matches the selected row. It returns at once while formLoading is
    ''' set, and records -1 when there is no current row.
    ''' </summary>
    Private Sub dgvUmDizimista_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvUmDizimista.SelectionChanged
        If formLoading Then Return

        If dgvUmDizimista.CurrentRow Is Nothing Then
            idES_rowSel_dgvUmDiz = -1
            Return
        End If

        Dim idx As Integer = dgvUmDizimista.CurrentRow.Index
        ' The three ids are read by column name, not by position, so they are stored even when the
        ' EntSai check below returns early.
        idES_rowSel_dgvUmDiz = Convert.ToInt32(dgvUmDizimista.Rows(idx).Cells("IdES").Value)
        idSaldo_rowSel_dgvUmDiz = Convert.ToInt32(dgvUmDizimista.Rows(idx).Cells("IdSaldo").Value)
        idHistorico_rowSel_dgvUmDiz = Convert.ToInt32(dgvUmDizimista.Rows(idx).Cells("IdHistorico").Value)

        Dim strEntSai As String = Trim(dgvUmDizimista.Rows(idx).Cells("EntSai").Value.ToString())
        ' Mostrar shows the "new" label and the code hides it right afterwards. Swapping this
        ' order would leave the label visible for an existing row.
        If strEntSai = "Entrada" Then
            MostrarPanelEntrada()

            btnExcluirE.Enabled = True
            btnReciboE.Enabled = True

            lblNovaEntrada.Visible = False
        ElseIf strEntSai = "Saida" Then
            MostrarPanelSaida()

            btnExcluirS.Enabled = True
            btnReciboS.Enabled = True

            lblNovaSaida.Visible = False

        Else
            ' When a row is neither "Entrada" nor "Saida" (case-insensitive), the ids are updated
            ' but no panel is shown or filled.
            Return
        End If

        If strEntSai = "Entrada" Then
            Dim strHist As String = dgvUmDizimista.Rows(idx).Cells("HistoricoES").Value.ToString
            cmbHistoricoE.Text = Trim(strHist)
            txtHistoricoEC.Text = Trim(dgvUmDizimista.Rows(idx).Cells("HistoricoComplementar").Value.ToString)
            txtQuantidadeE.Text = Trim(dgvUmDizimista.Rows(idx).Cells("Quantidade").Value.ToString)
            ' A blank quantity in the row is shown as 1, the same default that the Limpar and Nova
            ' methods use.
            If txtQuantidadeE.Text = "" Then txtQuantidadeE.Text = "1"
            txtValorE.Text = dgvUmDizimista.Rows(idx).Cells("ValorES").FormattedValue.ToString

        ElseIf strEntSai = "Saida" Then
            Dim strHist As String = dgvUmDizimista.Rows(idx).Cells("HistoricoES").Value.ToString
            cmbHistoricoS.Text = Trim(strHist)
            txtHistoricoSC.Text = Trim(dgvUmDizimista.Rows(idx).Cells("HistoricoComplementar").Value.ToString)
            txtQuantidadeS.Text = Trim(dgvUmDizimista.Rows(idx).Cells("Quantidade").Value.ToString)
            If txtQuantidadeS.Text = "" Then txtQuantidadeS.Text = "1"
            txtValorS.Text = dgvUmDizimista.Rows(idx).Cells("ValorES").FormattedValue.ToString
        End If

        ' The panel's save button is disabled right after loading, because the fields still match
        ' the stored row.
        If strEntSai = "Entrada" Then
            btnSalvarE.Enabled = False
        ElseIf strEntSai = "Saida" Then
            btnSalvarS.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Enables the detail and edit containers and shows only the entry sub-panel with its "new"
    ''' label. It also sets the radio buttons to match, which also covers calls made from grid
    ''' selection.
    ''' </summary>
    Private Sub MostrarPanelEntrada()
        pnlDetalhes.Enabled = True
        pnlEditar.Enabled = True
        pnlEditarE.Visible = True
        pnlEditarE.Enabled = True
        lblNovaEntrada.Visible = True

        pnlEditarS.Visible = False

        rbEntrada.Checked = True
        rbSaida.Checked = False
    End Sub

    Private Sub MostrarPanelSaida()
        pnlDetalhes.Enabled = True
        pnlEditar.Enabled = True

        pnlEditarS.Visible = True
        pnlEditarS.Enabled = True
        lblNovaSaida.Visible = True

        pnlEditarE.Visible = False

        rbEntrada.Checked = False
        rbSaida.Checked = True
    End Sub

    ''' <summary>
    ''' Resets the entry panel to a new-record state. The -1 id makes the delete handler do nothing
    ''' until another row is selected.
    ''' </summary>
    Private Sub LimparPanelEntrada()
        idES_rowSel_dgvUmDiz = -1
        If cmbHistoricoE.Items.Count > 0 Then cmbHistoricoE.SelectedIndex = 0
        txtHistoricoEC.Text = String.Empty
        txtQuantidadeE.Text = "1"
        txtValorE.Text = "0,00"

        btnReciboE.Enabled = False
        btnExcluirE.Enabled = False
        btnSalvarE.Enabled = False
    End Sub

    Private Sub LimparPanelSaida()
        idES_rowSel_dgvUmDiz = -1
        If cmbHistoricoS.Items.Count > 0 Then cmbHistoricoS.SelectedIndex = 0
        txtHistoricoSC.Text = String.Empty
        txtQuantidadeS.Text = "1"
        txtValorS.Text = "0,00"

        btnReciboS.Enabled = False
        btnExcluirS.Enabled = False
        btnSalvarS.Enabled = False
    End Sub

    Private Sub btnNovaS_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNovaS.Click
        ConfigurarNovaSaida()
    End Sub

    ''' <summary>
    ''' Like LimparPanelSaida, but it also clears the grid selection behind the formLoading guard
    ''' and moves focus to the history combo. It does not switch the visible panel.
    ''' </summary>
    Private Sub ConfigurarNovaSaida()
        idES_rowSel_dgvUmDiz = -1
        lblNovaSaida.Visible = True
        btnSalvarS.Enabled = False
        btnExcluirS.Enabled = False
        btnReciboS.Enabled = False
        btnNovaS.Enabled = True

        txtHistoricoSC.Text = ""
        txtQuantidadeS.Text = "1"
        txtValorS.Text = "0,00"

        formLoading = True
        Me.dgvUmDizimista.ClearSelection()
        formLoading = False

        If Me.cmbHistoricoS.Items.Count > 0 Then Me.cmbHistoricoS.SelectedIndex = 0
        cmbHistoricoS.Focus()
    End Sub

    Private Sub ConfigurarNovaEntrada()
        idES_rowSel_dgvUmDiz = -1
        lblNovaEntrada.Visible = True
        btnSalvarE.Enabled = False
        btnExcluirE.Enabled = False
        btnReciboE.Enabled = False
        btnNovaE.Enabled = True

        txtHistoricoEC.Text = ""
        txtQuantidadeE.Text = "1"
        txtValorE.Text = "0,00"

        formLoading = True
        Me.dgvUmDizimista.ClearSelection()
        formLoading = False

        If Me.cmbHistoricoE.Items.Count > 0 Then Me.cmbHistoricoE.SelectedIndex = 0
        cmbHistoricoE.Focus()
    End Sub

    Private Sub btnNovaE_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNovaE.Click
        Me.ConfigurarNovaEntrada()
    End Sub

    ''' <summary>
    ''' Both delete buttons share this handler and delete the row whose id the grid selection last
    ''' stored. DefaultButton2 makes Cancel the default answer in the confirmation.
    ''' </summary>
    Private Sub btnExcluirS_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExcluirE.Click, btnExcluirS.Click
        Dim resposta As MsgBoxResult = MsgBox("O movimento selecionado será excluído." + vbCrLf + "Confirma exclusão??", MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question)
        If resposta = vbCancel Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        ' A missing selection (-1) exits quietly after the wait cursor is restored.
        If idES_rowSel_dgvUmDiz <= 0 Then
            Me.Cursor = Cursors.Default
            Return
        End If

        Dim strSQL As String = "Delete   FROM "
        ' The table name comes from strEntradaSaidaVersao and is joined into the text, because
        ' only values such as @IdES can be passed as parameters.
        strSQL += strEntradaSaidaVersao
        strSQL += " WHERE IdES=@IdES"

        Dim cmd As New FbCommand(strSQL, myConexaoF)
        cmd.Parameters.Add("@IdES", FbDbType.Integer).Value = idES_rowSel_dgvUmDiz
        Try
            myConexaoF.Open()
            Dim result As Integer = cmd.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox("Não foi possível excluir o movimento." + vbCrLf + "O sistema retornou-ExcluirS-dgvUmDizimista-:  " + vbCrLf + ex.Message, MsgBoxStyle.Information, "Erro...")
            Me.Cursor = Cursors.Default
            ' Exit Sub inside Try still runs Finally, so the connection is closed. The balance
            ' recalculation and grid refresh below are skipped.
            Exit Sub
        Finally
            myConexaoF.Close()
        End Try

        ' Balances on the main form are recomputed and written back after the delete, before this
        ' form reloads its own data.
        My.Forms.frmMainFlow.RecalcularTodosSaldos()
        My.Forms.frmMainFlow.UpdateSaldo_com_dSetSaldo()

        Me.Cursor = Cursors.Default

        Call Update_PanelTipo()
        Me.lblSumEntradaDiz.Text = "0,00"
        Me.lblSumSaidaDiz.Text = "0,00"
        formLoading = True
        ' Detaching the data source under formLoading keeps SelectionChanged from firing while the
        ' grid is emptied and the dataset is refilled.
        Me.dgvUmDizimista.DataSource = Nothing
        formLoading = False

        Call Preencher_Movimento_UmDizimista()
        formLoading = True
        Me.dgvUmDizimista.DataSource = dSetMovimento_UmDizimista.Tables(0)

        ' The header, width and format settings are applied again to the rebound columns. Clearing
        ' the selection while still guarded leaves both panels with no selection.
        Configurar_dgvUmDizimista()
        Me.dgvUmDizimista.ClearSelection()
        formLoading = False

        LimparPanelEntrada()
        LimparPanelSaida()

        MsgBox("Movimento excluído com sucesso!", MsgBoxStyle.Information, "Excluído...")
    End Sub

End Class
