<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEvento
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEvento))
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlDown = New System.Windows.Forms.Panel()
        Me.dgvEvento = New System.Windows.Forms.DataGridView()
        Me.pnlUp = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnListar = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.mskDiaFinal = New System.Windows.Forms.MaskedTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.mskDiaInicial = New System.Windows.Forms.MaskedTextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.rbEvento = New System.Windows.Forms.RadioButton()
        Me.rbEventoSelecionado = New System.Windows.Forms.RadioButton()
        Me.lblAlterar = New System.Windows.Forms.Label()
        Me.lblNovo = New System.Windows.Forms.Label()
        Me.btnFechar = New System.Windows.Forms.Button()
        Me.pnlBtn = New System.Windows.Forms.Panel()
        Me.btnExcluir = New System.Windows.Forms.Button()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.btnNovo = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnlDia = New System.Windows.Forms.Panel()
        Me.lblTotalParticipante = New System.Windows.Forms.Label()
        Me.dgvParticipante = New System.Windows.Forms.DataGridView()
        Me.txtNomeEvento = New System.Windows.Forms.TextBox()
        Me.picEditarParticipante = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtDiaEvento = New System.Windows.Forms.MaskedTextBox()
        Me.txtObsEvento = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtResponsavelEvento = New System.Windows.Forms.TextBox()
        Me.txtLocalEvento = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.dgvFornecedor = New System.Windows.Forms.DataGridView()
        Me.pnlDown.SuspendLayout()
        CType(Me.dgvEvento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlUp.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pnlBtn.SuspendLayout()
        Me.pnlDia.SuspendLayout()
        CType(Me.dgvParticipante, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEditarParticipante, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvFornecedor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlDown
        '
        Me.pnlDown.BackColor = System.Drawing.Color.Silver
        Me.pnlDown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDown.Controls.Add(Me.dgvEvento)
        Me.pnlDown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDown.Location = New System.Drawing.Point(5, 345)
        Me.pnlDown.Name = "pnlDown"
        Me.pnlDown.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlDown.Size = New System.Drawing.Size(774, 159)
        Me.pnlDown.TabIndex = 5
        '
        'dgvEvento
        '
        Me.dgvEvento.AllowUserToAddRows = False
        Me.dgvEvento.AllowUserToDeleteRows = False
        Me.dgvEvento.AllowUserToResizeRows = False
        Me.dgvEvento.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvEvento.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvEvento.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvEvento.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.NullValue = " "
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvEvento.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvEvento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvEvento.Location = New System.Drawing.Point(10, 10)
        Me.dgvEvento.MultiSelect = False
        Me.dgvEvento.Name = "dgvEvento"
        Me.dgvEvento.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvEvento.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvEvento.RowHeadersVisible = False
        Me.dgvEvento.RowHeadersWidth = 21
        DataGridViewCellStyle3.NullValue = " "
        Me.dgvEvento.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvEvento.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEvento.Size = New System.Drawing.Size(752, 137)
        Me.dgvEvento.TabIndex = 37
        '
        'pnlUp
        '
        Me.pnlUp.BackColor = System.Drawing.Color.Silver
        Me.pnlUp.Controls.Add(Me.GroupBox2)
        Me.pnlUp.Controls.Add(Me.GroupBox1)
        Me.pnlUp.Controls.Add(Me.lblAlterar)
        Me.pnlUp.Controls.Add(Me.lblNovo)
        Me.pnlUp.Controls.Add(Me.btnFechar)
        Me.pnlUp.Controls.Add(Me.pnlBtn)
        Me.pnlUp.Controls.Add(Me.Label4)
        Me.pnlUp.Controls.Add(Me.pnlDia)
        Me.pnlUp.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUp.Location = New System.Drawing.Point(5, 5)
        Me.pnlUp.Name = "pnlUp"
        Me.pnlUp.Size = New System.Drawing.Size(774, 340)
        Me.pnlUp.TabIndex = 4
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnListar)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.mskDiaFinal)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.mskDiaInicial)
        Me.GroupBox2.Location = New System.Drawing.Point(565, 114)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(206, 85)
        Me.GroupBox2.TabIndex = 115
        Me.GroupBox2.TabStop = False
        '
        'btnListar
        '
        Me.btnListar.BackColor = System.Drawing.Color.Transparent
        Me.btnListar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnListar.Location = New System.Drawing.Point(15, 19)
        Me.btnListar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnListar.Name = "btnListar"
        Me.btnListar.Size = New System.Drawing.Size(68, 24)
        Me.btnListar.TabIndex = 116
        Me.btnListar.Text = "&Listar"
        Me.ToolTip1.SetToolTip(Me.btnListar, "Lista os eventos no período selecionado.")
        Me.btnListar.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(91, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(104, 13)
        Me.Label10.TabIndex = 117
        Me.Label10.Text = "Eventos no período:"
        '
        'mskDiaFinal
        '
        Me.mskDiaFinal.BackColor = System.Drawing.Color.White
        Me.mskDiaFinal.Location = New System.Drawing.Point(119, 52)
        Me.mskDiaFinal.Mask = "00/00/0000"
        Me.mskDiaFinal.Name = "mskDiaFinal"
        Me.mskDiaFinal.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.mskDiaFinal.Size = New System.Drawing.Size(68, 20)
        Me.mskDiaFinal.TabIndex = 114
        Me.mskDiaFinal.Text = "88888888"
        Me.mskDiaFinal.ValidatingType = GetType(Date)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(97, 57)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(13, 13)
        Me.Label9.TabIndex = 115
        Me.Label9.Text = "a"
        '
        'mskDiaInicial
        '
        Me.mskDiaInicial.BackColor = System.Drawing.Color.White
        Me.mskDiaInicial.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mskDiaInicial.Location = New System.Drawing.Point(15, 53)
        Me.mskDiaInicial.Mask = "00/00/0000"
        Me.mskDiaInicial.Name = "mskDiaInicial"
        Me.mskDiaInicial.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.mskDiaInicial.Size = New System.Drawing.Size(68, 20)
        Me.mskDiaInicial.TabIndex = 113
        Me.mskDiaInicial.Text = "88888888"
        Me.mskDiaInicial.ValidatingType = GetType(Date)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnImprimir)
        Me.GroupBox1.Controls.Add(Me.rbEvento)
        Me.GroupBox1.Controls.Add(Me.rbEventoSelecionado)
        Me.GroupBox1.Location = New System.Drawing.Point(565, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(206, 75)
        Me.GroupBox1.TabIndex = 112
        Me.GroupBox1.TabStop = False
        '
        'btnImprimir
        '
        Me.btnImprimir.BackColor = System.Drawing.Color.Transparent
        Me.btnImprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImprimir.Location = New System.Drawing.Point(126, 39)
        Me.btnImprimir.Margin = New System.Windows.Forms.Padding(4)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(69, 24)
        Me.btnImprimir.TabIndex = 112
        Me.btnImprimir.Text = "&Imprimir"
        Me.ToolTip1.SetToolTip(Me.btnImprimir, "Imprime/Salva os eventos.")
        Me.btnImprimir.UseVisualStyleBackColor = False
        '
        'rbEvento
        '
        Me.rbEvento.AutoSize = True
        Me.rbEvento.Location = New System.Drawing.Point(6, 43)
        Me.rbEvento.Name = "rbEvento"
        Me.rbEvento.Size = New System.Drawing.Size(119, 17)
        Me.rbEvento.TabIndex = 1
        Me.rbEvento.Text = "Eventos do período"
        Me.rbEvento.UseVisualStyleBackColor = True
        '
        'rbEventoSelecionado
        '
        Me.rbEventoSelecionado.AutoSize = True
        Me.rbEventoSelecionado.Checked = True
        Me.rbEventoSelecionado.Location = New System.Drawing.Point(6, 18)
        Me.rbEventoSelecionado.Name = "rbEventoSelecionado"
        Me.rbEventoSelecionado.Size = New System.Drawing.Size(119, 17)
        Me.rbEventoSelecionado.TabIndex = 0
        Me.rbEventoSelecionado.TabStop = True
        Me.rbEventoSelecionado.Text = "Evento selecionado"
        Me.rbEventoSelecionado.UseVisualStyleBackColor = True
        '
        'lblAlterar
        '
        Me.lblAlterar.AutoSize = True
        Me.lblAlterar.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlterar.ForeColor = System.Drawing.Color.SaddleBrown
        Me.lblAlterar.Location = New System.Drawing.Point(209, 44)
        Me.lblAlterar.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAlterar.Name = "lblAlterar"
        Me.lblAlterar.Size = New System.Drawing.Size(206, 17)
        Me.lblAlterar.TabIndex = 114
        Me.lblAlterar.Text = "Alterar Evento Selecionado"
        Me.lblAlterar.Visible = False
        '
        'lblNovo
        '
        Me.lblNovo.AutoSize = True
        Me.lblNovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNovo.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblNovo.Location = New System.Drawing.Point(187, 44)
        Me.lblNovo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNovo.Name = "lblNovo"
        Me.lblNovo.Size = New System.Drawing.Size(176, 17)
        Me.lblNovo.TabIndex = 113
        Me.lblNovo.Text = "Cadastrar Novo Evento"
        Me.lblNovo.Visible = False
        '
        'btnFechar
        '
        Me.btnFechar.BackColor = System.Drawing.Color.Transparent
        Me.btnFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFechar.Image = CType(resources.GetObject("btnFechar.Image"), System.Drawing.Image)
        Me.btnFechar.Location = New System.Drawing.Point(691, 4)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.Size = New System.Drawing.Size(71, 28)
        Me.btnFechar.TabIndex = 110
        Me.btnFechar.Text = "&Fechar"
        Me.btnFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnFechar.UseVisualStyleBackColor = False
        '
        'pnlBtn
        '
        Me.pnlBtn.Controls.Add(Me.btnExcluir)
        Me.pnlBtn.Controls.Add(Me.btnSalvar)
        Me.pnlBtn.Controls.Add(Me.btnNovo)
        Me.pnlBtn.Location = New System.Drawing.Point(598, 213)
        Me.pnlBtn.Name = "pnlBtn"
        Me.pnlBtn.Size = New System.Drawing.Size(128, 121)
        Me.pnlBtn.TabIndex = 112
        '
        'btnExcluir
        '
        Me.btnExcluir.BackColor = System.Drawing.Color.Transparent
        Me.btnExcluir.Enabled = False
        Me.btnExcluir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExcluir.Location = New System.Drawing.Point(15, 7)
        Me.btnExcluir.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExcluir.Name = "btnExcluir"
        Me.btnExcluir.Size = New System.Drawing.Size(95, 30)
        Me.btnExcluir.TabIndex = 111
        Me.btnExcluir.Text = "&Excluir"
        Me.ToolTip1.SetToolTip(Me.btnExcluir, "Exclui o evento selecionado.")
        Me.btnExcluir.UseVisualStyleBackColor = False
        '
        'btnSalvar
        '
        Me.btnSalvar.BackColor = System.Drawing.Color.Transparent
        Me.btnSalvar.Enabled = False
        Me.btnSalvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalvar.Location = New System.Drawing.Point(15, 89)
        Me.btnSalvar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(95, 30)
        Me.btnSalvar.TabIndex = 106
        Me.btnSalvar.Text = "&Salvar"
        Me.ToolTip1.SetToolTip(Me.btnSalvar, "Salva o novo evento ou o evento alterado.")
        Me.btnSalvar.UseVisualStyleBackColor = False
        '
        'btnNovo
        '
        Me.btnNovo.BackColor = System.Drawing.Color.Transparent
        Me.btnNovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNovo.Location = New System.Drawing.Point(15, 48)
        Me.btnNovo.Margin = New System.Windows.Forms.Padding(4)
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.Size = New System.Drawing.Size(95, 30)
        Me.btnNovo.TabIndex = 107
        Me.btnNovo.Text = "&Novo"
        Me.ToolTip1.SetToolTip(Me.btnNovo, "Entrada de novo evento.")
        Me.btnNovo.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Maroon
        Me.Label4.Location = New System.Drawing.Point(45, 18)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(140, 22)
        Me.Label4.TabIndex = 109
        Me.Label4.Text = "E V E N T O S"
        '
        'pnlDia
        '
        Me.pnlDia.BackColor = System.Drawing.Color.LightGray
        Me.pnlDia.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlDia.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlDia.Controls.Add(Me.lblTotalParticipante)
        Me.pnlDia.Controls.Add(Me.dgvParticipante)
        Me.pnlDia.Controls.Add(Me.txtNomeEvento)
        Me.pnlDia.Controls.Add(Me.picEditarParticipante)
        Me.pnlDia.Controls.Add(Me.Label6)
        Me.pnlDia.Controls.Add(Me.txtDiaEvento)
        Me.pnlDia.Controls.Add(Me.txtObsEvento)
        Me.pnlDia.Controls.Add(Me.Label5)
        Me.pnlDia.Controls.Add(Me.Label3)
        Me.pnlDia.Controls.Add(Me.txtResponsavelEvento)
        Me.pnlDia.Controls.Add(Me.txtLocalEvento)
        Me.pnlDia.Controls.Add(Me.Label1)
        Me.pnlDia.Controls.Add(Me.Label7)
        Me.pnlDia.Controls.Add(Me.Label2)
        Me.pnlDia.Location = New System.Drawing.Point(14, 65)
        Me.pnlDia.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlDia.Name = "pnlDia"
        Me.pnlDia.Size = New System.Drawing.Size(544, 268)
        Me.pnlDia.TabIndex = 108
        '
        'lblTotalParticipante
        '
        Me.lblTotalParticipante.AutoSize = True
        Me.lblTotalParticipante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalParticipante.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblTotalParticipante.Location = New System.Drawing.Point(26, 113)
        Me.lblTotalParticipante.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTotalParticipante.Name = "lblTotalParticipante"
        Me.lblTotalParticipante.Size = New System.Drawing.Size(21, 13)
        Me.lblTotalParticipante.TabIndex = 115
        Me.lblTotalParticipante.Text = "00"
        '
        'dgvParticipante
        '
        Me.dgvParticipante.AllowUserToAddRows = False
        Me.dgvParticipante.AllowUserToDeleteRows = False
        Me.dgvParticipante.AllowUserToResizeRows = False
        Me.dgvParticipante.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.dgvParticipante.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvParticipante.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvParticipante.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.NullValue = " "
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvParticipante.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgvParticipante.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvParticipante.Location = New System.Drawing.Point(114, 88)
        Me.dgvParticipante.MultiSelect = False
        Me.dgvParticipante.Name = "dgvParticipante"
        Me.dgvParticipante.ReadOnly = True
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvParticipante.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvParticipante.RowHeadersVisible = False
        Me.dgvParticipante.RowHeadersWidth = 21
        DataGridViewCellStyle9.NullValue = " "
        Me.dgvParticipante.RowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvParticipante.Size = New System.Drawing.Size(419, 113)
        Me.dgvParticipante.TabIndex = 114
        '
        'txtNomeEvento
        '
        Me.txtNomeEvento.BackColor = System.Drawing.Color.White
        Me.txtNomeEvento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomeEvento.Location = New System.Drawing.Point(114, 10)
        Me.txtNomeEvento.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNomeEvento.MaxLength = 50
        Me.txtNomeEvento.Name = "txtNomeEvento"
        Me.txtNomeEvento.Size = New System.Drawing.Size(292, 22)
        Me.txtNomeEvento.TabIndex = 94
        '
        'picEditarParticipante
        '
        Me.picEditarParticipante.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picEditarParticipante.Image = CType(resources.GetObject("picEditarParticipante.Image"), System.Drawing.Image)
        Me.picEditarParticipante.Location = New System.Drawing.Point(85, 91)
        Me.picEditarParticipante.Name = "picEditarParticipante"
        Me.picEditarParticipante.Size = New System.Drawing.Size(20, 20)
        Me.picEditarParticipante.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picEditarParticipante.TabIndex = 113
        Me.picEditarParticipante.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picEditarParticipante, "Editar participantes.")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Maroon
        Me.Label6.Location = New System.Drawing.Point(414, 16)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(30, 13)
        Me.Label6.TabIndex = 101
        Me.Label6.Text = "Data"
        '
        'txtDiaEvento
        '
        Me.txtDiaEvento.BackColor = System.Drawing.Color.White
        Me.txtDiaEvento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiaEvento.Location = New System.Drawing.Point(447, 11)
        Me.txtDiaEvento.Mask = "00/00/0000"
        Me.txtDiaEvento.Name = "txtDiaEvento"
        Me.txtDiaEvento.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.txtDiaEvento.Size = New System.Drawing.Size(86, 22)
        Me.txtDiaEvento.TabIndex = 100
        Me.txtDiaEvento.ValidatingType = GetType(Date)
        '
        'txtObsEvento
        '
        Me.txtObsEvento.BackColor = System.Drawing.Color.White
        Me.txtObsEvento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObsEvento.Location = New System.Drawing.Point(7, 206)
        Me.txtObsEvento.Margin = New System.Windows.Forms.Padding(4)
        Me.txtObsEvento.MaxLength = 255
        Me.txtObsEvento.Multiline = True
        Me.txtObsEvento.Name = "txtObsEvento"
        Me.txtObsEvento.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtObsEvento.Size = New System.Drawing.Size(526, 53)
        Me.txtObsEvento.TabIndex = 99
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Maroon
        Me.Label5.Location = New System.Drawing.Point(7, 188)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 13)
        Me.Label5.TabIndex = 98
        Me.Label5.Text = "Observação..:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Maroon
        Me.Label3.Location = New System.Drawing.Point(4, 91)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 13)
        Me.Label3.TabIndex = 96
        Me.Label3.Text = "Participantes..:"
        '
        'txtResponsavelEvento
        '
        Me.txtResponsavelEvento.BackColor = System.Drawing.Color.White
        Me.txtResponsavelEvento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResponsavelEvento.Location = New System.Drawing.Point(114, 61)
        Me.txtResponsavelEvento.Margin = New System.Windows.Forms.Padding(4)
        Me.txtResponsavelEvento.MaxLength = 50
        Me.txtResponsavelEvento.Name = "txtResponsavelEvento"
        Me.txtResponsavelEvento.Size = New System.Drawing.Size(419, 22)
        Me.txtResponsavelEvento.TabIndex = 95
        '
        'txtLocalEvento
        '
        Me.txtLocalEvento.BackColor = System.Drawing.Color.White
        Me.txtLocalEvento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLocalEvento.Location = New System.Drawing.Point(114, 36)
        Me.txtLocalEvento.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLocalEvento.MaxLength = 50
        Me.txtLocalEvento.Name = "txtLocalEvento"
        Me.txtLocalEvento.Size = New System.Drawing.Size(419, 22)
        Me.txtLocalEvento.TabIndex = 113
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Maroon
        Me.Label1.Location = New System.Drawing.Point(4, 16)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Nome do Evento"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Maroon
        Me.Label7.Location = New System.Drawing.Point(4, 66)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(69, 13)
        Me.Label7.TabIndex = 89
        Me.Label7.Text = "Responsável"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Maroon
        Me.Label2.Location = New System.Drawing.Point(4, 41)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Endereço do Evento"
        '
        'dgvFornecedor
        '
        Me.dgvFornecedor.AllowUserToAddRows = False
        Me.dgvFornecedor.AllowUserToDeleteRows = False
        Me.dgvFornecedor.AllowUserToResizeRows = False
        Me.dgvFornecedor.BackgroundColor = System.Drawing.Color.Maroon
        Me.dgvFornecedor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFornecedor.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvFornecedor.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.NullValue = " "
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvFornecedor.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgvFornecedor.Location = New System.Drawing.Point(10, 10)
        Me.dgvFornecedor.MultiSelect = False
        Me.dgvFornecedor.Name = "dgvFornecedor"
        Me.dgvFornecedor.ReadOnly = True
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFornecedor.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvFornecedor.RowHeadersVisible = False
        Me.dgvFornecedor.RowHeadersWidth = 21
        DataGridViewCellStyle12.NullValue = " "
        Me.dgvFornecedor.RowsDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvFornecedor.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvFornecedor.Size = New System.Drawing.Size(50, 50)
        Me.dgvFornecedor.TabIndex = 0
        '
        'frmEvento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(784, 509)
        Me.Controls.Add(Me.pnlDown)
        Me.Controls.Add(Me.pnlUp)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEvento"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Text = "e-Igreja"
        Me.pnlDown.ResumeLayout(False)
        CType(Me.dgvEvento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlUp.ResumeLayout(False)
        Me.pnlUp.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pnlBtn.ResumeLayout(False)
        Me.pnlDia.ResumeLayout(False)
        Me.pnlDia.PerformLayout()
        CType(Me.dgvParticipante, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEditarParticipante, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvFornecedor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlDown As System.Windows.Forms.Panel
    Friend WithEvents dgvEvento As System.Windows.Forms.DataGridView
    Friend WithEvents pnlUp As System.Windows.Forms.Panel
    Friend WithEvents btnExcluir As System.Windows.Forms.Button
    Friend WithEvents btnFechar As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnNovo As System.Windows.Forms.Button
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
    Friend WithEvents pnlDia As System.Windows.Forms.Panel
    Friend WithEvents txtObsEvento As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtResponsavelEvento As System.Windows.Forms.TextBox
    Friend WithEvents txtLocalEvento As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlBtn As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDiaEvento As System.Windows.Forms.MaskedTextBox
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents picEditarParticipante As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents dgvFornecedor As System.Windows.Forms.DataGridView
    Friend WithEvents txtNomeEvento As System.Windows.Forms.TextBox
    Friend WithEvents lblAlterar As System.Windows.Forms.Label
    Friend WithEvents lblNovo As System.Windows.Forms.Label
    Friend WithEvents dgvParticipante As System.Windows.Forms.DataGridView
    Friend WithEvents lblTotalParticipante As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbEvento As System.Windows.Forms.RadioButton
    Friend WithEvents rbEventoSelecionado As System.Windows.Forms.RadioButton
    Friend WithEvents mskDiaFinal As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskDiaInicial As System.Windows.Forms.MaskedTextBox
    Friend WithEvents btnListar As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label

End Class
