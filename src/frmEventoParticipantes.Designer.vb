<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEventoParticipantes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEventoParticipantes))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblNomeDiaEvento = New System.Windows.Forms.Label()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.pnlBtn = New System.Windows.Forms.Panel()
        Me.btnExcluir = New System.Windows.Forms.Button()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.btnFechar = New System.Windows.Forms.Button()
        Me.btnNovo = New System.Windows.Forms.Button()
        Me.pnlDia = New System.Windows.Forms.Panel()
        Me.txtEmailParticipante = New System.Windows.Forms.TextBox()
        Me.txtNomeParticipante = New System.Windows.Forms.TextBox()
        Me.txtObsParticipante = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTelParticipante = New System.Windows.Forms.TextBox()
        Me.txtEndParticipante = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgvParticipante = New System.Windows.Forms.DataGridView()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.pnlBtn.SuspendLayout()
        Me.pnlDia.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvParticipante, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.lblNomeDiaEvento)
        Me.Panel1.Controls.Add(Me.lblTitulo)
        Me.Panel1.Controls.Add(Me.pnlBtn)
        Me.Panel1.Controls.Add(Me.pnlDia)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(10, 10)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel1.Size = New System.Drawing.Size(733, 255)
        Me.Panel1.TabIndex = 0
        '
        'lblNomeDiaEvento
        '
        Me.lblNomeDiaEvento.AutoSize = True
        Me.lblNomeDiaEvento.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeDiaEvento.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblNomeDiaEvento.Location = New System.Drawing.Point(307, 7)
        Me.lblNomeDiaEvento.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNomeDiaEvento.Name = "lblNomeDiaEvento"
        Me.lblNomeDiaEvento.Size = New System.Drawing.Size(149, 17)
        Me.lblNomeDiaEvento.TabIndex = 118
        Me.lblNomeDiaEvento.Text = "nome - data evento"
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblTitulo.Location = New System.Drawing.Point(113, 7)
        Me.lblTitulo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(191, 17)
        Me.lblTitulo.TabIndex = 117
        Me.lblTitulo.Text = "Participantes do Evento: "
        '
        'pnlBtn
        '
        Me.pnlBtn.Controls.Add(Me.btnExcluir)
        Me.pnlBtn.Controls.Add(Me.btnSalvar)
        Me.pnlBtn.Controls.Add(Me.btnFechar)
        Me.pnlBtn.Controls.Add(Me.btnNovo)
        Me.pnlBtn.Location = New System.Drawing.Point(577, 14)
        Me.pnlBtn.Name = "pnlBtn"
        Me.pnlBtn.Size = New System.Drawing.Size(128, 218)
        Me.pnlBtn.TabIndex = 116
        '
        'btnExcluir
        '
        Me.btnExcluir.BackColor = System.Drawing.Color.Transparent
        Me.btnExcluir.Enabled = False
        Me.btnExcluir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExcluir.Location = New System.Drawing.Point(17, 74)
        Me.btnExcluir.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExcluir.Name = "btnExcluir"
        Me.btnExcluir.Size = New System.Drawing.Size(95, 30)
        Me.btnExcluir.TabIndex = 111
        Me.btnExcluir.Text = "&Excluir"
        Me.btnExcluir.UseVisualStyleBackColor = False
        '
        'btnSalvar
        '
        Me.btnSalvar.BackColor = System.Drawing.Color.Transparent
        Me.btnSalvar.Enabled = False
        Me.btnSalvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalvar.Location = New System.Drawing.Point(17, 182)
        Me.btnSalvar.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(95, 30)
        Me.btnSalvar.TabIndex = 106
        Me.btnSalvar.Text = "&Salvar"
        Me.btnSalvar.UseVisualStyleBackColor = False
        '
        'btnFechar
        '
        Me.btnFechar.BackColor = System.Drawing.Color.Transparent
        Me.btnFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFechar.Image = CType(resources.GetObject("btnFechar.Image"), System.Drawing.Image)
        Me.btnFechar.Location = New System.Drawing.Point(17, 12)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.Size = New System.Drawing.Size(95, 30)
        Me.btnFechar.TabIndex = 110
        Me.btnFechar.Text = "&Fechar"
        Me.btnFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnFechar.UseVisualStyleBackColor = False
        '
        'btnNovo
        '
        Me.btnNovo.BackColor = System.Drawing.Color.Transparent
        Me.btnNovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNovo.Location = New System.Drawing.Point(17, 129)
        Me.btnNovo.Margin = New System.Windows.Forms.Padding(4)
        Me.btnNovo.Name = "btnNovo"
        Me.btnNovo.Size = New System.Drawing.Size(95, 30)
        Me.btnNovo.TabIndex = 107
        Me.btnNovo.Text = "&Novo"
        Me.btnNovo.UseVisualStyleBackColor = False
        '
        'pnlDia
        '
        Me.pnlDia.BackColor = System.Drawing.Color.LightGray
        Me.pnlDia.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlDia.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlDia.Controls.Add(Me.txtEmailParticipante)
        Me.pnlDia.Controls.Add(Me.txtNomeParticipante)
        Me.pnlDia.Controls.Add(Me.txtObsParticipante)
        Me.pnlDia.Controls.Add(Me.Label5)
        Me.pnlDia.Controls.Add(Me.Label3)
        Me.pnlDia.Controls.Add(Me.txtTelParticipante)
        Me.pnlDia.Controls.Add(Me.txtEndParticipante)
        Me.pnlDia.Controls.Add(Me.Label1)
        Me.pnlDia.Controls.Add(Me.Label7)
        Me.pnlDia.Controls.Add(Me.Label2)
        Me.pnlDia.Location = New System.Drawing.Point(11, 30)
        Me.pnlDia.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlDia.Name = "pnlDia"
        Me.pnlDia.Size = New System.Drawing.Size(544, 196)
        Me.pnlDia.TabIndex = 115
        '
        'txtEmailParticipante
        '
        Me.txtEmailParticipante.BackColor = System.Drawing.Color.White
        Me.txtEmailParticipante.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmailParticipante.Location = New System.Drawing.Point(114, 87)
        Me.txtEmailParticipante.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmailParticipante.MaxLength = 100
        Me.txtEmailParticipante.Name = "txtEmailParticipante"
        Me.txtEmailParticipante.Size = New System.Drawing.Size(419, 22)
        Me.txtEmailParticipante.TabIndex = 114
        '
        'txtNomeParticipante
        '
        Me.txtNomeParticipante.BackColor = System.Drawing.Color.White
        Me.txtNomeParticipante.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomeParticipante.Location = New System.Drawing.Point(114, 10)
        Me.txtNomeParticipante.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNomeParticipante.MaxLength = 50
        Me.txtNomeParticipante.Name = "txtNomeParticipante"
        Me.txtNomeParticipante.Size = New System.Drawing.Size(419, 22)
        Me.txtNomeParticipante.TabIndex = 94
        '
        'txtObsParticipante
        '
        Me.txtObsParticipante.BackColor = System.Drawing.Color.White
        Me.txtObsParticipante.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObsParticipante.Location = New System.Drawing.Point(114, 113)
        Me.txtObsParticipante.Margin = New System.Windows.Forms.Padding(4)
        Me.txtObsParticipante.MaxLength = 255
        Me.txtObsParticipante.Multiline = True
        Me.txtObsParticipante.Name = "txtObsParticipante"
        Me.txtObsParticipante.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtObsParticipante.Size = New System.Drawing.Size(419, 71)
        Me.txtObsParticipante.TabIndex = 99
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label5.Location = New System.Drawing.Point(41, 125)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 13)
        Me.Label5.TabIndex = 98
        Me.Label5.Text = "Observação"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label3.Location = New System.Drawing.Point(73, 92)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 13)
        Me.Label3.TabIndex = 96
        Me.Label3.Text = "Email"
        '
        'txtTelParticipante
        '
        Me.txtTelParticipante.BackColor = System.Drawing.Color.White
        Me.txtTelParticipante.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTelParticipante.Location = New System.Drawing.Point(114, 61)
        Me.txtTelParticipante.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTelParticipante.MaxLength = 50
        Me.txtTelParticipante.Name = "txtTelParticipante"
        Me.txtTelParticipante.Size = New System.Drawing.Size(419, 22)
        Me.txtTelParticipante.TabIndex = 95
        '
        'txtEndParticipante
        '
        Me.txtEndParticipante.BackColor = System.Drawing.Color.White
        Me.txtEndParticipante.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEndParticipante.Location = New System.Drawing.Point(114, 36)
        Me.txtEndParticipante.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEndParticipante.MaxLength = 50
        Me.txtEndParticipante.Name = "txtEndParticipante"
        Me.txtEndParticipante.Size = New System.Drawing.Size(419, 22)
        Me.txtEndParticipante.TabIndex = 113
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label1.Location = New System.Drawing.Point(3, 15)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Nome do Participante"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label7.Location = New System.Drawing.Point(58, 66)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 13)
        Me.Label7.TabIndex = 89
        Me.Label7.Text = "Telefone"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label2.Location = New System.Drawing.Point(55, 41)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Endereço "
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Silver
        Me.Panel2.Controls.Add(Me.dgvParticipante)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(10, 265)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel2.Size = New System.Drawing.Size(733, 264)
        Me.Panel2.TabIndex = 1
        '
        'dgvParticipante
        '
        Me.dgvParticipante.AllowUserToAddRows = False
        Me.dgvParticipante.AllowUserToDeleteRows = False
        Me.dgvParticipante.AllowUserToResizeRows = False
        Me.dgvParticipante.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvParticipante.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvParticipante.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvParticipante.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.NullValue = " "
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvParticipante.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvParticipante.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvParticipante.Location = New System.Drawing.Point(5, 5)
        Me.dgvParticipante.MultiSelect = False
        Me.dgvParticipante.Name = "dgvParticipante"
        Me.dgvParticipante.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvParticipante.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvParticipante.RowHeadersVisible = False
        Me.dgvParticipante.RowHeadersWidth = 21
        DataGridViewCellStyle4.NullValue = " "
        Me.dgvParticipante.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvParticipante.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvParticipante.Size = New System.Drawing.Size(723, 254)
        Me.dgvParticipante.TabIndex = 38
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(16, 239)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(355, 13)
        Me.Label4.TabIndex = 119
        Me.Label4.Text = "Clique no título da coluna para ordená-la. Clique novamente para inverter."
        '
        'frmEventoParticipantes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkGray
        Me.ClientSize = New System.Drawing.Size(753, 539)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEventoParticipantes"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.Text = "e-Igreja  *  Participantes do evento..."
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlBtn.ResumeLayout(False)
        Me.pnlDia.ResumeLayout(False)
        Me.pnlDia.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvParticipante, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents dgvParticipante As System.Windows.Forms.DataGridView
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents pnlBtn As System.Windows.Forms.Panel
    Friend WithEvents btnExcluir As System.Windows.Forms.Button
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
    Friend WithEvents btnFechar As System.Windows.Forms.Button
    Friend WithEvents btnNovo As System.Windows.Forms.Button
    Friend WithEvents pnlDia As System.Windows.Forms.Panel
    Friend WithEvents txtNomeParticipante As System.Windows.Forms.TextBox
    Friend WithEvents txtObsParticipante As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTelParticipante As System.Windows.Forms.TextBox
    Friend WithEvents txtEndParticipante As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblNomeDiaEvento As System.Windows.Forms.Label
    Friend WithEvents txtEmailParticipante As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
