Partial Class frmGerenciarFull
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGerenciarFull))
        Me.pnlA = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.pnlTipo = New System.Windows.Forms.Panel()
        Me.lblDiferenca = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblSumSaida = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblTipo = New System.Windows.Forms.Label()
        Me.lblPeriodo = New System.Windows.Forms.Label()
        Me.lblSumEntrada = New System.Windows.Forms.Label()
        Me.lblCadastrados = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmbPessoa = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rbTodas = New System.Windows.Forms.RadioButton()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbTipo = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnRelatorio = New System.Windows.Forms.Button()
        Me.pnlDetalhes = New System.Windows.Forms.Panel()
        Me.pnlDgv = New System.Windows.Forms.Panel()
        Me.dgvUmDizimista = New System.Windows.Forms.DataGridView()
        Me.pnlTotaisPessoa = New System.Windows.Forms.Panel()
        Me.lblSumSaidaDiz = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblSumEntradaDiz = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.pnlCadastro = New System.Windows.Forms.Panel()
        Me.pnlEditar = New System.Windows.Forms.Panel()
        Me.pnlEditarS = New System.Windows.Forms.Panel()
        Me.btnReciboS = New System.Windows.Forms.Button()
        Me.lblNovaSaida = New System.Windows.Forms.Label()
        Me.txtQuantidadeS = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtHistoricoSC = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.btnSalvarS = New System.Windows.Forms.Button()
        Me.btnNovaS = New System.Windows.Forms.Button()
        Me.txtValorS = New System.Windows.Forms.TextBox()
        Me.btnExcluirS = New System.Windows.Forms.Button()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cmbHistoricoS = New System.Windows.Forms.ComboBox()
        Me.txtDinheiro = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.rbEntrada = New System.Windows.Forms.RadioButton()
        Me.pnlEditarE = New System.Windows.Forms.Panel()
        Me.btnReciboE = New System.Windows.Forms.Button()
        Me.lblNovaEntrada = New System.Windows.Forms.Label()
        Me.txtQuantidadeE = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtHistoricoEC = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtValorE = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.btnSalvarE = New System.Windows.Forms.Button()
        Me.cmbHistoricoE = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.btnNovaE = New System.Windows.Forms.Button()
        Me.btnExcluirE = New System.Windows.Forms.Button()
        Me.rbSaida = New System.Windows.Forms.RadioButton()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCpfCnpj = New System.Windows.Forms.MaskedTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.rdCnpj = New System.Windows.Forms.RadioButton()
        Me.rdCPF = New System.Windows.Forms.RadioButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtNascimento = New System.Windows.Forms.MaskedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnAlterar = New System.Windows.Forms.Button()
        Me.txtNomePessoa = New System.Windows.Forms.TextBox()
        Me.txtDia = New System.Windows.Forms.MaskedTextBox()
        Me.txtTelefone = New System.Windows.Forms.TextBox()
        Me.txtValor = New System.Windows.Forms.TextBox()
        Me.txtEndPessoa = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtComentario = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.pnlA.SuspendLayout()
        Me.pnlTipo.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlDetalhes.SuspendLayout()
        Me.pnlDgv.SuspendLayout()
        CType(Me.dgvUmDizimista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTotaisPessoa.SuspendLayout()
        Me.pnlCadastro.SuspendLayout()
        Me.pnlEditar.SuspendLayout()
        Me.pnlEditarS.SuspendLayout()
        Me.pnlEditarE.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlA
        '
        Me.pnlA.BackColor = System.Drawing.Color.Silver
        Me.pnlA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlA.Controls.Add(Me.btnCancelar)
        Me.pnlA.Controls.Add(Me.Label20)
        Me.pnlA.Controls.Add(Me.pnlTipo)
        Me.pnlA.Controls.Add(Me.Panel2)
        Me.pnlA.Controls.Add(Me.Panel1)
        Me.pnlA.Controls.Add(Me.Label1)
        Me.pnlA.Controls.Add(Me.btnRelatorio)
        Me.pnlA.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlA.Location = New System.Drawing.Point(10, 10)
        Me.pnlA.Name = "pnlA"
        Me.pnlA.Size = New System.Drawing.Size(827, 164)
        Me.pnlA.TabIndex = 0
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(286, 5)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(85, 13)
        Me.Label20.TabIndex = 152
        Me.Label20.Text = "Resumo do Tipo"
        '
        'pnlTipo
        '
        Me.pnlTipo.BackColor = System.Drawing.Color.LightGray
        Me.pnlTipo.Controls.Add(Me.lblDiferenca)
        Me.pnlTipo.Controls.Add(Me.Label17)
        Me.pnlTipo.Controls.Add(Me.lblSumSaida)
        Me.pnlTipo.Controls.Add(Me.Label15)
        Me.pnlTipo.Controls.Add(Me.lblTipo)
        Me.pnlTipo.Controls.Add(Me.lblPeriodo)
        Me.pnlTipo.Controls.Add(Me.lblSumEntrada)
        Me.pnlTipo.Controls.Add(Me.lblCadastrados)
        Me.pnlTipo.Controls.Add(Me.Label5)
        Me.pnlTipo.Controls.Add(Me.Label14)
        Me.pnlTipo.Controls.Add(Me.Label4)
        Me.pnlTipo.Location = New System.Drawing.Point(255, 21)
        Me.pnlTipo.Name = "pnlTipo"
        Me.pnlTipo.Size = New System.Drawing.Size(164, 124)
        Me.pnlTipo.TabIndex = 151
        '
        'lblDiferenca
        '
        Me.lblDiferenca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiferenca.Location = New System.Drawing.Point(69, 103)
        Me.lblDiferenca.Name = "lblDiferenca"
        Me.lblDiferenca.Size = New System.Drawing.Size(91, 13)
        Me.lblDiferenca.TabIndex = 156
        Me.lblDiferenca.Text = "0,00"
        Me.lblDiferenca.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(7, 103)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(56, 13)
        Me.Label17.TabIndex = 155
        Me.Label17.Text = "Diferença:"
        '
        'lblSumSaida
        '
        Me.lblSumSaida.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSumSaida.Location = New System.Drawing.Point(69, 83)
        Me.lblSumSaida.Name = "lblSumSaida"
        Me.lblSumSaida.Size = New System.Drawing.Size(91, 13)
        Me.lblSumSaida.TabIndex = 154
        Me.lblSumSaida.Text = "0,00"
        Me.lblSumSaida.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(7, 83)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(44, 13)
        Me.Label15.TabIndex = 153
        Me.Label15.Text = "Saídas:"
        '
        'lblTipo
        '
        Me.lblTipo.AutoSize = True
        Me.lblTipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipo.ForeColor = System.Drawing.Color.Maroon
        Me.lblTipo.Location = New System.Drawing.Point(8, 7)
        Me.lblTipo.Name = "lblTipo"
        Me.lblTipo.Size = New System.Drawing.Size(129, 13)
        Me.lblTipo.TabIndex = 152
        Me.lblTipo.Text = "Todas as PessoasF/J"
        '
        'lblPeriodo
        '
        Me.lblPeriodo.AutoSize = True
        Me.lblPeriodo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriodo.Location = New System.Drawing.Point(58, 26)
        Me.lblPeriodo.Name = "lblPeriodo"
        Me.lblPeriodo.Size = New System.Drawing.Size(62, 13)
        Me.lblPeriodo.TabIndex = 150
        Me.lblPeriodo.Text = "lblperiodo"
        '
        'lblSumEntrada
        '
        Me.lblSumEntrada.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSumEntrada.Location = New System.Drawing.Point(69, 64)
        Me.lblSumEntrada.Name = "lblSumEntrada"
        Me.lblSumEntrada.Size = New System.Drawing.Size(91, 13)
        Me.lblSumEntrada.TabIndex = 148
        Me.lblSumEntrada.Text = "0,00"
        Me.lblSumEntrada.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCadastrados
        '
        Me.lblCadastrados.AutoSize = True
        Me.lblCadastrados.Location = New System.Drawing.Point(80, 45)
        Me.lblCadastrados.Name = "lblCadastrados"
        Me.lblCadastrados.Size = New System.Drawing.Size(19, 13)
        Me.lblCadastrados.TabIndex = 149
        Me.lblCadastrados.Text = "00"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 13)
        Me.Label5.TabIndex = 146
        Me.Label5.Text = "Entradas:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(7, 26)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(48, 13)
        Me.Label14.TabIndex = 145
        Me.Label14.Text = "Período:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 13)
        Me.Label4.TabIndex = 147
        Me.Label4.Text = "Cadastrados:"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.cmbPessoa)
        Me.Panel2.Location = New System.Drawing.Point(432, 21)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel2.Size = New System.Drawing.Size(250, 125)
        Me.Panel2.TabIndex = 144
        '
        'cmbPessoa
        '
        Me.cmbPessoa.BackColor = System.Drawing.Color.Gainsboro
        Me.cmbPessoa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPessoa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cmbPessoa.ForeColor = System.Drawing.Color.Black
        Me.cmbPessoa.Location = New System.Drawing.Point(5, 5)
        Me.cmbPessoa.Name = "cmbPessoa"
        Me.cmbPessoa.Size = New System.Drawing.Size(238, 113)
        Me.cmbPessoa.TabIndex = 4
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightGray
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.rbTodas)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.cmbTipo)
        Me.Panel1.Location = New System.Drawing.Point(18, 60)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(223, 86)
        Me.Panel1.TabIndex = 143
        '
        'rbTodas
        '
        Me.rbTodas.AutoSize = True
        Me.rbTodas.Checked = True
        Me.rbTodas.ForeColor = System.Drawing.Color.Black
        Me.rbTodas.Location = New System.Drawing.Point(12, 8)
        Me.rbTodas.Name = "rbTodas"
        Me.rbTodas.Size = New System.Drawing.Size(128, 17)
        Me.rbTodas.TabIndex = 142
        Me.rbTodas.TabStop = True
        Me.rbTodas.Text = "Todas as PessoasF/J"
        Me.rbTodas.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(7, 38)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(185, 13)
        Me.Label11.TabIndex = 139
        Me.Label11.Text = "Ou selecione um Tipo de PessoaF/J. "
        '
        'cmbTipo
        '
        Me.cmbTipo.BackColor = System.Drawing.Color.Gainsboro
        Me.cmbTipo.ForeColor = System.Drawing.Color.Black
        Me.cmbTipo.Location = New System.Drawing.Point(7, 53)
        Me.cmbTipo.Name = "cmbTipo"
        Me.cmbTipo.Size = New System.Drawing.Size(208, 21)
        Me.cmbTipo.TabIndex = 136
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(55, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(129, 24)
        Me.Label1.TabIndex = 140
        Me.Label1.Text = "GERENCIAR"
        '
        'btnRelatorio
        '
        Me.btnRelatorio.BackColor = System.Drawing.Color.Transparent
        Me.btnRelatorio.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRelatorio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRelatorio.Location = New System.Drawing.Point(698, 109)
        Me.btnRelatorio.Name = "btnRelatorio"
        Me.btnRelatorio.Size = New System.Drawing.Size(97, 28)
        Me.btnRelatorio.TabIndex = 137
        Me.btnRelatorio.Text = "Relatórios"
        Me.btnRelatorio.UseVisualStyleBackColor = False
        '
        'pnlDetalhes
        '
        Me.pnlDetalhes.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlDetalhes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDetalhes.Controls.Add(Me.pnlDgv)
        Me.pnlDetalhes.Controls.Add(Me.pnlTotaisPessoa)
        Me.pnlDetalhes.Controls.Add(Me.pnlCadastro)
        Me.pnlDetalhes.Location = New System.Drawing.Point(9, 179)
        Me.pnlDetalhes.Name = "pnlDetalhes"
        Me.pnlDetalhes.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlDetalhes.Size = New System.Drawing.Size(828, 292)
        Me.pnlDetalhes.TabIndex = 1
        '
        'pnlDgv
        '
        Me.pnlDgv.Controls.Add(Me.dgvUmDizimista)
        Me.pnlDgv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDgv.Location = New System.Drawing.Point(5, 222)
        Me.pnlDgv.Name = "pnlDgv"
        Me.pnlDgv.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlDgv.Size = New System.Drawing.Size(816, 63)
        Me.pnlDgv.TabIndex = 119
        '
        'dgvUmDizimista
        '
        Me.dgvUmDizimista.AllowUserToAddRows = False
        Me.dgvUmDizimista.AllowUserToDeleteRows = False
        Me.dgvUmDizimista.AllowUserToResizeColumns = False
        Me.dgvUmDizimista.AllowUserToResizeRows = False
        Me.dgvUmDizimista.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgvUmDizimista.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvUmDizimista.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.NullValue = " "
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvUmDizimista.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvUmDizimista.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvUmDizimista.Location = New System.Drawing.Point(5, 5)
        Me.dgvUmDizimista.MultiSelect = False
        Me.dgvUmDizimista.Name = "dgvUmDizimista"
        Me.dgvUmDizimista.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvUmDizimista.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvUmDizimista.RowHeadersVisible = False
        Me.dgvUmDizimista.RowHeadersWidth = 21
        DataGridViewCellStyle3.NullValue = " "
        Me.dgvUmDizimista.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvUmDizimista.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvUmDizimista.Size = New System.Drawing.Size(806, 53)
        Me.dgvUmDizimista.TabIndex = 118
        Me.dgvUmDizimista.Tag = "461"
        '
        'pnlTotaisPessoa
        '
        Me.pnlTotaisPessoa.Controls.Add(Me.lblSumSaidaDiz)
        Me.pnlTotaisPessoa.Controls.Add(Me.Label19)
        Me.pnlTotaisPessoa.Controls.Add(Me.lblSumEntradaDiz)
        Me.pnlTotaisPessoa.Controls.Add(Me.Label16)
        Me.pnlTotaisPessoa.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTotaisPessoa.Location = New System.Drawing.Point(5, 202)
        Me.pnlTotaisPessoa.Name = "pnlTotaisPessoa"
        Me.pnlTotaisPessoa.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlTotaisPessoa.Size = New System.Drawing.Size(816, 20)
        Me.pnlTotaisPessoa.TabIndex = 118
        '
        'lblSumSaidaDiz
        '
        Me.lblSumSaidaDiz.AutoSize = True
        Me.lblSumSaidaDiz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSumSaidaDiz.Location = New System.Drawing.Point(309, 4)
        Me.lblSumSaidaDiz.Name = "lblSumSaidaDiz"
        Me.lblSumSaidaDiz.Size = New System.Drawing.Size(28, 13)
        Me.lblSumSaidaDiz.TabIndex = 156
        Me.lblSumSaidaDiz.Text = "0,00"
        Me.lblSumSaidaDiz.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(248, 4)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(44, 13)
        Me.Label19.TabIndex = 155
        Me.Label19.Text = "Saídas:"
        '
        'lblSumEntradaDiz
        '
        Me.lblSumEntradaDiz.AutoSize = True
        Me.lblSumEntradaDiz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSumEntradaDiz.Location = New System.Drawing.Point(79, 4)
        Me.lblSumEntradaDiz.Name = "lblSumEntradaDiz"
        Me.lblSumEntradaDiz.Size = New System.Drawing.Size(28, 13)
        Me.lblSumEntradaDiz.TabIndex = 150
        Me.lblSumEntradaDiz.Text = "0,00"
        Me.lblSumEntradaDiz.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(17, 4)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(52, 13)
        Me.Label16.TabIndex = 149
        Me.Label16.Text = "Entradas:"
        '
        'pnlCadastro
        '
        Me.pnlCadastro.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlCadastro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCadastro.Controls.Add(Me.pnlEditar)
        Me.pnlCadastro.Controls.Add(Me.Panel4)
        Me.pnlCadastro.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCadastro.Location = New System.Drawing.Point(5, 5)
        Me.pnlCadastro.Name = "pnlCadastro"
        Me.pnlCadastro.Size = New System.Drawing.Size(816, 197)
        Me.pnlCadastro.TabIndex = 117
        '
        'pnlEditar
        '
        Me.pnlEditar.Controls.Add(Me.pnlEditarS)
        Me.pnlEditar.Controls.Add(Me.rbEntrada)
        Me.pnlEditar.Controls.Add(Me.pnlEditarE)
        Me.pnlEditar.Controls.Add(Me.rbSaida)
        Me.pnlEditar.Enabled = False
        Me.pnlEditar.Location = New System.Drawing.Point(394, 0)
        Me.pnlEditar.Name = "pnlEditar"
        Me.pnlEditar.Size = New System.Drawing.Size(412, 194)
        Me.pnlEditar.TabIndex = 144
        '
        'pnlEditarS
        '
        Me.pnlEditarS.BackColor = System.Drawing.Color.MistyRose
        Me.pnlEditarS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlEditarS.Controls.Add(Me.btnReciboS)
        Me.pnlEditarS.Controls.Add(Me.lblNovaSaida)
        Me.pnlEditarS.Controls.Add(Me.txtQuantidadeS)
        Me.pnlEditarS.Controls.Add(Me.Label22)
        Me.pnlEditarS.Controls.Add(Me.txtHistoricoSC)
        Me.pnlEditarS.Controls.Add(Me.Label25)
        Me.pnlEditarS.Controls.Add(Me.btnSalvarS)
        Me.pnlEditarS.Controls.Add(Me.btnNovaS)
        Me.pnlEditarS.Controls.Add(Me.txtValorS)
        Me.pnlEditarS.Controls.Add(Me.btnExcluirS)
        Me.pnlEditarS.Controls.Add(Me.Label27)
        Me.pnlEditarS.Controls.Add(Me.cmbHistoricoS)
        Me.pnlEditarS.Controls.Add(Me.txtDinheiro)
        Me.pnlEditarS.Controls.Add(Me.Label26)
        Me.pnlEditarS.Location = New System.Drawing.Point(4, 26)
        Me.pnlEditarS.Name = "pnlEditarS"
        Me.pnlEditarS.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlEditarS.Size = New System.Drawing.Size(398, 160)
        Me.pnlEditarS.TabIndex = 145
        Me.pnlEditarS.Visible = False
        '
        'btnReciboS
        '
        Me.btnReciboS.BackColor = System.Drawing.Color.Transparent
        Me.btnReciboS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnReciboS.Enabled = False
        Me.btnReciboS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReciboS.Location = New System.Drawing.Point(285, 15)
        Me.btnReciboS.Name = "btnReciboS"
        Me.btnReciboS.Size = New System.Drawing.Size(106, 28)
        Me.btnReciboS.TabIndex = 145
        Me.btnReciboS.Text = "Recibo"
        Me.ToolTip1.SetToolTip(Me.btnReciboS, "Emitir recibo do movimento selecionado.")
        Me.btnReciboS.UseVisualStyleBackColor = False
        '
        'lblNovaSaida
        '
        Me.lblNovaSaida.AutoSize = True
        Me.lblNovaSaida.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNovaSaida.ForeColor = System.Drawing.Color.DarkRed
        Me.lblNovaSaida.Location = New System.Drawing.Point(118, 4)
        Me.lblNovaSaida.Name = "lblNovaSaida"
        Me.lblNovaSaida.Size = New System.Drawing.Size(86, 15)
        Me.lblNovaSaida.TabIndex = 144
        Me.lblNovaSaida.Text = "NOVA SAÍDA"
        Me.lblNovaSaida.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblNovaSaida.Visible = False
        '
        'txtQuantidadeS
        '
        Me.txtQuantidadeS.Location = New System.Drawing.Point(25, 126)
        Me.txtQuantidadeS.Name = "txtQuantidadeS"
        Me.txtQuantidadeS.Size = New System.Drawing.Size(33, 20)
        Me.txtQuantidadeS.TabIndex = 143
        Me.txtQuantidadeS.Text = "1"
        Me.txtQuantidadeS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(8, 109)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(65, 13)
        Me.Label22.TabIndex = 142
        Me.Label22.Text = "Quantidade:"
        '
        'txtHistoricoSC
        '
        Me.txtHistoricoSC.BackColor = System.Drawing.Color.White
        Me.txtHistoricoSC.Location = New System.Drawing.Point(8, 67)
        Me.txtHistoricoSC.MaxLength = 255
        Me.txtHistoricoSC.Multiline = True
        Me.txtHistoricoSC.Name = "txtHistoricoSC"
        Me.txtHistoricoSC.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtHistoricoSC.Size = New System.Drawing.Size(245, 38)
        Me.txtHistoricoSC.TabIndex = 12
        Me.txtHistoricoSC.Text = "DDDDDDDDDDDDDDDD" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dddddddddddddd"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(10, 51)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(120, 13)
        Me.Label25.TabIndex = 94
        Me.Label25.Text = "Histórico complementar:"
        '
        'btnSalvarS
        '
        Me.btnSalvarS.BackColor = System.Drawing.Color.Transparent
        Me.btnSalvarS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSalvarS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalvarS.Location = New System.Drawing.Point(284, 121)
        Me.btnSalvarS.Name = "btnSalvarS"
        Me.btnSalvarS.Size = New System.Drawing.Size(106, 28)
        Me.btnSalvarS.TabIndex = 14
        Me.btnSalvarS.Text = "Salvar Saída"
        Me.btnSalvarS.UseVisualStyleBackColor = False
        '
        'btnNovaS
        '
        Me.btnNovaS.BackColor = System.Drawing.Color.Transparent
        Me.btnNovaS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNovaS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNovaS.Location = New System.Drawing.Point(285, 79)
        Me.btnNovaS.Name = "btnNovaS"
        Me.btnNovaS.Size = New System.Drawing.Size(106, 28)
        Me.btnNovaS.TabIndex = 23
        Me.btnNovaS.Text = " Nova Saída"
        Me.btnNovaS.UseVisualStyleBackColor = False
        '
        'txtValorS
        '
        Me.txtValorS.BackColor = System.Drawing.Color.White
        Me.txtValorS.Location = New System.Drawing.Point(95, 126)
        Me.txtValorS.MaxLength = 30
        Me.txtValorS.Name = "txtValorS"
        Me.txtValorS.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtValorS.Size = New System.Drawing.Size(158, 20)
        Me.txtValorS.TabIndex = 13
        Me.txtValorS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnExcluirS
        '
        Me.btnExcluirS.BackColor = System.Drawing.Color.Transparent
        Me.btnExcluirS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExcluirS.Enabled = False
        Me.btnExcluirS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExcluirS.Location = New System.Drawing.Point(285, 48)
        Me.btnExcluirS.Name = "btnExcluirS"
        Me.btnExcluirS.Size = New System.Drawing.Size(106, 28)
        Me.btnExcluirS.TabIndex = 24
        Me.btnExcluirS.Text = "Excluir"
        Me.btnExcluirS.UseVisualStyleBackColor = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(201, 110)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(34, 13)
        Me.Label27.TabIndex = 92
        Me.Label27.Text = "Valor:"
        '
        'cmbHistoricoS
        '
        Me.cmbHistoricoS.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbHistoricoS.BackColor = System.Drawing.Color.White
        Me.cmbHistoricoS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHistoricoS.FormattingEnabled = True
        Me.cmbHistoricoS.Location = New System.Drawing.Point(9, 28)
        Me.cmbHistoricoS.MaxLength = 45
        Me.cmbHistoricoS.Name = "cmbHistoricoS"
        Me.cmbHistoricoS.Size = New System.Drawing.Size(247, 21)
        Me.cmbHistoricoS.TabIndex = 11
        Me.cmbHistoricoS.Tag = ""
        '
        'txtDinheiro
        '
        Me.txtDinheiro.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtDinheiro.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDinheiro.Location = New System.Drawing.Point(210, 4)
        Me.txtDinheiro.Name = "txtDinheiro"
        Me.txtDinheiro.Size = New System.Drawing.Size(76, 22)
        Me.txtDinheiro.TabIndex = 13
        Me.txtDinheiro.Text = "txtDinheiro"
        Me.txtDinheiro.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDinheiro.Visible = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(10, 12)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(51, 13)
        Me.Label26.TabIndex = 22
        Me.Label26.Text = "Histórico:"
        '
        'rbEntrada
        '
        Me.rbEntrada.AutoSize = True
        Me.rbEntrada.Checked = True
        Me.rbEntrada.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbEntrada.ForeColor = System.Drawing.Color.Blue
        Me.rbEntrada.Location = New System.Drawing.Point(31, 4)
        Me.rbEntrada.Margin = New System.Windows.Forms.Padding(0)
        Me.rbEntrada.Name = "rbEntrada"
        Me.rbEntrada.Size = New System.Drawing.Size(84, 17)
        Me.rbEntrada.TabIndex = 142
        Me.rbEntrada.TabStop = True
        Me.rbEntrada.Text = "ENTRADA"
        Me.rbEntrada.UseVisualStyleBackColor = True
        '
        'pnlEditarE
        '
        Me.pnlEditarE.AutoScroll = True
        Me.pnlEditarE.BackColor = System.Drawing.Color.Azure
        Me.pnlEditarE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlEditarE.Controls.Add(Me.btnReciboE)
        Me.pnlEditarE.Controls.Add(Me.lblNovaEntrada)
        Me.pnlEditarE.Controls.Add(Me.txtQuantidadeE)
        Me.pnlEditarE.Controls.Add(Me.Label2)
        Me.pnlEditarE.Controls.Add(Me.txtHistoricoEC)
        Me.pnlEditarE.Controls.Add(Me.Label18)
        Me.pnlEditarE.Controls.Add(Me.txtValorE)
        Me.pnlEditarE.Controls.Add(Me.Label21)
        Me.pnlEditarE.Controls.Add(Me.btnSalvarE)
        Me.pnlEditarE.Controls.Add(Me.cmbHistoricoE)
        Me.pnlEditarE.Controls.Add(Me.Label23)
        Me.pnlEditarE.Controls.Add(Me.btnNovaE)
        Me.pnlEditarE.Controls.Add(Me.btnExcluirE)
        Me.pnlEditarE.Enabled = False
        Me.pnlEditarE.Location = New System.Drawing.Point(7, 24)
        Me.pnlEditarE.Name = "pnlEditarE"
        Me.pnlEditarE.Size = New System.Drawing.Size(398, 160)
        Me.pnlEditarE.TabIndex = 141
        '
        'btnReciboE
        '
        Me.btnReciboE.BackColor = System.Drawing.Color.Transparent
        Me.btnReciboE.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnReciboE.Enabled = False
        Me.btnReciboE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReciboE.Location = New System.Drawing.Point(278, 5)
        Me.btnReciboE.Name = "btnReciboE"
        Me.btnReciboE.Size = New System.Drawing.Size(104, 28)
        Me.btnReciboE.TabIndex = 144
        Me.btnReciboE.Text = "Recibo"
        Me.btnReciboE.UseVisualStyleBackColor = False
        '
        'lblNovaEntrada
        '
        Me.lblNovaEntrada.AutoSize = True
        Me.lblNovaEntrada.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNovaEntrada.ForeColor = System.Drawing.Color.Blue
        Me.lblNovaEntrada.Location = New System.Drawing.Point(108, 1)
        Me.lblNovaEntrada.Name = "lblNovaEntrada"
        Me.lblNovaEntrada.Size = New System.Drawing.Size(110, 15)
        Me.lblNovaEntrada.TabIndex = 143
        Me.lblNovaEntrada.Text = "NOVA ENTRADA"
        '
        'txtQuantidadeE
        '
        Me.txtQuantidadeE.Location = New System.Drawing.Point(9, 124)
        Me.txtQuantidadeE.Name = "txtQuantidadeE"
        Me.txtQuantidadeE.Size = New System.Drawing.Size(41, 20)
        Me.txtQuantidadeE.TabIndex = 142
        Me.txtQuantidadeE.Text = "1"
        Me.txtQuantidadeE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 109)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 141
        Me.Label2.Text = "Quantidade:"
        '
        'txtHistoricoEC
        '
        Me.txtHistoricoEC.BackColor = System.Drawing.Color.White
        Me.txtHistoricoEC.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHistoricoEC.Location = New System.Drawing.Point(9, 65)
        Me.txtHistoricoEC.MaxLength = 255
        Me.txtHistoricoEC.Multiline = True
        Me.txtHistoricoEC.Name = "txtHistoricoEC"
        Me.txtHistoricoEC.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtHistoricoEC.Size = New System.Drawing.Size(245, 38)
        Me.txtHistoricoEC.TabIndex = 12
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(10, 49)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(118, 13)
        Me.Label18.TabIndex = 96
        Me.Label18.Text = "Histórico Complementar"
        '
        'txtValorE
        '
        Me.txtValorE.BackColor = System.Drawing.Color.White
        Me.txtValorE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValorE.Location = New System.Drawing.Point(81, 124)
        Me.txtValorE.MaxLength = 30
        Me.txtValorE.Name = "txtValorE"
        Me.txtValorE.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtValorE.Size = New System.Drawing.Size(173, 22)
        Me.txtValorE.TabIndex = 13
        Me.txtValorE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(200, 109)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(34, 13)
        Me.Label21.TabIndex = 92
        Me.Label21.Text = "Valor:"
        '
        'btnSalvarE
        '
        Me.btnSalvarE.BackColor = System.Drawing.Color.Transparent
        Me.btnSalvarE.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSalvarE.Enabled = False
        Me.btnSalvarE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalvarE.Location = New System.Drawing.Point(276, 109)
        Me.btnSalvarE.Name = "btnSalvarE"
        Me.btnSalvarE.Size = New System.Drawing.Size(106, 38)
        Me.btnSalvarE.TabIndex = 14
        Me.btnSalvarE.Text = "Salvar Entrada"
        Me.btnSalvarE.UseVisualStyleBackColor = False
        '
        'cmbHistoricoE
        '
        Me.cmbHistoricoE.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbHistoricoE.BackColor = System.Drawing.Color.White
        Me.cmbHistoricoE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHistoricoE.FormattingEnabled = True
        Me.cmbHistoricoE.Location = New System.Drawing.Point(7, 23)
        Me.cmbHistoricoE.MaxLength = 45
        Me.cmbHistoricoE.Name = "cmbHistoricoE"
        Me.cmbHistoricoE.Size = New System.Drawing.Size(247, 21)
        Me.cmbHistoricoE.TabIndex = 11
        Me.cmbHistoricoE.Tag = ""
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(11, 9)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(51, 13)
        Me.Label23.TabIndex = 22
        Me.Label23.Text = "Histórico:"
        '
        'btnNovaE
        '
        Me.btnNovaE.BackColor = System.Drawing.Color.Transparent
        Me.btnNovaE.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNovaE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNovaE.Location = New System.Drawing.Point(278, 73)
        Me.btnNovaE.Name = "btnNovaE"
        Me.btnNovaE.Size = New System.Drawing.Size(104, 28)
        Me.btnNovaE.TabIndex = 23
        Me.btnNovaE.Text = " Nova Entrada"
        Me.btnNovaE.UseVisualStyleBackColor = False
        '
        'btnExcluirE
        '
        Me.btnExcluirE.BackColor = System.Drawing.Color.Transparent
        Me.btnExcluirE.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExcluirE.Enabled = False
        Me.btnExcluirE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExcluirE.Location = New System.Drawing.Point(276, 39)
        Me.btnExcluirE.Name = "btnExcluirE"
        Me.btnExcluirE.Size = New System.Drawing.Size(106, 28)
        Me.btnExcluirE.TabIndex = 24
        Me.btnExcluirE.Text = "Excluir"
        Me.btnExcluirE.UseVisualStyleBackColor = False
        '
        'rbSaida
        '
        Me.rbSaida.AutoSize = True
        Me.rbSaida.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbSaida.ForeColor = System.Drawing.Color.Maroon
        Me.rbSaida.Location = New System.Drawing.Point(151, 4)
        Me.rbSaida.Name = "rbSaida"
        Me.rbSaida.Size = New System.Drawing.Size(62, 17)
        Me.rbSaida.TabIndex = 143
        Me.rbSaida.Text = "SAÍDA"
        Me.rbSaida.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Controls.Add(Me.txtCpfCnpj)
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Controls.Add(Me.Panel3)
        Me.Panel4.Controls.Add(Me.Label9)
        Me.Panel4.Controls.Add(Me.Label13)
        Me.Panel4.Controls.Add(Me.Label10)
        Me.Panel4.Controls.Add(Me.txtNascimento)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Controls.Add(Me.btnAlterar)
        Me.Panel4.Controls.Add(Me.txtNomePessoa)
        Me.Panel4.Controls.Add(Me.txtDia)
        Me.Panel4.Controls.Add(Me.txtTelefone)
        Me.Panel4.Controls.Add(Me.txtValor)
        Me.Panel4.Controls.Add(Me.txtEndPessoa)
        Me.Panel4.Controls.Add(Me.Label12)
        Me.Panel4.Controls.Add(Me.txtComentario)
        Me.Panel4.Location = New System.Drawing.Point(8, 7)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(373, 179)
        Me.Panel4.TabIndex = 140
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(14, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 13)
        Me.Label6.TabIndex = 124
        Me.Label6.Text = "Nome:"
        '
        'txtCpfCnpj
        '
        Me.txtCpfCnpj.BackColor = System.Drawing.Color.White
        Me.txtCpfCnpj.Location = New System.Drawing.Point(127, 114)
        Me.txtCpfCnpj.Mask = "000,000,000-00"
        Me.txtCpfCnpj.Name = "txtCpfCnpj"
        Me.txtCpfCnpj.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtCpfCnpj.Size = New System.Drawing.Size(121, 20)
        Me.txtCpfCnpj.TabIndex = 119
        Me.txtCpfCnpj.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(14, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 13)
        Me.Label7.TabIndex = 125
        Me.Label7.Text = "Endereço:"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.rdCnpj)
        Me.Panel3.Controls.Add(Me.rdCPF)
        Me.Panel3.Location = New System.Drawing.Point(18, 116)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(99, 20)
        Me.Panel3.TabIndex = 139
        '
        'rdCnpj
        '
        Me.rdCnpj.AutoSize = True
        Me.rdCnpj.ForeColor = System.Drawing.Color.Black
        Me.rdCnpj.Location = New System.Drawing.Point(80, 0)
        Me.rdCnpj.Name = "rdCnpj"
        Me.rdCnpj.Size = New System.Drawing.Size(14, 13)
        Me.rdCnpj.TabIndex = 1
        Me.rdCnpj.UseVisualStyleBackColor = True
        '
        'rdCPF
        '
        Me.rdCPF.AutoSize = True
        Me.rdCPF.Checked = True
        Me.rdCPF.ForeColor = System.Drawing.Color.Black
        Me.rdCPF.Location = New System.Drawing.Point(3, 0)
        Me.rdCPF.Margin = New System.Windows.Forms.Padding(0)
        Me.rdCPF.Name = "rdCPF"
        Me.rdCPF.Size = New System.Drawing.Size(77, 17)
        Me.rdCPF.TabIndex = 0
        Me.rdCPF.TabStop = True
        Me.rdCPF.Text = "CPF/CNPJ"
        Me.rdCPF.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(14, 49)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(52, 13)
        Me.Label9.TabIndex = 126
        Me.Label9.Text = "Telefone:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(13, 97)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(107, 13)
        Me.Label13.TabIndex = 139
        Me.Label13.Text = "Data do Nascimento:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(13, 140)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(106, 13)
        Me.Label10.TabIndex = 128
        Me.Label10.Text = "Dia do pagamento...:"
        '
        'txtNascimento
        '
        Me.txtNascimento.BackColor = System.Drawing.Color.White
        Me.txtNascimento.Location = New System.Drawing.Point(127, 93)
        Me.txtNascimento.Mask = "00/00/0000"
        Me.txtNascimento.Name = "txtNascimento"
        Me.txtNascimento.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtNascimento.Size = New System.Drawing.Size(121, 20)
        Me.txtNascimento.TabIndex = 134
        Me.txtNascimento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtNascimento.ValidatingType = GetType(Date)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 160)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(105, 13)
        Me.Label3.TabIndex = 129
        Me.Label3.Text = "Valor do pagamento:"
        '
        'btnAlterar
        '
        Me.btnAlterar.BackColor = System.Drawing.Color.Transparent
        Me.btnAlterar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAlterar.Enabled = False
        Me.btnAlterar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlterar.Location = New System.Drawing.Point(261, 135)
        Me.btnAlterar.Name = "btnAlterar"
        Me.btnAlterar.Size = New System.Drawing.Size(97, 38)
        Me.btnAlterar.TabIndex = 136
        Me.btnAlterar.Text = "Alterar Cadastro"
        Me.btnAlterar.UseVisualStyleBackColor = False
        '
        'txtNomePessoa
        '
        Me.txtNomePessoa.Location = New System.Drawing.Point(84, 6)
        Me.txtNomePessoa.MaxLength = 30
        Me.txtNomePessoa.Name = "txtNomePessoa"
        Me.txtNomePessoa.Size = New System.Drawing.Size(274, 20)
        Me.txtNomePessoa.TabIndex = 130
        '
        'txtDia
        '
        Me.txtDia.BackColor = System.Drawing.Color.White
        Me.txtDia.Location = New System.Drawing.Point(127, 135)
        Me.txtDia.Mask = "00"
        Me.txtDia.Name = "txtDia"
        Me.txtDia.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtDia.Size = New System.Drawing.Size(121, 20)
        Me.txtDia.TabIndex = 137
        Me.txtDia.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtDia.ValidatingType = GetType(Date)
        '
        'txtTelefone
        '
        Me.txtTelefone.Location = New System.Drawing.Point(84, 48)
        Me.txtTelefone.MaxLength = 30
        Me.txtTelefone.Name = "txtTelefone"
        Me.txtTelefone.Size = New System.Drawing.Size(274, 20)
        Me.txtTelefone.TabIndex = 132
        '
        'txtValor
        '
        Me.txtValor.BackColor = System.Drawing.Color.White
        Me.txtValor.Location = New System.Drawing.Point(127, 156)
        Me.txtValor.MaxLength = 30
        Me.txtValor.Name = "txtValor"
        Me.txtValor.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtValor.Size = New System.Drawing.Size(121, 20)
        Me.txtValor.TabIndex = 138
        Me.txtValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEndPessoa
        '
        Me.txtEndPessoa.Location = New System.Drawing.Point(84, 27)
        Me.txtEndPessoa.MaxLength = 50
        Me.txtEndPessoa.Name = "txtEndPessoa"
        Me.txtEndPessoa.Size = New System.Drawing.Size(274, 20)
        Me.txtEndPessoa.TabIndex = 131
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(15, 73)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(68, 13)
        Me.Label12.TabIndex = 134
        Me.Label12.Text = "Observação:"
        '
        'txtComentario
        '
        Me.txtComentario.Location = New System.Drawing.Point(84, 70)
        Me.txtComentario.MaxLength = 50
        Me.txtComentario.Name = "txtComentario"
        Me.txtComentario.Size = New System.Drawing.Size(274, 20)
        Me.txtComentario.TabIndex = 133
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.Color.Transparent
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Image = CType(resources.GetObject("btnCancelar.Image"), System.Drawing.Image)
        Me.btnCancelar.Location = New System.Drawing.Point(698, 28)
        Me.btnCancelar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(97, 28)
        Me.btnCancelar.TabIndex = 153
        Me.btnCancelar.Text = "  &Sair"
        Me.btnCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'frmGerenciarFull
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(847, 521)
        Me.Controls.Add(Me.pnlDetalhes)
        Me.Controls.Add(Me.pnlA)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "frmGerenciarFull"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "e-Igreja  *  GERENCIAR dízimos, doações, contribuições, colaboradores, despesas" & _
    "..."
        Me.pnlA.ResumeLayout(False)
        Me.pnlA.PerformLayout()
        Me.pnlTipo.ResumeLayout(False)
        Me.pnlTipo.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlDetalhes.ResumeLayout(False)
        Me.pnlDgv.ResumeLayout(False)
        CType(Me.dgvUmDizimista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTotaisPessoa.ResumeLayout(False)
        Me.pnlTotaisPessoa.PerformLayout()
        Me.pnlCadastro.ResumeLayout(False)
        Me.pnlEditar.ResumeLayout(False)
        Me.pnlEditar.PerformLayout()
        Me.pnlEditarS.ResumeLayout(False)
        Me.pnlEditarS.PerformLayout()
        Me.pnlEditarE.ResumeLayout(False)
        Me.pnlEditarE.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
