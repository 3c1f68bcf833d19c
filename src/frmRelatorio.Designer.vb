<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRelatorio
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRelatorio))
        Me.lblAno = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbDia = New System.Windows.Forms.ComboBox()
        Me.cmbMes = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tstMain = New System.Windows.Forms.ToolStrip()
        Me.tstRecibo = New System.Windows.Forms.ToolStripButton()
        Me.tstReciboManual = New System.Windows.Forms.ToolStripButton()
        Me.tstLivro = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstRazao = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstRazaoDetalhes = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstDiario = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstDiarioDetalhes = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstMensal = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstMensalDetalhes = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstAnual = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstAnualDetalhes = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstAnualTotal = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tstFechar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rpvLivro = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.tstMain.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblAno
        '
        Me.lblAno.AutoSize = True
        Me.lblAno.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAno.ForeColor = System.Drawing.Color.Maroon
        Me.lblAno.Location = New System.Drawing.Point(545, 13)
        Me.lblAno.Name = "lblAno"
        Me.lblAno.Size = New System.Drawing.Size(54, 24)
        Me.lblAno.TabIndex = 3
        Me.lblAno.Text = "2000"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.AliceBlue
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.cmbDia)
        Me.Panel2.Controls.Add(Me.cmbMes)
        Me.Panel2.Controls.Add(Me.lblAno)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Location = New System.Drawing.Point(1, 29)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(698, 43)
        Me.Panel2.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(453, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 17)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Dia:"
        '
        'cmbDia
        '
        Me.cmbDia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDia.FormattingEnabled = True
        Me.cmbDia.Items.AddRange(New Object() {"Janeiro", "Fevereiro", "Março", "Abril", "Maio", "Junho", "Julho", "Agosto", "Setembro", "Outubro", "Novembro", "Dezembro"})
        Me.cmbDia.Location = New System.Drawing.Point(486, 15)
        Me.cmbDia.Name = "cmbDia"
        Me.cmbDia.Size = New System.Drawing.Size(46, 23)
        Me.cmbDia.TabIndex = 7
        '
        'cmbMes
        '
        Me.cmbMes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMes.FormattingEnabled = True
        Me.cmbMes.Items.AddRange(New Object() {"Janeiro", "Fevereiro", "Março", "Abril", "Maio", "Junho", "Julho", "Agosto", "Setembro", "Outubro", "Novembro", "Dezembro"})
        Me.cmbMes.Location = New System.Drawing.Point(327, 14)
        Me.cmbMes.Name = "cmbMes"
        Me.cmbMes.Size = New System.Drawing.Size(111, 23)
        Me.cmbMes.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(305, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Selecione o  mês, dia. Em seguida,  a listagem."
        '
        'tstMain
        '
        Me.tstMain.BackColor = System.Drawing.Color.LightGray
        Me.tstMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tstRecibo, Me.tstReciboManual, Me.tstLivro, Me.ToolStripSeparator5, Me.tstRazao, Me.ToolStripSeparator8, Me.tstRazaoDetalhes, Me.ToolStripSeparator9, Me.tstDiario, Me.ToolStripSeparator7, Me.tstDiarioDetalhes, Me.ToolStripSeparator6, Me.tstMensal, Me.ToolStripSeparator1, Me.tstMensalDetalhes, Me.ToolStripSeparator2, Me.tstAnual, Me.ToolStripSeparator3, Me.tstAnualDetalhes, Me.ToolStripSeparator4, Me.tstAnualTotal, Me.ToolStripSeparator10, Me.tstFechar, Me.ToolStripSeparator11})
        Me.tstMain.Location = New System.Drawing.Point(0, 0)
        Me.tstMain.Name = "tstMain"
        Me.tstMain.Size = New System.Drawing.Size(874, 38)
        Me.tstMain.TabIndex = 12
        Me.tstMain.Text = "ToolStrip1"
        '
        'tstRecibo
        '
        Me.tstRecibo.AutoSize = False
        Me.tstRecibo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.tstRecibo.Image = CType(resources.GetObject("tstRecibo.Image"), System.Drawing.Image)
        Me.tstRecibo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstRecibo.Name = "tstRecibo"
        Me.tstRecibo.Size = New System.Drawing.Size(0, 35)
        '
        'tstReciboManual
        '
        Me.tstReciboManual.AutoSize = False
        Me.tstReciboManual.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.tstReciboManual.Image = CType(resources.GetObject("tstReciboManual.Image"), System.Drawing.Image)
        Me.tstReciboManual.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstReciboManual.Name = "tstReciboManual"
        Me.tstReciboManual.Size = New System.Drawing.Size(0, 35)
        '
        'tstLivro
        '
        Me.tstLivro.Image = CType(resources.GetObject("tstLivro.Image"), System.Drawing.Image)
        Me.tstLivro.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstLivro.Name = "tstLivro"
        Me.tstLivro.Size = New System.Drawing.Size(65, 35)
        Me.tstLivro.Text = "LivroCaixa"
        Me.tstLivro.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tstLivro.ToolTipText = "Relatório para compor o LivroCaixa."
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 38)
        '
        'tstRazao
        '
        Me.tstRazao.Image = CType(resources.GetObject("tstRazao.Image"), System.Drawing.Image)
        Me.tstRazao.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstRazao.Name = "tstRazao"
        Me.tstRazao.Size = New System.Drawing.Size(68, 35)
        Me.tstRazao.Text = "LivroRazão"
        Me.tstRazao.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tstRazao.ToolTipText = "LivroRazão de Históricos"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 38)
        '
        'tstRazaoDetalhes
        '
        Me.tstRazaoDetalhes.Image = CType(resources.GetObject("tstRazaoDetalhes.Image"), System.Drawing.Image)
        Me.tstRazaoDetalhes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstRazaoDetalhes.Name = "tstRazaoDetalhes"
        Me.tstRazaoDetalhes.Size = New System.Drawing.Size(95, 35)
        Me.tstRazaoDetalhes.Text = "Razão+Detalhes"
        Me.tstRazaoDetalhes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tstRazaoDetalhes.ToolTipText = "Históricos + Detalhes"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 38)
        '
        'tstDiario
        '
        Me.tstDiario.Image = CType(resources.GetObject("tstDiario.Image"), System.Drawing.Image)
        Me.tstDiario.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstDiario.Name = "tstDiario"
        Me.tstDiario.Size = New System.Drawing.Size(42, 35)
        Me.tstDiario.Text = "Diário"
        Me.tstDiario.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 38)
        '
        'tstDiarioDetalhes
        '
        Me.tstDiarioDetalhes.Image = CType(resources.GetObject("tstDiarioDetalhes.Image"), System.Drawing.Image)
        Me.tstDiarioDetalhes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstDiarioDetalhes.Name = "tstDiarioDetalhes"
        Me.tstDiarioDetalhes.Size = New System.Drawing.Size(95, 35)
        Me.tstDiarioDetalhes.Text = "Diário+Detalhes"
        Me.tstDiarioDetalhes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 38)
        '
        'tstMensal
        '
        Me.tstMensal.Image = CType(resources.GetObject("tstMensal.Image"), System.Drawing.Image)
        Me.tstMensal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstMensal.Name = "tstMensal"
        Me.tstMensal.Size = New System.Drawing.Size(55, 35)
        Me.tstMensal.Text = " Mensal "
        Me.tstMensal.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tstMensal.ToolTipText = "Entradas e saídas diárias do mês selecionado."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 38)
        '
        'tstMensalDetalhes
        '
        Me.tstMensalDetalhes.Image = CType(resources.GetObject("tstMensalDetalhes.Image"), System.Drawing.Image)
        Me.tstMensalDetalhes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstMensalDetalhes.Name = "tstMensalDetalhes"
        Me.tstMensalDetalhes.Size = New System.Drawing.Size(102, 35)
        Me.tstMensalDetalhes.Text = "Mensal+Detalhes"
        Me.tstMensalDetalhes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tstMensalDetalhes.ToolTipText = "Entradas e saídas diárias + detalhes, do mês selecionado."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 38)
        '
        'tstAnual
        '
        Me.tstAnual.Image = CType(resources.GetObject("tstAnual.Image"), System.Drawing.Image)
        Me.tstAnual.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstAnual.Name = "tstAnual"
        Me.tstAnual.Size = New System.Drawing.Size(48, 35)
        Me.tstAnual.Text = " Anual "
        Me.tstAnual.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 38)
        '
        'tstAnualDetalhes
        '
        Me.tstAnualDetalhes.Image = CType(resources.GetObject("tstAnualDetalhes.Image"), System.Drawing.Image)
        Me.tstAnualDetalhes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstAnualDetalhes.Name = "tstAnualDetalhes"
        Me.tstAnualDetalhes.Size = New System.Drawing.Size(95, 35)
        Me.tstAnualDetalhes.Text = "Anual+Detalhes"
        Me.tstAnualDetalhes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 38)
        '
        'tstAnualTotal
        '
        Me.tstAnualTotal.Image = CType(resources.GetObject("tstAnualTotal.Image"), System.Drawing.Image)
        Me.tstAnualTotal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstAnualTotal.Name = "tstAnualTotal"
        Me.tstAnualTotal.Size = New System.Drawing.Size(72, 35)
        Me.tstAnualTotal.Text = "Anual Total"
        Me.tstAnualTotal.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tstAnualTotal.ToolTipText = "Todos os anos existentes no banco de dados."
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 38)
        '
        'tstFechar
        '
        Me.tstFechar.Image = CType(resources.GetObject("tstFechar.Image"), System.Drawing.Image)
        Me.tstFechar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstFechar.Name = "tstFechar"
        Me.tstFechar.Size = New System.Drawing.Size(52, 35)
        Me.tstFechar.Text = " Fechar "
        Me.tstFechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tstFechar.ToolTipText = "Fechar a janela."
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 38)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rpvLivro)
        Me.Panel1.Location = New System.Drawing.Point(1, 76)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(698, 246)
        Me.Panel1.TabIndex = 13
        '
        'rpvLivro
        '
        Me.rpvLivro.Location = New System.Drawing.Point(1, 1)
        Me.rpvLivro.Name = "rpvLivro"
        Me.rpvLivro.Size = New System.Drawing.Size(333, 149)
        Me.rpvLivro.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(705, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(144, 26)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "tstRecibo e tstReciboManual" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "no início width=0 autosizeF"
        Me.Label2.Visible = False
        '
        'frmRelatorio
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(874, 503)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.tstMain)
        Me.Controls.Add(Me.Panel2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRelatorio"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "e-Igreja   *   Relatórios..."
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.tstMain.ResumeLayout(False)
        Me.tstMain.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblAno As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tstMain As System.Windows.Forms.ToolStrip
    Friend WithEvents tstMensal As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tstMensalDetalhes As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tstAnual As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tstAnualDetalhes As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbMes As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tstFechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tstLivro As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rpvLivro As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents tstDiario As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tstDiarioDetalhes As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbDia As System.Windows.Forms.ComboBox
    Friend WithEvents tstRazao As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tstRazaoDetalhes As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tstRecibo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tstReciboManual As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tstAnualTotal As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
End Class
