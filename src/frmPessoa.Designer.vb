<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPessoa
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
        Me.lblInserir = New System.Windows.Forms.Label()
        Me.dgvPessoa = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbTipo = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNomePessoa = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtEndPessoa = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTelefone = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtComentario = New System.Windows.Forms.TextBox()
        Me.rdCPF = New System.Windows.Forms.RadioButton()
        Me.rdCnpj = New System.Windows.Forms.RadioButton()
        Me.txtCpfCnpj = New System.Windows.Forms.MaskedTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtNascimento = New System.Windows.Forms.MaskedTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtDia = New System.Windows.Forms.MaskedTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtValor = New System.Windows.Forms.TextBox()
        Me.btnNovo = New System.Windows.Forms.Button()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.btnExcluir = New System.Windows.Forms.Button()
        Me.btnFechar = New System.Windows.Forms.Button()
        CType(Me.dgvPessoa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblInserir
        '
        Me.lblInserir.Location = New System.Drawing.Point(12, 8)
        Me.lblInserir.Size = New System.Drawing.Size(400, 20)
        Me.lblInserir.Name = "lblInserir"
        Me.lblInserir.TabIndex = 0
        Me.lblInserir.Text = "Cadastrar nova PessoaF/J"
        Me.lblInserir.ForeColor = System.Drawing.Color.DarkRed
        '
        'dgvPessoa
        '
        Me.dgvPessoa.Location = New System.Drawing.Point(12, 32)
        Me.dgvPessoa.Size = New System.Drawing.Size(736, 250)
        Me.dgvPessoa.Name = "dgvPessoa"
        Me.dgvPessoa.TabIndex = 1
        Me.dgvPessoa.AllowUserToAddRows = False
        Me.dgvPessoa.AllowUserToDeleteRows = False
        Me.dgvPessoa.ReadOnly = True
        Me.dgvPessoa.MultiSelect = False
        Me.dgvPessoa.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPessoa.RowHeadersVisible = False
        Me.dgvPessoa.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvPessoa.BackgroundColor = System.Drawing.Color.White
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 296)
        Me.Label1.Size = New System.Drawing.Size(110, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Tipo:"
        '
        'cmbTipo
        '
        Me.cmbTipo.Location = New System.Drawing.Point(126, 293)
        Me.cmbTipo.Size = New System.Drawing.Size(250, 21)
        Me.cmbTipo.Name = "cmbTipo"
        Me.cmbTipo.TabIndex = 3
        Me.cmbTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 324)
        Me.Label2.Size = New System.Drawing.Size(110, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Nome:"
        '
        'txtNomePessoa
        '
        Me.txtNomePessoa.Location = New System.Drawing.Point(126, 321)
        Me.txtNomePessoa.Size = New System.Drawing.Size(250, 20)
        Me.txtNomePessoa.Name = "txtNomePessoa"
        Me.txtNomePessoa.TabIndex = 5
        Me.txtNomePessoa.Text = ""
        Me.txtNomePessoa.MaxLength = 30
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 352)
        Me.Label3.Size = New System.Drawing.Size(110, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Endereço:"
        '
        'txtEndPessoa
        '
        Me.txtEndPessoa.Location = New System.Drawing.Point(126, 349)
        Me.txtEndPessoa.Size = New System.Drawing.Size(250, 20)
        Me.txtEndPessoa.Name = "txtEndPessoa"
        Me.txtEndPessoa.TabIndex = 7
        Me.txtEndPessoa.Text = ""
        Me.txtEndPessoa.MaxLength = 50
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 380)
        Me.Label4.Size = New System.Drawing.Size(110, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Telefone:"
        '
        'txtTelefone
        '
        Me.txtTelefone.Location = New System.Drawing.Point(126, 377)
        Me.txtTelefone.Size = New System.Drawing.Size(250, 20)
        Me.txtTelefone.Name = "txtTelefone"
        Me.txtTelefone.TabIndex = 9
        Me.txtTelefone.Text = ""
        Me.txtTelefone.MaxLength = 30
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 408)
        Me.Label5.Size = New System.Drawing.Size(110, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Comentário:"
        '
        'txtComentario
        '
        Me.txtComentario.Location = New System.Drawing.Point(126, 405)
        Me.txtComentario.Size = New System.Drawing.Size(250, 20)
        Me.txtComentario.Name = "txtComentario"
        Me.txtComentario.TabIndex = 11
        Me.txtComentario.Text = ""
        Me.txtComentario.MaxLength = 50
        '
        'rdCPF
        '
        Me.rdCPF.Location = New System.Drawing.Point(400, 293)
        Me.rdCPF.Size = New System.Drawing.Size(70, 22)
        Me.rdCPF.Name = "rdCPF"
        Me.rdCPF.TabIndex = 12
        Me.rdCPF.Text = "CPF"
        Me.rdCPF.Checked = True
        '
        'rdCnpj
        '
        Me.rdCnpj.Location = New System.Drawing.Point(480, 293)
        Me.rdCnpj.Size = New System.Drawing.Size(70, 22)
        Me.rdCnpj.Name = "rdCnpj"
        Me.rdCnpj.TabIndex = 13
        Me.rdCnpj.Text = "CNPJ"
        '
        'txtCpfCnpj
        '
        Me.txtCpfCnpj.Location = New System.Drawing.Point(560, 293)
        Me.txtCpfCnpj.Size = New System.Drawing.Size(188, 20)
        Me.txtCpfCnpj.Name = "txtCpfCnpj"
        Me.txtCpfCnpj.TabIndex = 14
        Me.txtCpfCnpj.Mask = "000,000,000-00"
        Me.txtCpfCnpj.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(400, 324)
        Me.Label6.Size = New System.Drawing.Size(150, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Nascimento:"
        '
        'txtNascimento
        '
        Me.txtNascimento.Location = New System.Drawing.Point(560, 321)
        Me.txtNascimento.Size = New System.Drawing.Size(100, 20)
        Me.txtNascimento.Name = "txtNascimento"
        Me.txtNascimento.TabIndex = 16
        Me.txtNascimento.Mask = "00/00/0000"
        Me.txtNascimento.ValidatingType = GetType(Date)
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(400, 352)
        Me.Label7.Size = New System.Drawing.Size(150, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Dia do pagamento:"
        '
        'txtDia
        '
        Me.txtDia.Location = New System.Drawing.Point(560, 349)
        Me.txtDia.Size = New System.Drawing.Size(40, 20)
        Me.txtDia.Name = "txtDia"
        Me.txtDia.TabIndex = 18
        Me.txtDia.Mask = "00"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(400, 380)
        Me.Label8.Size = New System.Drawing.Size(150, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Valor:"
        '
        'txtValor
        '
        Me.txtValor.Location = New System.Drawing.Point(560, 377)
        Me.txtValor.Size = New System.Drawing.Size(100, 20)
        Me.txtValor.Name = "txtValor"
        Me.txtValor.TabIndex = 20
        Me.txtValor.Text = "0,00"
        Me.txtValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnNovo
        '
        Me.btnNovo.Location = New System.Drawing.Point(12, 510)
        Me.btnNovo.Size = New System.Drawing.Size(110, 32)
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.TabIndex = 21
        Me.btnNovo.Text = "&Novo"
        '
        'btnSalvar
        '
        Me.btnSalvar.Location = New System.Drawing.Point(132, 510)
        Me.btnSalvar.Size = New System.Drawing.Size(110, 32)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.TabIndex = 22
        Me.btnSalvar.Text = "&Salvar"
        '
        'btnExcluir
        '
        Me.btnExcluir.Location = New System.Drawing.Point(252, 510)
        Me.btnExcluir.Size = New System.Drawing.Size(110, 32)
        Me.btnExcluir.Name = "btnExcluir"
        Me.btnExcluir.TabIndex = 23
        Me.btnExcluir.Text = "&Excluir"
        '
        'btnFechar
        '
        Me.btnFechar.Location = New System.Drawing.Point(638, 510)
        Me.btnFechar.Size = New System.Drawing.Size(110, 32)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.TabIndex = 24
        Me.btnFechar.Text = "&Fechar"
        '
        'frmPessoa
        '
        Me.ClientSize = New System.Drawing.Size(760, 560)
        Me.Controls.Add(Me.lblInserir)
        Me.Controls.Add(Me.dgvPessoa)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbTipo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtNomePessoa)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtEndPessoa)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtTelefone)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtComentario)
        Me.Controls.Add(Me.rdCPF)
        Me.Controls.Add(Me.rdCnpj)
        Me.Controls.Add(Me.txtCpfCnpj)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtNascimento)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtDia)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtValor)
        Me.Controls.Add(Me.btnNovo)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.btnExcluir)
        Me.Controls.Add(Me.btnFechar)
        Me.Name = "frmPessoa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "e-Igreja - PessoaF/J"
        CType(Me.dgvPessoa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblInserir As System.Windows.Forms.Label
    Friend WithEvents dgvPessoa As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbTipo As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNomePessoa As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtEndPessoa As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTelefone As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtComentario As System.Windows.Forms.TextBox
    Friend WithEvents rdCPF As System.Windows.Forms.RadioButton
    Friend WithEvents rdCnpj As System.Windows.Forms.RadioButton
    Friend WithEvents txtCpfCnpj As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtNascimento As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDia As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtValor As System.Windows.Forms.TextBox
    Friend WithEvents btnNovo As System.Windows.Forms.Button
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
    Friend WithEvents btnExcluir As System.Windows.Forms.Button
    Friend WithEvents btnFechar As System.Windows.Forms.Button
End Class
