<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHistorico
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
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHistorico))
        Me.lblNovaSaida = New System.Windows.Forms.Label()
        Me.lblNovaEntrada = New System.Windows.Forms.Label()
        Me.dgvHS = New System.Windows.Forms.DataGridView()
        Me.dgvHE = New System.Windows.Forms.DataGridView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbSaida = New System.Windows.Forms.RadioButton()
        Me.rbEntrada = New System.Windows.Forms.RadioButton()
        Me.txtHistorico = New System.Windows.Forms.TextBox()
        Me.txtCodHistorico = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btnExcluirHistorico = New System.Windows.Forms.Button()
        Me.btnNovoHistorico = New System.Windows.Forms.Button()
        Me.btnSalvarHistorico = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        CType(Me.dgvHS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvHE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblNovaSaida
        '
        Me.lblNovaSaida.AutoSize = True
        Me.lblNovaSaida.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNovaSaida.ForeColor = System.Drawing.Color.Maroon
        Me.lblNovaSaida.Location = New System.Drawing.Point(353, 12)
        Me.lblNovaSaida.Name = "lblNovaSaida"
        Me.lblNovaSaida.Size = New System.Drawing.Size(145, 16)
        Me.lblNovaSaida.TabIndex = 91
        Me.lblNovaSaida.Text = "Históricos de Saída"
        '
        'lblNovaEntrada
        '
        Me.lblNovaEntrada.AutoSize = True
        Me.lblNovaEntrada.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNovaEntrada.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblNovaEntrada.Location = New System.Drawing.Point(28, 13)
        Me.lblNovaEntrada.Name = "lblNovaEntrada"
        Me.lblNovaEntrada.Size = New System.Drawing.Size(158, 16)
        Me.lblNovaEntrada.TabIndex = 90
        Me.lblNovaEntrada.Text = "Históricos de Entrada"
        '
        'dgvHS
        '
        Me.dgvHS.AllowUserToAddRows = False
        Me.dgvHS.AllowUserToDeleteRows = False
        Me.dgvHS.AllowUserToResizeRows = False
        Me.dgvHS.BackgroundColor = System.Drawing.Color.Silver
        Me.dgvHS.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me.dgvHS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle26.NullValue = " "
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvHS.DefaultCellStyle = DataGridViewCellStyle26
        Me.dgvHS.Location = New System.Drawing.Point(339, 31)
        Me.dgvHS.MultiSelect = False
        Me.dgvHS.Name = "dgvHS"
        Me.dgvHS.ReadOnly = True
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle27.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHS.RowHeadersDefaultCellStyle = DataGridViewCellStyle27
        Me.dgvHS.RowHeadersWidth = 21
        DataGridViewCellStyle28.NullValue = " "
        Me.dgvHS.RowsDefaultCellStyle = DataGridViewCellStyle28
        Me.dgvHS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvHS.Size = New System.Drawing.Size(300, 289)
        Me.dgvHS.TabIndex = 89
        '
        'dgvHE
        '
        Me.dgvHE.AllowUserToAddRows = False
        Me.dgvHE.AllowUserToDeleteRows = False
        Me.dgvHE.AllowUserToResizeRows = False
        Me.dgvHE.BackgroundColor = System.Drawing.Color.Silver
        Me.dgvHE.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHE.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvHE.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle14.NullValue = " "
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvHE.DefaultCellStyle = DataGridViewCellStyle14
        Me.dgvHE.Location = New System.Drawing.Point(14, 35)
        Me.dgvHE.MultiSelect = False
        Me.dgvHE.Name = "dgvHE"
        Me.dgvHE.ReadOnly = True
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHE.RowHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.dgvHE.RowHeadersWidth = 21
        DataGridViewCellStyle16.NullValue = " "
        Me.dgvHE.RowsDefaultCellStyle = DataGridViewCellStyle16
        Me.dgvHE.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvHE.Size = New System.Drawing.Size(300, 285)
        Me.dgvHE.TabIndex = 88
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Silver
        Me.GroupBox1.Controls.Add(Me.rbSaida)
        Me.GroupBox1.Controls.Add(Me.rbEntrada)
        Me.GroupBox1.Location = New System.Drawing.Point(95, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(237, 32)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'rbSaida
        '
        Me.rbSaida.AutoSize = True
        Me.rbSaida.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbSaida.Location = New System.Drawing.Point(136, 10)
        Me.rbSaida.Name = "rbSaida"
        Me.rbSaida.Size = New System.Drawing.Size(67, 21)
        Me.rbSaida.TabIndex = 89
        Me.rbSaida.Text = "Saída"
        Me.rbSaida.UseVisualStyleBackColor = True
        '
        'rbEntrada
        '
        Me.rbEntrada.AutoSize = True
        Me.rbEntrada.Checked = True
        Me.rbEntrada.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbEntrada.Location = New System.Drawing.Point(6, 10)
        Me.rbEntrada.Name = "rbEntrada"
        Me.rbEntrada.Size = New System.Drawing.Size(83, 21)
        Me.rbEntrada.TabIndex = 88
        Me.rbEntrada.TabStop = True
        Me.rbEntrada.Text = "Entrada"
        Me.rbEntrada.UseVisualStyleBackColor = True
        '
        'txtHistorico
        '
        Me.txtHistorico.BackColor = System.Drawing.Color.White
        Me.txtHistorico.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHistorico.Location = New System.Drawing.Point(97, 53)
        Me.txtHistorico.MaxLength = 25
        Me.txtHistorico.Multiline = True
        Me.txtHistorico.Name = "txtHistorico"
        Me.txtHistorico.Size = New System.Drawing.Size(358, 28)
        Me.txtHistorico.TabIndex = 4
        '
        'txtCodHistorico
        '
        Me.txtCodHistorico.BackColor = System.Drawing.Color.White
        Me.txtCodHistorico.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodHistorico.Location = New System.Drawing.Point(97, 17)
        Me.txtCodHistorico.MaxLength = 11
        Me.txtCodHistorico.Name = "txtCodHistorico"
        Me.txtCodHistorico.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCodHistorico.Size = New System.Drawing.Size(110, 22)
        Me.txtCodHistorico.TabIndex = 3
        Me.txtCodHistorico.TabStop = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(22, 59)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(64, 16)
        Me.Label16.TabIndex = 87
        Me.Label16.Text = "Histórico:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(39, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(55, 16)
        Me.Label15.TabIndex = 86
        Me.Label15.Text = "Código:"
        '
        'btnExcluirHistorico
        '
        Me.btnExcluirHistorico.BackColor = System.Drawing.Color.Transparent
        Me.btnExcluirHistorico.Enabled = False
        Me.btnExcluirHistorico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExcluirHistorico.Location = New System.Drawing.Point(529, 2)
        Me.btnExcluirHistorico.Name = "btnExcluirHistorico"
        Me.btnExcluirHistorico.Size = New System.Drawing.Size(85, 28)
        Me.btnExcluirHistorico.TabIndex = 24
        Me.btnExcluirHistorico.Text = "Excluir"
        Me.ToolTip1.SetToolTip(Me.btnExcluirHistorico, "Exclui o Histórico selecionado.")
        Me.btnExcluirHistorico.UseVisualStyleBackColor = False
        '
        'btnNovoHistorico
        '
        Me.btnNovoHistorico.BackColor = System.Drawing.Color.Transparent
        Me.btnNovoHistorico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNovoHistorico.Location = New System.Drawing.Point(529, 31)
        Me.btnNovoHistorico.Name = "btnNovoHistorico"
        Me.btnNovoHistorico.Size = New System.Drawing.Size(85, 28)
        Me.btnNovoHistorico.TabIndex = 23
        Me.btnNovoHistorico.Text = " Novo"
        Me.ToolTip1.SetToolTip(Me.btnNovoHistorico, "Permite a entrada de um novo Histórico.")
        Me.btnNovoHistorico.UseVisualStyleBackColor = False
        '
        'btnSalvarHistorico
        '
        Me.btnSalvarHistorico.BackColor = System.Drawing.Color.Transparent
        Me.btnSalvarHistorico.Enabled = False
        Me.btnSalvarHistorico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalvarHistorico.Location = New System.Drawing.Point(529, 67)
        Me.btnSalvarHistorico.Name = "btnSalvarHistorico"
        Me.btnSalvarHistorico.Size = New System.Drawing.Size(85, 28)
        Me.btnSalvarHistorico.TabIndex = 5
        Me.btnSalvarHistorico.Text = "Salvar"
        Me.ToolTip1.SetToolTip(Me.btnSalvarHistorico, "Salva o Histórico editado.")
        Me.btnSalvarHistorico.UseVisualStyleBackColor = False
        '
        'btnSair
        '
        Me.btnSair.BackColor = System.Drawing.Color.Transparent
        Me.btnSair.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSair.Image = CType(resources.GetObject("btnSair.Image"), System.Drawing.Image)
        Me.btnSair.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSair.Location = New System.Drawing.Point(529, 10)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(85, 28)
        Me.btnSair.TabIndex = 24
        Me.btnSair.Text = "Sair"
        Me.ToolTip1.SetToolTip(Me.btnSair, "Fechar a janela.")
        Me.btnSair.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(67, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(434, 20)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Histórico(descrição dos itens) nas Entradas e Saídas"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(10, 10)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(650, 53)
        Me.Panel1.TabIndex = 24
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.DarkGray
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.btnSair)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(10, 63)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(650, 50)
        Me.Panel2.TabIndex = 25
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.DarkGray
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.txtCodHistorico)
        Me.Panel3.Controls.Add(Me.btnSalvarHistorico)
        Me.Panel3.Controls.Add(Me.btnNovoHistorico)
        Me.Panel3.Controls.Add(Me.btnExcluirHistorico)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.txtHistorico)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel3.Location = New System.Drawing.Point(10, 113)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(650, 103)
        Me.Panel3.TabIndex = 26
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(213, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(114, 13)
        Me.Label2.TabIndex = 88
        Me.Label2.Text = "(preencher, se houver)"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.DarkGray
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.lblNovaSaida)
        Me.Panel4.Controls.Add(Me.dgvHS)
        Me.Panel4.Controls.Add(Me.lblNovaEntrada)
        Me.Panel4.Controls.Add(Me.dgvHE)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(10, 216)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(650, 327)
        Me.Panel4.TabIndex = 27
        '
        'frmHistorico
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(670, 553)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmHistorico"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "e-Igreja   *  edição dos históricos de Entrada e Saída"
        CType(Me.dgvHS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvHE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSalvarHistorico As System.Windows.Forms.Button
    Friend WithEvents btnNovoHistorico As System.Windows.Forms.Button
    Friend WithEvents btnExcluirHistorico As System.Windows.Forms.Button
    Friend WithEvents txtHistorico As System.Windows.Forms.TextBox
    Friend WithEvents txtCodHistorico As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbSaida As System.Windows.Forms.RadioButton
    Friend WithEvents rbEntrada As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents dgvHS As System.Windows.Forms.DataGridView
    Friend WithEvents dgvHE As System.Windows.Forms.DataGridView
    Friend WithEvents lblNovaSaida As System.Windows.Forms.Label
    Friend WithEvents lblNovaEntrada As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
