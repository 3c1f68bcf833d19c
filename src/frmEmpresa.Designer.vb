<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmpresa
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtEndereco = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTelefone = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCidade = New System.Windows.Forms.TextBox()
        Me.rdCPF = New System.Windows.Forms.RadioButton()
        Me.rdCnpj = New System.Windows.Forms.RadioButton()
        Me.txtCpfCnpj = New System.Windows.Forms.MaskedTextBox()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.btnFechar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Size = New System.Drawing.Size(100, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nome:"
        '
        'txtNome
        '
        Me.txtNome.Location = New System.Drawing.Point(116, 13)
        Me.txtNome.Size = New System.Drawing.Size(392, 20)
        Me.txtNome.Name = "txtNome"
        Me.txtNome.TabIndex = 1
        Me.txtNome.Text = ""
        Me.txtNome.MaxLength = 50
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 44)
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Endereço:"
        '
        'txtEndereco
        '
        Me.txtEndereco.Location = New System.Drawing.Point(116, 41)
        Me.txtEndereco.Size = New System.Drawing.Size(392, 20)
        Me.txtEndereco.Name = "txtEndereco"
        Me.txtEndereco.TabIndex = 3
        Me.txtEndereco.Text = ""
        Me.txtEndereco.MaxLength = 50
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 72)
        Me.Label3.Size = New System.Drawing.Size(100, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Telefone:"
        '
        'txtTelefone
        '
        Me.txtTelefone.Location = New System.Drawing.Point(116, 69)
        Me.txtTelefone.Size = New System.Drawing.Size(200, 20)
        Me.txtTelefone.Name = "txtTelefone"
        Me.txtTelefone.TabIndex = 5
        Me.txtTelefone.Text = ""
        Me.txtTelefone.MaxLength = 30
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 100)
        Me.Label4.Size = New System.Drawing.Size(100, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Cidade:"
        '
        'txtCidade
        '
        Me.txtCidade.Location = New System.Drawing.Point(116, 97)
        Me.txtCidade.Size = New System.Drawing.Size(392, 20)
        Me.txtCidade.Name = "txtCidade"
        Me.txtCidade.TabIndex = 7
        Me.txtCidade.Text = ""
        Me.txtCidade.MaxLength = 50
        '
        'rdCPF
        '
        Me.rdCPF.Location = New System.Drawing.Point(116, 125)
        Me.rdCPF.Size = New System.Drawing.Size(60, 22)
        Me.rdCPF.Name = "rdCPF"
        Me.rdCPF.TabIndex = 8
        Me.rdCPF.Text = "CPF"
        '
        'rdCnpj
        '
        Me.rdCnpj.Location = New System.Drawing.Point(180, 125)
        Me.rdCnpj.Size = New System.Drawing.Size(70, 22)
        Me.rdCnpj.Name = "rdCnpj"
        Me.rdCnpj.TabIndex = 9
        Me.rdCnpj.Text = "CNPJ"
        Me.rdCnpj.Checked = True
        '
        'txtCpfCnpj
        '
        Me.txtCpfCnpj.Location = New System.Drawing.Point(256, 125)
        Me.txtCpfCnpj.Size = New System.Drawing.Size(188, 20)
        Me.txtCpfCnpj.Name = "txtCpfCnpj"
        Me.txtCpfCnpj.TabIndex = 10
        Me.txtCpfCnpj.Mask = "00,000,000/0000-00"
        Me.txtCpfCnpj.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'btnSalvar
        '
        Me.btnSalvar.Location = New System.Drawing.Point(116, 210)
        Me.btnSalvar.Size = New System.Drawing.Size(110, 32)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.TabIndex = 11
        Me.btnSalvar.Text = "&Salvar"
        '
        'btnFechar
        '
        Me.btnFechar.Location = New System.Drawing.Point(398, 210)
        Me.btnFechar.Size = New System.Drawing.Size(110, 32)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.TabIndex = 12
        Me.btnFechar.Text = "&Fechar"
        '
        'frmEmpresa
        '
        Me.ClientSize = New System.Drawing.Size(520, 260)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtNome)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtEndereco)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtTelefone)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtCidade)
        Me.Controls.Add(Me.rdCPF)
        Me.Controls.Add(Me.rdCnpj)
        Me.Controls.Add(Me.txtCpfCnpj)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.btnFechar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEmpresa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "e-Igreja - Dados da Igreja"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtEndereco As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTelefone As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCidade As System.Windows.Forms.TextBox
    Friend WithEvents rdCPF As System.Windows.Forms.RadioButton
    Friend WithEvents rdCnpj As System.Windows.Forms.RadioButton
    Friend WithEvents txtCpfCnpj As System.Windows.Forms.MaskedTextBox
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
    Friend WithEvents btnFechar As System.Windows.Forms.Button
End Class
