' Drives a person-management screen that filters people by type, fills the person combo and shows
' the chosen person's details and movement grid. Loading fills the type, entry/exit, person and
' history data first, then shows all people. A type choice narrows dSetPessoa into
' dSetPessoa_Gerenciar, which refills cmbPessoa, and a person choice fills the detail fields and
' binds that person's movements. The formLoading flag holds back the rbTodas and cmbPessoa
' handlers while loading or rebinding. intIdTipo set to -1 stands for "all types".
Imports FirebirdSql.Data.FirebirdClient

Partial Public Class frmGerenciarFull
    Inherits System.Windows.Forms.Form

    Private Sub frmGerenciarFull_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Order matters: dSetTipo must be filled before cmbTipo is built, and dSetPessoa before
    ''' ComboTipoSelecionado(-1) copies it. formLoading is only cleared on the last line, so
    ''' handlers fired by these fills return early.
    ''' </summary>
    Private Sub frmGerenciarFull_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' manter para evitar disparar Event cmbPessoa_SelectedIndexChanged 
        pnlDetalhes.Enabled = False

        pnlDetalhes.Visible = True
        pnlDetalhes.Dock = DockStyle.Fill

        'CARREGAR APENAS OS TOP COMBO TIPO 
        Preencher_dSetTipo()
        Dim i, j As Integer
        If cmbTipo.Items.Count > 0 Then cmbTipo.Items.Clear()
        ' Item i in cmbTipo is row i of dSetTipo (column 1 is the name shown), and
        ' cmbTipo_SelectedIndexChanged relies on this to read the id from column 0.
        For idTipo As Integer = 0 To dSetTipo.Tables(0).Rows.Count - 1
            cmbTipo.Items.Add(dSetTipo.Tables(0).Rows(idTipo).Item(1))
        Next

        'CARREGAR DSET  E e  S
        PreencherDSetES()

        'CARREGAR APENAS OS TOP COMBO PESSOA
        Preencher_dSetPessoa()

        'setar as PESSOAS FISICAS E JURI
        intIdTipo = -1
        lblTipo.Text = "Todas as PessoasF/J"

        ' -1 copies every person row, so the person combo starts with the full list.
        ComboTipoSelecionado(-1)

        'RB TODAS jÁ E' CHECKED por padrao
        Update_PanelTipo()

        'CARREGAR APENAS OS TOP COMBO HISTORICOS
        If dSetHistoricoE.Tables.Count <= 0 Then Preencher_dSetHistoricoE()
        ' The history datasets are only queried when they hold no table yet, so reopening reuses
        ' data already loaded; column 2 gives the trimmed text shown.
        If dSetHistoricoS.Tables.Count <= 0 Then Preencher_dSetHistoricoS()
        Dim strHistorico As String
        cmbHistoricoE.Items.Clear()
        cmbHistoricoS.Items.Clear()
        For j = 0 To dSetHistoricoE.Tables(0).Rows.Count - 1
            strHistorico = Trim(Convert.ToString(dSetHistoricoE.Tables(0).Rows(j).Item(2)))
            cmbHistoricoE.Items.Add(strHistorico)
        Next
        For i = 0 To dSetHistoricoS.Tables(0).Rows.Count - 1
            strHistorico = Trim(Convert.ToString(dSetHistoricoS.Tables(0).Rows(i).Item(2)))
            cmbHistoricoS.Items.Add(strHistorico)
        Next

        ' From here on, rbTodas_CheckedChanged and cmbPessoa_SelectedIndexChanged do their work.
        formLoading = False
    End Sub

    ''' <summary>
    ''' Rebuilds dSetPessoa_Gerenciar from dSetPessoa and refills cmbPessoa from column 2, so combo
    ''' index n always matches table row n. With -1 the whole dataset is copied. Otherwise only rows
    ''' whose column 1 equals idTipoX are kept. For example, with five people of whom two have type
    ''' 3, passing 3 leaves a two-row table and two combo names.
    ''' </summary>
    Private Sub ComboTipoSelecionado(ByVal idTipoX As Integer)

        Dim row As Integer

        ' verificar se é para FISICA/JURIDICO 
        If idTipoX = -1 Then
            If dSetPessoa_Gerenciar.Tables.Count > 0 Then dSetPessoa_Gerenciar.Clear()
            dSetPessoa_Gerenciar = dSetPessoa.Copy
        Else
            If dSetPessoa_Gerenciar.Tables.Count > 0 Then dSetPessoa_Gerenciar.Clear()
            ' Clone copies only the schema, so ImportRow can add the matching rows with the same
            ' columns.
            dSetPessoa_Gerenciar = dSetPessoa.Clone
            For row = 0 To dSetPessoa.Tables(0).Rows.Count - 1
                Dim intIdTipoX As Integer = Convert.ToInt32(dSetPessoa.Tables(0).Rows(row).Item(1))
                If intIdTipoX = idTipoX Then
                    dSetPessoa_Gerenciar.Tables(0).ImportRow(dSetPessoa.Tables(0).Rows(row))
                End If
            Next
        End If

        ' CARREGAR COMBO PESSOAS  PESSOA 
        If cmbPessoa.Items.Count > 0 Then cmbPessoa.Items.Clear()
        ' Clearing the text stops a name from the previous filter staying in the combo edit box.
        cmbPessoa.Text = ""
        For row = 0 To dSetPessoa_Gerenciar.Tables(0).Rows.Count - 1
            cmbPessoa.Items.Add(dSetPessoa_Gerenciar.Tables(0).Rows(row).Item(2))
        Next

    End Sub

    ''' <summary>
    ''' Fills cmbPessoa straight from dSetPessoa and copies all rows into dSetPessoa_Gerenciar, so
    ''' combo indexes match rows for the all-types case before the type combo is built.
    ''' </summary>
    Private Sub frmGerenciarFull_Load_OLD(ByVal sender As System.Object, ByVal e As System.EventArgs)

        '' CONFIGURAR POSICAO KEY PanData 
        pnlDetalhes.Visible = True
        pnlDetalhes.Dock = DockStyle.Fill

        Preencher_dSetPessoa()

        ' CARREGAR COMBO PESSOAS  PESSOA 
        Dim i, j As Integer
        If cmbPessoa.Items.Count > 0 Then cmbPessoa.Items.Clear()
        For j = 0 To dSetPessoa.Tables(0).Rows.Count - 1
            cmbPessoa.Items.Add(dSetPessoa.Tables(0).Rows(j).Item(2))
        Next

        'CARREGAR APENAS TODAS TIPOS 
        intIdTipo = -1
        NomeDoTipo = "Todas as PessoasF/J"
        lblTipo.Text = NomeDoTipo

        'CARREGAR dgvPessoa_Gerenciar APENAS TODAS TIPOS 
        If dSetPessoa_Gerenciar.Tables.Count > 0 Then dSetPessoa_Gerenciar.Tables.Clear()
        dSetPessoa_Gerenciar = dSetPessoa.Copy

        'CARREGAR APENAS LAS ENTRADAS Y SALIDAS DE LA PERSONA DESEADA 
        PreencherDSetES()

        'RB TODAS
        Update_PanelTipo()

        'CARREGAR APENAS OS TOP COMBO TIPO 
        Preencher_dSetTipo()
        If cmbTipo.Items.Count > 0 Then cmbTipo.Items.Clear()
        For i = 0 To dSetTipo.Tables(0).Rows.Count - 1
            cmbTipo.Items.Add(dSetTipo.Tables(0).Rows(i).Item(1))
        Next

        formLoading = False

    End Sub

    ' TOP BAR TIPO
    Private Sub btnRelatorio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelatorio.Click

        ' Opens the listing form modally; this handler resumes only after it closes.
        frmPessoaListar.ShowDialog()


    End Sub

    ''' <summary>
    ''' A negative index means the type combo was cleared, so it falls back to all types. Otherwise
    ''' it resets the detail panel and grid, then filters the people by the id in the dSetTipo row
    ''' at the same index.
    ''' </summary>
    Private Sub cmbTipo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTipo.SelectedIndexChanged

        If cmbTipo.SelectedIndex < 0 Then
            rbTodas.Checked = True
            intIdTipo = -1
        Else
            ' Unchecking raises rbTodas_CheckedChanged, but that handler only acts when Checked is
            ' True, so the filter is not reset here.
            rbTodas.Checked = False
            'VAI DISPARAR rbHistoricos.CheckedChanged event, porque mudei a option seleccionada 

            pnlDetalhes.Enabled = False

            pnlDetalhes.Visible = True
            pnlDetalhes.Dock = DockStyle.Fill

            ' limpar pnlCadastro and DGV 
            LimparPanelCadastro()
            dgvUmDizimista.DataSource = Nothing

            Dim i As Integer = cmbTipo.SelectedIndex
            ' If index 2 is picked, row 2 of dSetTipo supplies the id (column 0) passed to
            ' ComboTipoSelecionado and the name (column 1).
            intIdTipo = Convert.ToInt32(dSetTipo.Tables(0).Rows(i).Item(0))
            NomeDoTipo = dSetTipo.Tables(0).Rows(i).Item(1).ToString

            ComboTipoSelecionado(intIdTipo)

            Update_PanelTipo()

        End If

    End Sub


    ''' <summary>
    ''' Unlike the current handler, this one asks Preencher_dSetPessoa_Gerenciar for the filtered
    ''' people instead of filtering dSetPessoa in memory.
    ''' </summary>
    Private Sub cmbTipo_SelectedIndexChanged_OLD(ByVal sender As Object, ByVal e As System.EventArgs)

        If cmbTipo.SelectedIndex < 0 Then
            rbTodas.Checked = True
            intIdTipo = -1
        Else
            rbTodas.Checked = False


            'VAI DISPARAR rbHistoricos.CheckedChanged event, porque mudei a option seleccionada 


            ' PREENCHER dgvPessoa_Gerenciar 
            Dim i As Integer = cmbTipo.SelectedIndex
            intIdTipo = Convert.ToInt32(dSetTipo.Tables(0).Rows(i).Item(0))
            Preencher_dSetPessoa_Gerenciar(intIdTipo)

            ' CARREGAR COMBO PESSOAS  PESSOA 
            Dim j As Integer
            If cmbPessoa.Items.Count > 0 Then cmbPessoa.Items.Clear()
            For j = 0 To dSetPessoa_Gerenciar.Tables(0).Rows.Count - 1
                cmbPessoa.Items.Add(dSetPessoa_Gerenciar.Tables(0).Rows(j).Item(2))
            Next

            NomeDoTipo = dSetTipo.Tables(0).Rows(i).Item(1).ToString
            Update_PanelTipo()
            lblTipo.Text = NomeDoTipo
        End If

    End Sub

    ''' <summary>
    ''' Checking "all" clears the detail panel, empties the type combo and reloads every person.
    ''' Setting cmbTipo.SelectedIndex to -1 can re-enter cmbTipo_SelectedIndexChanged, whose
    ''' negative branch also leaves intIdTipo at -1.
    ''' </summary>
    Private Sub rbTodas_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbTodas.CheckedChanged

        If formLoading Then Exit Sub
        If rbTodas.Checked Then

            pnlDetalhes.Enabled = False


            pnlDetalhes.Visible = True
            pnlDetalhes.Dock = DockStyle.Fill

            ' limpar pnlCadastro and DGV 
            LimparPanelCadastro()
            dgvUmDizimista.DataSource = Nothing

            intIdTipo = -1
            NomeDoTipo = "Todas as PessoasF/J"
            lblTipo.Text = NomeDoTipo

            cmbTipo.SelectedIndex = -1
            cmbTipo.Text = ""

            intIdTipo = -1
            ComboTipoSelecionado(-1)

            'PREENCHER GERENCIAR PARA TODAS
            NomeDoTipo = "Todas as PessoasF/J"
            Update_PanelTipo()

        End If


    End Sub

    ''' <summary>
    ''' Uses the combo index as a row index into dSetPessoa_Gerenciar. Columns 0 and 2–9 give id,
    ''' name, address, phone, CPF/CNPJ, comment, day, value and birth date. It then loads that
    ''' person's movements into the grid.
    ''' </summary>
    Private Sub cmbPessoa_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPessoa.SelectedIndexChanged
        ' DESABILITAR O PROCESSAMENTO 'cmbTipo_SelectedIndexChanged' IF rbTodas DISPARAR cmbTipo_SelectedIndexChanged 
        If formLoading Then Exit Sub

        'não funciona nas primeira vez que abre o form. Não da tempo para executar o processo ComboTipoSelecionado(-1). 
        If dSetPessoa_Gerenciar.Tables.Count <= 0 Then Exit Sub

        Dim Selecionado As Integer = cmbPessoa.SelectedIndex
        If Selecionado < 0 Then Exit Sub

        MostrarPanelSaida()
        LimparPanelSaida()

        MostrarPanelEntrada()
        LimparPanelEntrada()

        intIdPessoa = Convert.ToInt32(dSetPessoa_Gerenciar.Tables(0).Rows(Selecionado).Item(0))
        txtNomePessoa.Text = Trim(dSetPessoa_Gerenciar.Tables(0).Rows(Selecionado).Item(2).ToString)
        txtEndPessoa.Text = Trim(dSetPessoa_Gerenciar.Tables(0).Rows(Selecionado).Item(3).ToString)

        txtTelefone.Text = Trim(dSetPessoa_Gerenciar.Tables(0).Rows(Selecionado).Item(4).ToString)
        txtComentario.Text = Trim(dSetPessoa_Gerenciar.Tables(0).Rows(Selecionado).Item(6).ToString)

        txtCpfCnpj.Text = String.Empty
        Dim strCPF_CNPJ As String
        If dSetPessoa_Gerenciar.Tables(0).Rows(Selecionado).Item(5) IsNot Nothing Then
            strCPF_CNPJ = Trim(dSetPessoa_Gerenciar.Tables(0).Rows(Selecionado).Item(5).ToString)
            ' A punctuated CNPJ such as 00.000.000/0000-00 has 18 characters, so that length picks
            ' the CNPJ mask. Any other length, for example a 14-character punctuated CPF, gets the
            ' CPF mask.
            If strCPF_CNPJ.Length = 18 Then
                rdCnpj.Checked = True
                txtCpfCnpj.Mask = "00,000,000/0000-00"
                txtCpfCnpj.Text = strCPF_CNPJ
            Else
                rdCPF.Checked = True
                txtCpfCnpj.Mask = "000,000,000-00"
                txtCpfCnpj.Text = strCPF_CNPJ
            End If

        End If

        txtDia.Text = Trim(dSetPessoa_Gerenciar.Tables(0).Rows(Selecionado).Item(7).ToString)

        Dim valor As Decimal = 0
        ' If the value does not parse, valor stays 0 and shows as 0,00. In a comma-decimal culture
        ' like the one the labels use, 1234.5 shows as 1.234,50.
        Decimal.TryParse(dSetPessoa_Gerenciar.Tables(0).Rows(Selecionado).Item(8).ToString, valor)
        txtValor.Text = Format(valor, "###,###,##0.00")

        txtNascimento.Text = Trim(dSetPessoa_Gerenciar.Tables(0).Rows(Selecionado).Item(9).ToString)


        ' limpar dgvUmDizimista y labels 
        lblSumEntradaDiz.Text = "0,00"
        lblSumSaidaDiz.Text = "0,00"
        ' The flag is raised around unbinding the grid so handlers that check formLoading ignore
        ' the events this causes.
        formLoading = True
        dgvUmDizimista.DataSource = Nothing
        formLoading = False

        Preencher_Movimento_UmDizimista()

        ' With no movements only a message is shown and the grid stays unbound. Otherwise the grid
        ' is bound, formatted and left with nothing selected, and both save buttons are disabled.
        If dSetMovimento_UmDizimista.Tables(0).Rows.Count = 0 Then
            MsgBox("SEM  Movimento.", MsgBoxStyle.Information, "Sem Movimento...")

        Else

            formLoading = True
            dgvUmDizimista.DataSource = dSetMovimento_UmDizimista.Tables(0)

            Configurar_dgvUmDizimista()
            dgvUmDizimista.ClearSelection()

            formLoading = False

            btnSalvarE.Enabled = False
            btnSalvarS.Enabled = False
        End If

    End Sub


End Class
