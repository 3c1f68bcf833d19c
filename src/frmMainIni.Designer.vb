<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainIni
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainIni))
        Me.tstMain = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstSegurança = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstBackup = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstCadastrar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstBens = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstInventario = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstListagem = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstSair = New System.Windows.Forms.ToolStripButton()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.mnuRede = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuConfigurar = New System.Windows.Forms.ToolStripMenuItem()
        Me.RedeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCopia = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCopiarBD = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRestaurarBD = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCadastrar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPessoa = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTipo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuIgreja = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHistorico = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSenha = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCadastarItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCadastrarFornecedor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCadastrarUnidade = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSerial = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuObterSerial = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEntrarSerial = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSerialAtual = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAjuda = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTutorial = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSuporte = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLicenca = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSobre = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblVersao = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblEmpresa = New System.Windows.Forms.Label()
        Me.picLivro = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.picGerenciar = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.picRelatorio = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.picEvento = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblModulo = New System.Windows.Forms.Label()
        Me.tstMain.SuspendLayout()
        Me.mnuMain.SuspendLayout()
        CType(Me.picLivro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGerenciar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRelatorio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEvento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tstMain
        '
        Me.tstMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tstMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.tstSegurança, Me.ToolStripSeparator2, Me.tstBackup, Me.ToolStripSeparator11, Me.ToolStripButton1, Me.ToolStripSeparator16, Me.tstCadastrar, Me.ToolStripSeparator3, Me.ToolStripButton3, Me.ToolStripSeparator9, Me.tstBens, Me.ToolStripSeparator5, Me.tstInventario, Me.ToolStripSeparator12, Me.ToolStripButton2, Me.ToolStripSeparator7, Me.tstListagem, Me.ToolStripSeparator20, Me.ToolStripSeparator4, Me.tstSair})
        Me.tstMain.Location = New System.Drawing.Point(10, 34)
        Me.tstMain.Name = "tstMain"
        Me.tstMain.Size = New System.Drawing.Size(671, 38)
        Me.tstMain.TabIndex = 5
        Me.tstMain.Text = "ToolStrip1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 38)
        '
        'tstSegurança
        '
        Me.tstSegurança.Image = CType(resources.GetObject("tstSegurança.Image"), System.Drawing.Image)
        Me.tstSegurança.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstSegurança.Name = "tstSegurança"
        Me.tstSegurança.Size = New System.Drawing.Size(89, 35)
        Me.tstSegurança.Text = "Dados Seguros"
        Me.tstSegurança.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tstSegurança.ToolTipText = "Segurança dos Dados"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 38)
        '
        'tstBackup
        '
        Me.tstBackup.Image = CType(resources.GetObject("tstBackup.Image"), System.Drawing.Image)
        Me.tstBackup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstBackup.Name = "tstBackup"
        Me.tstBackup.Size = New System.Drawing.Size(56, 35)
        Me.tstBackup.Text = " Backup "
        Me.tstBackup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tstBackup.ToolTipText = "Criar cópia de segurança do banco de dados."
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 38)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.BackColor = System.Drawing.Color.Gainsboro
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 35)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(6, 38)
        '
        'tstCadastrar
        '
        Me.tstCadastrar.Image = CType(resources.GetObject("tstCadastrar.Image"), System.Drawing.Image)
        Me.tstCadastrar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstCadastrar.Name = "tstCadastrar"
        Me.tstCadastrar.Size = New System.Drawing.Size(115, 35)
        Me.tstCadastrar.Text = "Cadastrar PessoaF/J"
        Me.tstCadastrar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tstCadastrar.ToolTipText = "PessoaF/J(dizimistas, doadores, colaboradores...)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 38)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 35)
        Me.ToolStripButton3.Text = "ToolStripButton3"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 38)
        '
        'tstBens
        '
        Me.tstBens.Image = CType(resources.GetObject("tstBens.Image"), System.Drawing.Image)
        Me.tstBens.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstBens.Name = "tstBens"
        Me.tstBens.Size = New System.Drawing.Size(73, 35)
        Me.tstBens.Text = "Bens e Itens"
        Me.tstBens.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tstBens.ToolTipText = "Consultar, cadastrar, editar..."
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 38)
        '
        'tstInventario
        '
        Me.tstInventario.Image = CType(resources.GetObject("tstInventario.Image"), System.Drawing.Image)
        Me.tstInventario.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstInventario.Name = "tstInventario"
        Me.tstInventario.Size = New System.Drawing.Size(64, 35)
        Me.tstInventario.Text = "Inventário"
        Me.tstInventario.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tstInventario.ToolTipText = "Criar / editar um inventário."
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 38)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 35)
        Me.ToolStripButton2.Text = "ToolStripButton3"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 38)
        '
        'tstListagem
        '
        Me.tstListagem.Image = CType(resources.GetObject("tstListagem.Image"), System.Drawing.Image)
        Me.tstListagem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstListagem.Name = "tstListagem"
        Me.tstListagem.Size = New System.Drawing.Size(63, 35)
        Me.tstListagem.Text = "Relatórios"
        Me.tstListagem.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tstListagem.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tstListagem.ToolTipText = "Relatórios diversos. Imprime e salva em WORD, PDF, EXCEL."
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(6, 38)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 38)
        '
        'tstSair
        '
        Me.tstSair.Image = CType(resources.GetObject("tstSair.Image"), System.Drawing.Image)
        Me.tstSair.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstSair.Name = "tstSair"
        Me.tstSair.Size = New System.Drawing.Size(48, 35)
        Me.tstSair.Text = "   &Sair   "
        Me.tstSair.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tstSair.ToolTipText = "Encerra o programa."
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRede, Me.mnuConfigurar, Me.mnuCopia, Me.mnuCadastrar, Me.mnuItem, Me.mnuSerial, Me.mnuAjuda})
        Me.mnuMain.Location = New System.Drawing.Point(10, 10)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(671, 24)
        Me.mnuMain.TabIndex = 4
        Me.mnuMain.Text = "MenuStrip1"
        '
        'mnuRede
        '
        Me.mnuRede.Name = "mnuRede"
        Me.mnuRede.Size = New System.Drawing.Size(88, 20)
        Me.mnuRede.Text = "Uso em &Rede"
        '
        'mnuConfigurar
        '
        Me.mnuConfigurar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RedeToolStripMenuItem})
        Me.mnuConfigurar.Name = "mnuConfigurar"
        Me.mnuConfigurar.Size = New System.Drawing.Size(76, 20)
        Me.mnuConfigurar.Text = "Co&nfigurar"
        Me.mnuConfigurar.Visible = False
        '
        'RedeToolStripMenuItem
        '
        Me.RedeToolStripMenuItem.Enabled = False
        Me.RedeToolStripMenuItem.Name = "RedeToolStripMenuItem"
        Me.RedeToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.RedeToolStripMenuItem.Text = "&Rede"
        '
        'mnuCopia
        '
        Me.mnuCopia.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCopiarBD, Me.ToolStripMenuItem1, Me.mnuRestaurarBD})
        Me.mnuCopia.Name = "mnuCopia"
        Me.mnuCopia.Size = New System.Drawing.Size(104, 20)
        Me.mnuCopia.Text = "&Banco de Dados"
        Me.mnuCopia.Visible = False
        '
        'mnuCopiarBD
        '
        Me.mnuCopiarBD.Name = "mnuCopiarBD"
        Me.mnuCopiarBD.Size = New System.Drawing.Size(211, 22)
        Me.mnuCopiarBD.Text = "&Copiar Banco de Dados"
        Me.mnuCopiarBD.ToolTipText = "Criar uma cópia dos dados. Um backup do arquivo de banco de dados."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(208, 6)
        '
        'mnuRestaurarBD
        '
        Me.mnuRestaurarBD.Name = "mnuRestaurarBD"
        Me.mnuRestaurarBD.Size = New System.Drawing.Size(211, 22)
        Me.mnuRestaurarBD.Text = "&Restaurar Banco de Dados"
        Me.mnuRestaurarBD.ToolTipText = "Recuperar os dados a partir de um backup."
        '
        'mnuCadastrar
        '
        Me.mnuCadastrar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPessoa, Me.ToolStripSeparator13, Me.mnuTipo, Me.ToolStripSeparator19, Me.mnuIgreja, Me.ToolStripMenuItem2, Me.mnuHistorico, Me.ToolStripMenuItem5, Me.mnuSenha, Me.ToolStripSeparator14})
        Me.mnuCadastrar.Name = "mnuCadastrar"
        Me.mnuCadastrar.Size = New System.Drawing.Size(69, 20)
        Me.mnuCadastrar.Text = "&Cadastrar"
        '
        'mnuPessoa
        '
        Me.mnuPessoa.Name = "mnuPessoa"
        Me.mnuPessoa.Size = New System.Drawing.Size(168, 22)
        Me.mnuPessoa.Text = "PessoaF/J"
        Me.mnuPessoa.ToolTipText = "PessoasFisicas/Jurídicas que interagem com a Igreja - dizimistas, vendedores, des" & _
            "pesas, doadores..."
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(165, 6)
        '
        'mnuTipo
        '
        Me.mnuTipo.Name = "mnuTipo"
        Me.mnuTipo.Size = New System.Drawing.Size(168, 22)
        Me.mnuTipo.Text = "Tipo de PessoaF/J"
        Me.mnuTipo.ToolTipText = "Categoria em que as PessoasF/J se equadram."
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(165, 6)
        '
        'mnuIgreja
        '
        Me.mnuIgreja.Name = "mnuIgreja"
        Me.mnuIgreja.Size = New System.Drawing.Size(168, 22)
        Me.mnuIgreja.Text = "&Igreja"
        Me.mnuIgreja.ToolTipText = "Nome, endereço, telefoene da Igreja."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(165, 6)
        '
        'mnuHistorico
        '
        Me.mnuHistorico.Name = "mnuHistorico"
        Me.mnuHistorico.Size = New System.Drawing.Size(168, 22)
        Me.mnuHistorico.Text = "&Histórico de E/S"
        Me.mnuHistorico.ToolTipText = "Histórico(descrição) das Entradas e Saídas."
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(165, 6)
        '
        'mnuSenha
        '
        Me.mnuSenha.Name = "mnuSenha"
        Me.mnuSenha.Size = New System.Drawing.Size(168, 22)
        Me.mnuSenha.Text = "&Senha de acesso"
        Me.mnuSenha.ToolTipText = "Senha de acesso ao LivroCaixa."
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(165, 6)
        '
        'mnuItem
        '
        Me.mnuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCadastarItem, Me.ToolStripSeparator6, Me.mnuCadastrarFornecedor, Me.ToolStripMenuItem3, Me.mnuCadastrarUnidade})
        Me.mnuItem.Name = "mnuItem"
        Me.mnuItem.Size = New System.Drawing.Size(81, 20)
        Me.mnuItem.Text = "Bens e &Itens"
        '
        'mnuCadastarItem
        '
        Me.mnuCadastarItem.Name = "mnuCadastarItem"
        Me.mnuCadastarItem.Size = New System.Drawing.Size(187, 22)
        Me.mnuCadastarItem.Text = "Cadastrar Bem/Item"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(184, 6)
        '
        'mnuCadastrarFornecedor
        '
        Me.mnuCadastrarFornecedor.Name = "mnuCadastrarFornecedor"
        Me.mnuCadastrarFornecedor.Size = New System.Drawing.Size(187, 22)
        Me.mnuCadastrarFornecedor.Text = "Cadastrar Fornecedor"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(184, 6)
        '
        'mnuCadastrarUnidade
        '
        Me.mnuCadastrarUnidade.Name = "mnuCadastrarUnidade"
        Me.mnuCadastrarUnidade.Size = New System.Drawing.Size(187, 22)
        Me.mnuCadastrarUnidade.Text = "Cadastrar Unidade"
        '
        'mnuSerial
        '
        Me.mnuSerial.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuObterSerial, Me.ToolStripMenuItem4, Me.mnuEntrarSerial, Me.ToolStripSeparator8, Me.mnuSerialAtual, Me.ToolStripSeparator10})
        Me.mnuSerial.Name = "mnuSerial"
        Me.mnuSerial.Size = New System.Drawing.Size(47, 20)
        Me.mnuSerial.Text = "S&erial"
        '
        'mnuObterSerial
        '
        Me.mnuObterSerial.Name = "mnuObterSerial"
        Me.mnuObterSerial.Size = New System.Drawing.Size(162, 22)
        Me.mnuObterSerial.Text = "&Obter Serial "
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(159, 6)
        '
        'mnuEntrarSerial
        '
        Me.mnuEntrarSerial.Name = "mnuEntrarSerial"
        Me.mnuEntrarSerial.Size = New System.Drawing.Size(162, 22)
        Me.mnuEntrarSerial.Text = "&Entrada do Serial"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(159, 6)
        '
        'mnuSerialAtual
        '
        Me.mnuSerialAtual.Name = "mnuSerialAtual"
        Me.mnuSerialAtual.Size = New System.Drawing.Size(162, 22)
        Me.mnuSerialAtual.Text = "&Serial Atual"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(159, 6)
        '
        'mnuAjuda
        '
        Me.mnuAjuda.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTutorial, Me.ToolStripMenuItem10, Me.mnuSuporte, Me.ToolStripMenuItem11, Me.mnuLicenca, Me.ToolStripMenuItem12, Me.mnuSobre})
        Me.mnuAjuda.Name = "mnuAjuda"
        Me.mnuAjuda.Size = New System.Drawing.Size(50, 20)
        Me.mnuAjuda.Text = "&Ajuda"
        '
        'mnuTutorial
        '
        Me.mnuTutorial.Name = "mnuTutorial"
        Me.mnuTutorial.Size = New System.Drawing.Size(152, 22)
        Me.mnuTutorial.Text = "&Tutorial"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(149, 6)
        '
        'mnuSuporte
        '
        Me.mnuSuporte.Name = "mnuSuporte"
        Me.mnuSuporte.Size = New System.Drawing.Size(152, 22)
        Me.mnuSuporte.Text = "&Obter suporte"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(149, 6)
        '
        'mnuLicenca
        '
        Me.mnuLicenca.Name = "mnuLicenca"
        Me.mnuLicenca.Size = New System.Drawing.Size(152, 22)
        Me.mnuLicenca.Text = "&Licença de uso"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(149, 6)
        '
        'mnuSobre
        '
        Me.mnuSobre.Name = "mnuSobre"
        Me.mnuSobre.Size = New System.Drawing.Size(152, 22)
        Me.mnuSobre.Text = "&Sobre..."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(467, 132)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(198, 13)
        Me.Label3.TabIndex = 132
        Me.Label3.Text = "Gerenciamento de despesas, doações..."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(514, 113)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(151, 13)
        Me.Label2.TabIndex = 131
        Me.Label2.Text = "Escrita do livro caixa da Igreja."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVersao
        '
        Me.lblVersao.AutoSize = True
        Me.lblVersao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersao.ForeColor = System.Drawing.Color.White
        Me.lblVersao.Location = New System.Drawing.Point(606, 94)
        Me.lblVersao.Name = "lblVersao"
        Me.lblVersao.Size = New System.Drawing.Size(57, 13)
        Me.lblVersao.TabIndex = 130
        Me.lblVersao.Text = "v.2 1929"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(548, 94)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 129
        Me.Label1.Text = "e-Igreja  "
        '
        'lblEmpresa
        '
        Me.lblEmpresa.AutoSize = True
        Me.lblEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmpresa.ForeColor = System.Drawing.Color.Maroon
        Me.lblEmpresa.Location = New System.Drawing.Point(52, 126)
        Me.lblEmpresa.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEmpresa.Name = "lblEmpresa"
        Me.lblEmpresa.Size = New System.Drawing.Size(145, 22)
        Me.lblEmpresa.TabIndex = 133
        Me.lblEmpresa.Text = "Nome da Igreja"
        '
        'picLivro
        '
        Me.picLivro.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picLivro.Image = CType(resources.GetObject("picLivro.Image"), System.Drawing.Image)
        Me.picLivro.Location = New System.Drawing.Point(123, 210)
        Me.picLivro.Name = "picLivro"
        Me.picLivro.Size = New System.Drawing.Size(50, 60)
        Me.picLivro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picLivro.TabIndex = 134
        Me.picLivro.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picLivro, "Escrita do LivroCaixa da Igreja. Lançamentos de Entrada e Saída.")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(111, 275)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 13)
        Me.Label4.TabIndex = 135
        Me.Label4.Text = "Livro Caixa"
        '
        'picGerenciar
        '
        Me.picGerenciar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picGerenciar.Image = CType(resources.GetObject("picGerenciar.Image"), System.Drawing.Image)
        Me.picGerenciar.Location = New System.Drawing.Point(239, 210)
        Me.picGerenciar.Name = "picGerenciar"
        Me.picGerenciar.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.picGerenciar.Size = New System.Drawing.Size(55, 60)
        Me.picGerenciar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picGerenciar.TabIndex = 136
        Me.picGerenciar.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picGerenciar, "Gerenciar PessoasF/J  que interagem com a Igreja(dizimistas, colaboradores...)")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(236, 275)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 13)
        Me.Label5.TabIndex = 137
        Me.Label5.Text = "Gerenciar"
        '
        'picRelatorio
        '
        Me.picRelatorio.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picRelatorio.Image = CType(resources.GetObject("picRelatorio.Image"), System.Drawing.Image)
        Me.picRelatorio.Location = New System.Drawing.Point(363, 210)
        Me.picRelatorio.Name = "picRelatorio"
        Me.picRelatorio.Size = New System.Drawing.Size(55, 60)
        Me.picRelatorio.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picRelatorio.TabIndex = 138
        Me.picRelatorio.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picRelatorio, "Relatórios diversos. Imprime e salva em WORD, PDF, EXCEL.")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(360, 275)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 13)
        Me.Label6.TabIndex = 139
        Me.Label6.Text = "Relatórios"
        '
        'picEvento
        '
        Me.picEvento.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picEvento.Image = CType(resources.GetObject("picEvento.Image"), System.Drawing.Image)
        Me.picEvento.Location = New System.Drawing.Point(488, 210)
        Me.picEvento.Name = "picEvento"
        Me.picEvento.Size = New System.Drawing.Size(55, 60)
        Me.picEvento.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picEvento.TabIndex = 140
        Me.picEvento.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picEvento, "Cadastrar eventos, participantes...")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(488, 275)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 13)
        Me.Label7.TabIndex = 141
        Me.Label7.Text = "Eventos"
        Me.ToolTip1.SetToolTip(Me.Label7, "Agenda de eventos da Igreja.")
        '
        'lblModulo
        '
        Me.lblModulo.AutoSize = True
        Me.lblModulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModulo.ForeColor = System.Drawing.Color.White
        Me.lblModulo.Location = New System.Drawing.Point(426, 94)
        Me.lblModulo.Name = "lblModulo"
        Me.lblModulo.Size = New System.Drawing.Size(116, 13)
        Me.lblModulo.TabIndex = 142
        Me.lblModulo.Text = "MÓDULO CLIENTE"
        Me.lblModulo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblModulo.Visible = False
        '
        'frmMainIni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkGray
        Me.ClientSize = New System.Drawing.Size(691, 419)
        Me.Controls.Add(Me.lblModulo)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.picEvento)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.picRelatorio)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.picGerenciar)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.picLivro)
        Me.Controls.Add(Me.lblEmpresa)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblVersao)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tstMain)
        Me.Controls.Add(Me.mnuMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(20, 20)
        Me.MaximumSize = New System.Drawing.Size(707, 457)
        Me.MinimumSize = New System.Drawing.Size(704, 439)
        Me.Name = "frmMainIni"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "e-Igreja  *   livro caixa e gerenciamento..."
        Me.tstMain.ResumeLayout(False)
        Me.tstMain.PerformLayout()
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        CType(Me.picLivro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGerenciar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRelatorio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEvento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tstMain As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tstSegurança As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tstBackup As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tstListagem As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tstCadastrar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tstSair As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuCadastrar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPessoa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuTipo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuIgreja As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHistorico As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSenha As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuConfigurar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRede As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCopia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCopiarBD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuRestaurarBD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSerial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuObterSerial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEntrarSerial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSerialAtual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAjuda As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTutorial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSuporte As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuLicenca As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSobre As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tstInventario As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblVersao As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblEmpresa As System.Windows.Forms.Label
    Friend WithEvents picLivro As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents picGerenciar As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents picRelatorio As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents picEvento As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tstBens As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCadastarItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCadastrarFornecedor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCadastrarUnidade As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblModulo As System.Windows.Forms.Label
End Class
