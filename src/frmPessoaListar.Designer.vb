<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPessoaListar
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
        Me.lblTipo = New System.Windows.Forms.Label()
        Me.dgvListagem = New System.Windows.Forms.DataGridView()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.btnFechar = New System.Windows.Forms.Button()
        CType(Me.dgvListagem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTipo
        '
        Me.lblTipo.Location = New System.Drawing.Point(12, 8)
        Me.lblTipo.Size = New System.Drawing.Size(500, 20)
        Me.lblTipo.Name = "lblTipo"
        Me.lblTipo.TabIndex = 0
        Me.lblTipo.Text = ""
        Me.lblTipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'dgvListagem
        '
        Me.dgvListagem.Location = New System.Drawing.Point(12, 32)
        Me.dgvListagem.Size = New System.Drawing.Size(736, 370)
        Me.dgvListagem.Name = "dgvListagem"
        Me.dgvListagem.TabIndex = 1
        Me.dgvListagem.AllowUserToAddRows = False
        Me.dgvListagem.AllowUserToDeleteRows = False
        Me.dgvListagem.ReadOnly = True
        Me.dgvListagem.MultiSelect = False
        Me.dgvListagem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvListagem.RowHeadersVisible = False
        Me.dgvListagem.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvListagem.BackgroundColor = System.Drawing.Color.White
        '
        'lblTotal
        '
        Me.lblTotal.Location = New System.Drawing.Point(12, 416)
        Me.lblTotal.Size = New System.Drawing.Size(300, 20)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.TabIndex = 2
        Me.lblTotal.Text = ""
        '
        'btnFechar
        '
        Me.btnFechar.Location = New System.Drawing.Point(638, 412)
        Me.btnFechar.Size = New System.Drawing.Size(110, 32)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.TabIndex = 3
        Me.btnFechar.Text = "&Fechar"
        '
        'frmPessoaListar
        '
        Me.ClientSize = New System.Drawing.Size(760, 460)
        Me.Controls.Add(Me.lblTipo)
        Me.Controls.Add(Me.dgvListagem)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.btnFechar)
        Me.Name = "frmPessoaListar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "e-Igreja - Listagem de PessoasF/J"
        CType(Me.dgvListagem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTipo As System.Windows.Forms.Label
    Friend WithEvents dgvListagem As System.Windows.Forms.DataGridView
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents btnFechar As System.Windows.Forms.Button
End Class
