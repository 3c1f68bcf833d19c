<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUnidade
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
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.dgvNome = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.btnNovo = New System.Windows.Forms.Button()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.btnExcluir = New System.Windows.Forms.Button()
        Me.btnFechar = New System.Windows.Forms.Button()
        CType(Me.dgvNome, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitulo
        '
        Me.lblTitulo.Location = New System.Drawing.Point(12, 8)
        Me.lblTitulo.Size = New System.Drawing.Size(436, 20)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.TabIndex = 0
        Me.lblTitulo.Text = "Unidades de medida dos bens e itens"
        '
        'dgvNome
        '
        Me.dgvNome.Location = New System.Drawing.Point(12, 32)
        Me.dgvNome.Size = New System.Drawing.Size(436, 230)
        Me.dgvNome.Name = "dgvNome"
        Me.dgvNome.TabIndex = 1
        Me.dgvNome.AllowUserToAddRows = False
        Me.dgvNome.AllowUserToDeleteRows = False
        Me.dgvNome.ReadOnly = True
        Me.dgvNome.MultiSelect = False
        Me.dgvNome.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvNome.RowHeadersVisible = False
        Me.dgvNome.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvNome.BackgroundColor = System.Drawing.Color.White
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 278)
        Me.Label1.Size = New System.Drawing.Size(60, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Nome:"
        '
        'txtNome
        '
        Me.txtNome.Location = New System.Drawing.Point(76, 275)
        Me.txtNome.Size = New System.Drawing.Size(372, 20)
        Me.txtNome.Name = "txtNome"
        Me.txtNome.TabIndex = 3
        Me.txtNome.Text = ""
        Me.txtNome.MaxLength = 30
        '
        'btnNovo
        '
        Me.btnNovo.Location = New System.Drawing.Point(12, 330)
        Me.btnNovo.Size = New System.Drawing.Size(100, 32)
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.TabIndex = 4
        Me.btnNovo.Text = "&Novo"
        '
        'btnSalvar
        '
        Me.btnSalvar.Location = New System.Drawing.Point(120, 330)
        Me.btnSalvar.Size = New System.Drawing.Size(100, 32)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.TabIndex = 5
        Me.btnSalvar.Text = "&Salvar"
        '
        'btnExcluir
        '
        Me.btnExcluir.Location = New System.Drawing.Point(228, 330)
        Me.btnExcluir.Size = New System.Drawing.Size(100, 32)
        Me.btnExcluir.Name = "btnExcluir"
        Me.btnExcluir.TabIndex = 6
        Me.btnExcluir.Text = "&Excluir"
        '
        'btnFechar
        '
        Me.btnFechar.Location = New System.Drawing.Point(348, 330)
        Me.btnFechar.Size = New System.Drawing.Size(100, 32)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.TabIndex = 7
        Me.btnFechar.Text = "&Fechar"
        '
        'frmUnidade
        '
        Me.ClientSize = New System.Drawing.Size(460, 380)
        Me.Controls.Add(Me.lblTitulo)
        Me.Controls.Add(Me.dgvNome)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtNome)
        Me.Controls.Add(Me.btnNovo)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.btnExcluir)
        Me.Controls.Add(Me.btnFechar)
        Me.Name = "frmUnidade"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "e-Igreja - Unidades"
        CType(Me.dgvNome, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents dgvNome As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents btnNovo As System.Windows.Forms.Button
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
    Friend WithEvents btnExcluir As System.Windows.Forms.Button
    Friend WithEvents btnFechar As System.Windows.Forms.Button
End Class
