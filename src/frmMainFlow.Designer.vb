<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainFlow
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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.mnuLivro = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIncluirAno = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFechar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBancoDados = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRestaurarBD = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbAno = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblSaldoAnterior = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblSaldoAtual = New System.Windows.Forms.Label()
        Me.dgvLivro = New System.Windows.Forms.DataGridView()
        Me.lblDia = New System.Windows.Forms.Label()
        Me.dgvMovimento = New System.Windows.Forms.DataGridView()
        Me.rdEntrada = New System.Windows.Forms.RadioButton()
        Me.rdSaida = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbHistorico = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbPessoa = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtComplemento = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtValor = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtQuantidade = New System.Windows.Forms.TextBox()
        Me.btnNovo = New System.Windows.Forms.Button()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.btnExcluir = New System.Windows.Forms.Button()
        Me.btnFechar = New System.Windows.Forms.Button()
        CType(Me.dgvLivro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvMovimento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.TabIndex = 0
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLivro, Me.mnuBancoDados})
        '
        'mnuLivro
        '
        Me.mnuLivro.Name = "mnuLivro"
        Me.mnuLivro.Text = "&Livro"
        Me.mnuLivro.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuIncluirAno, Me.mnuFechar})
        '
        'mnuIncluirAno
        '
        Me.mnuIncluirAno.Name = "mnuIncluirAno"
        Me.mnuIncluirAno.Text = "&Incluir Ano Fiscal"
        '
        'mnuFechar
        '
        Me.mnuFechar.Name = "mnuFechar"
        Me.mnuFechar.Text = "&Fechar"
        '
        'mnuBancoDados
        '
        Me.mnuBancoDados.Name = "mnuBancoDados"
        Me.mnuBancoDados.Text = "&Banco de Dados"
        Me.mnuBancoDados.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRestaurarBD})
        '
        'mnuRestaurarBD
        '
        Me.mnuRestaurarBD.Name = "mnuRestaurarBD"
        Me.mnuRestaurarBD.Text = "&Restaurar"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 36)
        Me.Label1.Size = New System.Drawing.Size(40, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Ano:"
        '
        'cmbAno
        '
        Me.cmbAno.Location = New System.Drawing.Point(56, 33)
        Me.cmbAno.Size = New System.Drawing.Size(90, 21)
        Me.cmbAno.Name = "cmbAno"
        Me.cmbAno.TabIndex = 7
        Me.cmbAno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(170, 36)
        Me.Label2.Size = New System.Drawing.Size(110, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Saldo anterior:"
        '
        'lblSaldoAnterior
        '
        Me.lblSaldoAnterior.Location = New System.Drawing.Point(280, 36)
        Me.lblSaldoAnterior.Size = New System.Drawing.Size(130, 20)
        Me.lblSaldoAnterior.Name = "lblSaldoAnterior"
        Me.lblSaldoAnterior.TabIndex = 9
        Me.lblSaldoAnterior.Text = "0,00"
        Me.lblSaldoAnterior.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(430, 36)
        Me.Label3.Size = New System.Drawing.Size(90, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Saldo atual:"
        '
        'lblSaldoAtual
        '
        Me.lblSaldoAtual.Location = New System.Drawing.Point(520, 36)
        Me.lblSaldoAtual.Size = New System.Drawing.Size(130, 20)
        Me.lblSaldoAtual.Name = "lblSaldoAtual"
        Me.lblSaldoAtual.TabIndex = 11
        Me.lblSaldoAtual.Text = "0,00"
        Me.lblSaldoAtual.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'dgvLivro
        '
        Me.dgvLivro.Location = New System.Drawing.Point(12, 64)
        Me.dgvLivro.Size = New System.Drawing.Size(420, 520)
        Me.dgvLivro.Name = "dgvLivro"
        Me.dgvLivro.TabIndex = 12
        Me.dgvLivro.AllowUserToAddRows = False
        Me.dgvLivro.AllowUserToDeleteRows = False
        Me.dgvLivro.ReadOnly = True
        Me.dgvLivro.MultiSelect = False
        Me.dgvLivro.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLivro.RowHeadersVisible = False
        Me.dgvLivro.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvLivro.BackgroundColor = System.Drawing.Color.White
        '
        'lblDia
        '
        Me.lblDia.Location = New System.Drawing.Point(444, 64)
        Me.lblDia.Size = New System.Drawing.Size(444, 20)
        Me.lblDia.Name = "lblDia"
        Me.lblDia.TabIndex = 13
        Me.lblDia.Text = ""
        Me.lblDia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'dgvMovimento
        '
        Me.dgvMovimento.Location = New System.Drawing.Point(444, 88)
        Me.dgvMovimento.Size = New System.Drawing.Size(444, 250)
        Me.dgvMovimento.Name = "dgvMovimento"
        Me.dgvMovimento.TabIndex = 14
        Me.dgvMovimento.AllowUserToAddRows = False
        Me.dgvMovimento.AllowUserToDeleteRows = False
        Me.dgvMovimento.ReadOnly = True
        Me.dgvMovimento.MultiSelect = False
        Me.dgvMovimento.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMovimento.RowHeadersVisible = False
        Me.dgvMovimento.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvMovimento.BackgroundColor = System.Drawing.Color.White
        '
        'rdEntrada
        '
        Me.rdEntrada.Location = New System.Drawing.Point(444, 348)
        Me.rdEntrada.Size = New System.Drawing.Size(90, 22)
        Me.rdEntrada.Name = "rdEntrada"
        Me.rdEntrada.TabIndex = 15
        Me.rdEntrada.Text = "Entrada"
        Me.rdEntrada.Checked = True
        '
        'rdSaida
        '
        Me.rdSaida.Location = New System.Drawing.Point(540, 348)
        Me.rdSaida.Size = New System.Drawing.Size(90, 22)
        Me.rdSaida.Name = "rdSaida"
        Me.rdSaida.TabIndex = 16
        Me.rdSaida.Text = "Saída"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(444, 380)
        Me.Label4.Size = New System.Drawing.Size(100, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Histórico:"
        '
        'cmbHistorico
        '
        Me.cmbHistorico.Location = New System.Drawing.Point(548, 377)
        Me.cmbHistorico.Size = New System.Drawing.Size(340, 21)
        Me.cmbHistorico.Name = "cmbHistorico"
        Me.cmbHistorico.TabIndex = 18
        Me.cmbHistorico.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(444, 408)
        Me.Label5.Size = New System.Drawing.Size(100, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Pessoa:"
        '
        'cmbPessoa
        '
        Me.cmbPessoa.Location = New System.Drawing.Point(548, 405)
        Me.cmbPessoa.Size = New System.Drawing.Size(340, 21)
        Me.cmbPessoa.Name = "cmbPessoa"
        Me.cmbPessoa.TabIndex = 20
        Me.cmbPessoa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(444, 436)
        Me.Label6.Size = New System.Drawing.Size(100, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Complemento:"
        '
        'txtComplemento
        '
        Me.txtComplemento.Location = New System.Drawing.Point(548, 433)
        Me.txtComplemento.Size = New System.Drawing.Size(340, 20)
        Me.txtComplemento.Name = "txtComplemento"
        Me.txtComplemento.TabIndex = 22
        Me.txtComplemento.Text = ""
        Me.txtComplemento.MaxLength = 255
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(444, 464)
        Me.Label7.Size = New System.Drawing.Size(100, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "Valor:"
        '
        'txtValor
        '
        Me.txtValor.Location = New System.Drawing.Point(548, 461)
        Me.txtValor.Size = New System.Drawing.Size(120, 20)
        Me.txtValor.Name = "txtValor"
        Me.txtValor.TabIndex = 24
        Me.txtValor.Text = "0,00"
        Me.txtValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(690, 464)
        Me.Label8.Size = New System.Drawing.Size(90, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "Quantidade:"
        '
        'txtQuantidade
        '
        Me.txtQuantidade.Location = New System.Drawing.Point(784, 461)
        Me.txtQuantidade.Size = New System.Drawing.Size(104, 20)
        Me.txtQuantidade.Name = "txtQuantidade"
        Me.txtQuantidade.TabIndex = 26
        Me.txtQuantidade.Text = "1"
        '
        'btnNovo
        '
        Me.btnNovo.Location = New System.Drawing.Point(444, 550)
        Me.btnNovo.Size = New System.Drawing.Size(100, 30)
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.TabIndex = 27
        Me.btnNovo.Text = "&Novo"
        '
        'btnSalvar
        '
        Me.btnSalvar.Location = New System.Drawing.Point(552, 550)
        Me.btnSalvar.Size = New System.Drawing.Size(100, 30)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.TabIndex = 28
        Me.btnSalvar.Text = "&Salvar"
        '
        'btnExcluir
        '
        Me.btnExcluir.Location = New System.Drawing.Point(660, 550)
        Me.btnExcluir.Size = New System.Drawing.Size(100, 30)
        Me.btnExcluir.Name = "btnExcluir"
        Me.btnExcluir.TabIndex = 29
        Me.btnExcluir.Text = "&Excluir"
        '
        'btnFechar
        '
        Me.btnFechar.Location = New System.Drawing.Point(788, 550)
        Me.btnFechar.Size = New System.Drawing.Size(100, 30)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.TabIndex = 30
        Me.btnFechar.Text = "&Fechar"
        '
        'frmMainFlow
        '
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.Controls.Add(Me.mnuMain)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbAno)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblSaldoAnterior)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblSaldoAtual)
        Me.Controls.Add(Me.dgvLivro)
        Me.Controls.Add(Me.lblDia)
        Me.Controls.Add(Me.dgvMovimento)
        Me.Controls.Add(Me.rdEntrada)
        Me.Controls.Add(Me.rdSaida)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbHistorico)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbPessoa)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtComplemento)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtValor)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtQuantidade)
        Me.Controls.Add(Me.btnNovo)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.btnExcluir)
        Me.Controls.Add(Me.btnFechar)
        Me.MainMenuStrip = Me.mnuMain
        Me.Name = "frmMainFlow"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "e-Igreja - LivroCaixa"
        CType(Me.dgvLivro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvMovimento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuLivro As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIncluirAno As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFechar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBancoDados As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRestaurarBD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbAno As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblSaldoAnterior As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblSaldoAtual As System.Windows.Forms.Label
    Friend WithEvents dgvLivro As System.Windows.Forms.DataGridView
    Friend WithEvents lblDia As System.Windows.Forms.Label
    Friend WithEvents dgvMovimento As System.Windows.Forms.DataGridView
    Friend WithEvents rdEntrada As System.Windows.Forms.RadioButton
    Friend WithEvents rdSaida As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbHistorico As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbPessoa As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtComplemento As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtValor As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtQuantidade As System.Windows.Forms.TextBox
    Friend WithEvents btnNovo As System.Windows.Forms.Button
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
    Friend WithEvents btnExcluir As System.Windows.Forms.Button
    Friend WithEvents btnFechar As System.Windows.Forms.Button
End Class
