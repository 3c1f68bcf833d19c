<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInventario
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
        Me.dgvInventario = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.mskDia = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtObs = New System.Windows.Forms.TextBox()
        Me.dgvItens = New System.Windows.Forms.DataGridView()
        Me.btnNovo = New System.Windows.Forms.Button()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.btnExcluir = New System.Windows.Forms.Button()
        Me.btnFechar = New System.Windows.Forms.Button()
        CType(Me.dgvInventario, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvItens, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvInventario
        '
        Me.dgvInventario.Location = New System.Drawing.Point(12, 12)
        Me.dgvInventario.Size = New System.Drawing.Size(676, 140)
        Me.dgvInventario.Name = "dgvInventario"
        Me.dgvInventario.TabIndex = 0
        Me.dgvInventario.AllowUserToAddRows = False
        Me.dgvInventario.AllowUserToDeleteRows = False
        Me.dgvInventario.ReadOnly = True
        Me.dgvInventario.MultiSelect = False
        Me.dgvInventario.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvInventario.RowHeadersVisible = False
        Me.dgvInventario.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvInventario.BackgroundColor = System.Drawing.Color.White
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 166)
        Me.Label1.Size = New System.Drawing.Size(60, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Data:"
        '
        'mskDia
        '
        Me.mskDia.Location = New System.Drawing.Point(76, 163)
        Me.mskDia.Size = New System.Drawing.Size(90, 20)
        Me.mskDia.Name = "mskDia"
        Me.mskDia.TabIndex = 2
        Me.mskDia.Mask = "00/00/0000"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(190, 166)
        Me.Label2.Size = New System.Drawing.Size(90, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Observação:"
        '
        'txtObs
        '
        Me.txtObs.Location = New System.Drawing.Point(284, 163)
        Me.txtObs.Size = New System.Drawing.Size(404, 20)
        Me.txtObs.Name = "txtObs"
        Me.txtObs.TabIndex = 4
        Me.txtObs.Text = ""
        Me.txtObs.MaxLength = 100
        '
        'dgvItens
        '
        Me.dgvItens.Location = New System.Drawing.Point(12, 194)
        Me.dgvItens.Size = New System.Drawing.Size(676, 290)
        Me.dgvItens.Name = "dgvItens"
        Me.dgvItens.TabIndex = 5
        Me.dgvItens.AllowUserToAddRows = False
        Me.dgvItens.AllowUserToDeleteRows = False
        Me.dgvItens.ReadOnly = False
        Me.dgvItens.MultiSelect = False
        Me.dgvItens.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvItens.RowHeadersVisible = False
        Me.dgvItens.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvItens.BackgroundColor = System.Drawing.Color.White
        '
        'btnNovo
        '
        Me.btnNovo.Location = New System.Drawing.Point(12, 494)
        Me.btnNovo.Size = New System.Drawing.Size(100, 32)
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.TabIndex = 6
        Me.btnNovo.Text = "&Novo"
        '
        'btnSalvar
        '
        Me.btnSalvar.Location = New System.Drawing.Point(120, 494)
        Me.btnSalvar.Size = New System.Drawing.Size(100, 32)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.TabIndex = 7
        Me.btnSalvar.Text = "&Salvar"
        '
        'btnExcluir
        '
        Me.btnExcluir.Location = New System.Drawing.Point(228, 494)
        Me.btnExcluir.Size = New System.Drawing.Size(100, 32)
        Me.btnExcluir.Name = "btnExcluir"
        Me.btnExcluir.TabIndex = 8
        Me.btnExcluir.Text = "&Excluir"
        '
        'btnFechar
        '
        Me.btnFechar.Location = New System.Drawing.Point(588, 494)
        Me.btnFechar.Size = New System.Drawing.Size(100, 32)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.TabIndex = 9
        Me.btnFechar.Text = "&Fechar"
        '
        'frmInventario
        '
        Me.ClientSize = New System.Drawing.Size(700, 540)
        Me.Controls.Add(Me.dgvInventario)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.mskDia)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtObs)
        Me.Controls.Add(Me.dgvItens)
        Me.Controls.Add(Me.btnNovo)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.btnExcluir)
        Me.Controls.Add(Me.btnFechar)
        Me.Name = "frmInventario"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "e-Igreja - Inventário"
        CType(Me.dgvInventario, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvItens, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvInventario As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents mskDia As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtObs As System.Windows.Forms.TextBox
    Friend WithEvents dgvItens As System.Windows.Forms.DataGridView
    Friend WithEvents btnNovo As System.Windows.Forms.Button
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
    Friend WithEvents btnExcluir As System.Windows.Forms.Button
    Friend WithEvents btnFechar As System.Windows.Forms.Button
End Class
