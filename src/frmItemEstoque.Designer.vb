<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmItemEstoque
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
        Me.dgvItem = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbUnidade = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbFornecedor = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtVUentrada = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtVUsaida = New System.Windows.Forms.TextBox()
        Me.btnNovo = New System.Windows.Forms.Button()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.btnExcluir = New System.Windows.Forms.Button()
        Me.btnFechar = New System.Windows.Forms.Button()
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvItem
        '
        Me.dgvItem.Location = New System.Drawing.Point(12, 12)
        Me.dgvItem.Size = New System.Drawing.Size(676, 250)
        Me.dgvItem.Name = "dgvItem"
        Me.dgvItem.TabIndex = 0
        Me.dgvItem.AllowUserToAddRows = False
        Me.dgvItem.AllowUserToDeleteRows = False
        Me.dgvItem.ReadOnly = True
        Me.dgvItem.MultiSelect = False
        Me.dgvItem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvItem.RowHeadersVisible = False
        Me.dgvItem.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvItem.BackgroundColor = System.Drawing.Color.White
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 278)
        Me.Label1.Size = New System.Drawing.Size(100, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Código:"
        '
        'txtCodigo
        '
        Me.txtCodigo.Location = New System.Drawing.Point(116, 275)
        Me.txtCodigo.Size = New System.Drawing.Size(150, 20)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.TabIndex = 2
        Me.txtCodigo.Text = ""
        Me.txtCodigo.MaxLength = 20
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 306)
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Nome:"
        '
        'txtNome
        '
        Me.txtNome.Location = New System.Drawing.Point(116, 303)
        Me.txtNome.Size = New System.Drawing.Size(350, 20)
        Me.txtNome.Name = "txtNome"
        Me.txtNome.TabIndex = 4
        Me.txtNome.Text = ""
        Me.txtNome.MaxLength = 50
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 334)
        Me.Label3.Size = New System.Drawing.Size(100, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Unidade:"
        '
        'cmbUnidade
        '
        Me.cmbUnidade.Location = New System.Drawing.Point(116, 331)
        Me.cmbUnidade.Size = New System.Drawing.Size(200, 21)
        Me.cmbUnidade.Name = "cmbUnidade"
        Me.cmbUnidade.TabIndex = 6
        Me.cmbUnidade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 362)
        Me.Label4.Size = New System.Drawing.Size(100, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Fornecedor:"
        '
        'cmbFornecedor
        '
        Me.cmbFornecedor.Location = New System.Drawing.Point(116, 359)
        Me.cmbFornecedor.Size = New System.Drawing.Size(350, 21)
        Me.cmbFornecedor.Name = "cmbFornecedor"
        Me.cmbFornecedor.TabIndex = 8
        Me.cmbFornecedor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(480, 278)
        Me.Label5.Size = New System.Drawing.Size(110, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Valor entrada:"
        '
        'txtVUentrada
        '
        Me.txtVUentrada.Location = New System.Drawing.Point(594, 275)
        Me.txtVUentrada.Size = New System.Drawing.Size(94, 20)
        Me.txtVUentrada.Name = "txtVUentrada"
        Me.txtVUentrada.TabIndex = 10
        Me.txtVUentrada.Text = "0,00"
        Me.txtVUentrada.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(480, 306)
        Me.Label6.Size = New System.Drawing.Size(110, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Valor saída:"
        '
        'txtVUsaida
        '
        Me.txtVUsaida.Location = New System.Drawing.Point(594, 303)
        Me.txtVUsaida.Size = New System.Drawing.Size(94, 20)
        Me.txtVUsaida.Name = "txtVUsaida"
        Me.txtVUsaida.TabIndex = 12
        Me.txtVUsaida.Text = "0,00"
        Me.txtVUsaida.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnNovo
        '
        Me.btnNovo.Location = New System.Drawing.Point(12, 450)
        Me.btnNovo.Size = New System.Drawing.Size(100, 32)
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.TabIndex = 13
        Me.btnNovo.Text = "&Novo"
        '
        'btnSalvar
        '
        Me.btnSalvar.Location = New System.Drawing.Point(120, 450)
        Me.btnSalvar.Size = New System.Drawing.Size(100, 32)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.TabIndex = 14
        Me.btnSalvar.Text = "&Salvar"
        '
        'btnExcluir
        '
        Me.btnExcluir.Location = New System.Drawing.Point(228, 450)
        Me.btnExcluir.Size = New System.Drawing.Size(100, 32)
        Me.btnExcluir.Name = "btnExcluir"
        Me.btnExcluir.TabIndex = 15
        Me.btnExcluir.Text = "&Excluir"
        '
        'btnFechar
        '
        Me.btnFechar.Location = New System.Drawing.Point(588, 450)
        Me.btnFechar.Size = New System.Drawing.Size(100, 32)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.TabIndex = 16
        Me.btnFechar.Text = "&Fechar"
        '
        'frmItemEstoque
        '
        Me.ClientSize = New System.Drawing.Size(700, 500)
        Me.Controls.Add(Me.dgvItem)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtNome)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbUnidade)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbFornecedor)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtVUentrada)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtVUsaida)
        Me.Controls.Add(Me.btnNovo)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.btnExcluir)
        Me.Controls.Add(Me.btnFechar)
        Me.Name = "frmItemEstoque"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "e-Igreja - Bens e Itens"
        CType(Me.dgvItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvItem As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbUnidade As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbFornecedor As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtVUentrada As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtVUsaida As System.Windows.Forms.TextBox
    Friend WithEvents btnNovo As System.Windows.Forms.Button
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
    Friend WithEvents btnExcluir As System.Windows.Forms.Button
    Friend WithEvents btnFechar As System.Windows.Forms.Button
End Class
