<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRede_Client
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRede_Client))
        Me.btnAjuda = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.tabRequisitos = New System.Windows.Forms.TabPage()
        Me.pnlDown = New System.Windows.Forms.Panel()
        Me.linkFirebird25 = New System.Windows.Forms.LinkLabel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtEndServer = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.pnlUp = New System.Windows.Forms.Panel()
        Me.txtHelp = New System.Windows.Forms.TextBox()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.btnSalvarEndServer = New System.Windows.Forms.Button()
        Me.tabMain.SuspendLayout()
        Me.tabRequisitos.SuspendLayout()
        Me.pnlDown.SuspendLayout()
        Me.pnlUp.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnAjuda
        '
        Me.btnAjuda.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAjuda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAjuda.Image = CType(resources.GetObject("btnAjuda.Image"), System.Drawing.Image)
        Me.btnAjuda.Location = New System.Drawing.Point(342, 18)
        Me.btnAjuda.Name = "btnAjuda"
        Me.btnAjuda.Size = New System.Drawing.Size(95, 28)
        Me.btnAjuda.TabIndex = 121
        Me.btnAjuda.Text = "&Ajuda"
        Me.btnAjuda.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAjuda.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(36, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(233, 13)
        Me.Label3.TabIndex = 120
        Me.Label3.Text = "Configurando o Servidor e os Clientes..."
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.tabRequisitos)
        Me.tabMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabMain.Location = New System.Drawing.Point(10, 10)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(708, 515)
        Me.tabMain.TabIndex = 2
        '
        'tabRequisitos
        '
        Me.tabRequisitos.BackColor = System.Drawing.Color.DimGray
        Me.tabRequisitos.Controls.Add(Me.pnlDown)
        Me.tabRequisitos.Controls.Add(Me.pnlUp)
        Me.tabRequisitos.Location = New System.Drawing.Point(4, 22)
        Me.tabRequisitos.Name = "tabRequisitos"
        Me.tabRequisitos.Padding = New System.Windows.Forms.Padding(10)
        Me.tabRequisitos.Size = New System.Drawing.Size(700, 489)
        Me.tabRequisitos.TabIndex = 0
        Me.tabRequisitos.Text = "      Configurando o SERVIDOR e os CLIENTES..."
        '
        'pnlDown
        '
        Me.pnlDown.BackColor = System.Drawing.Color.Silver
        Me.pnlDown.Controls.Add(Me.linkFirebird25)
        Me.pnlDown.Controls.Add(Me.Label12)
        Me.pnlDown.Controls.Add(Me.Label1)
        Me.pnlDown.Controls.Add(Me.Label2)
        Me.pnlDown.Controls.Add(Me.txtEndServer)
        Me.pnlDown.Controls.Add(Me.Label11)
        Me.pnlDown.Controls.Add(Me.Label10)
        Me.pnlDown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDown.Location = New System.Drawing.Point(10, 72)
        Me.pnlDown.Name = "pnlDown"
        Me.pnlDown.Size = New System.Drawing.Size(680, 407)
        Me.pnlDown.TabIndex = 20
        '
        'linkFirebird25
        '
        Me.linkFirebird25.AutoSize = True
        Me.linkFirebird25.BackColor = System.Drawing.Color.White
        Me.linkFirebird25.LinkColor = System.Drawing.Color.DarkRed
        Me.linkFirebird25.Location = New System.Drawing.Point(71, 283)
        Me.linkFirebird25.Name = "linkFirebird25"
        Me.linkFirebird25.Size = New System.Drawing.Size(378, 13)
        Me.linkFirebird25.TabIndex = 122
        Me.linkFirebird25.TabStop = True
        Me.linkFirebird25.Text = "http://www.downloads.example/download/Firebird-2.5.2.26540_0_Win32.exe "
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(9, 235)
        Me.Label12.Name = "Label12"
        Me.Label12.Padding = New System.Windows.Forms.Padding(5)
        Me.Label12.Size = New System.Drawing.Size(658, 73)
        Me.Label12.TabIndex = 121
        Me.Label12.Text = "No SERVIDOR -   instalar o gerenciador completo do banco de dados FIREBIRD 2.5" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Clique o botão Ajuda se p" & _
            "recisar de orientação. Link do instalador:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 328)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(5)
        Me.Label1.Size = New System.Drawing.Size(658, 67)
        Me.Label1.TabIndex = 120
        Me.Label1.Text = "No SERVIDOR - Liberar a porta de comunicação 3050 que é usada pelo gerenciador do" & _
            " Firebird para receber e transmitir dados." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Clique o botão Ajuda se precisar de" & _
            " orientação."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(273, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(182, 13)
        Me.Label2.TabIndex = 119
        Me.Label2.Text = "AGconfig.txt guarda o ServerAddress"
        Me.Label2.Visible = False
        '
        'txtEndServer
        '
        Me.txtEndServer.BackColor = System.Drawing.Color.Ivory
        Me.txtEndServer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEndServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEndServer.Location = New System.Drawing.Point(9, 109)
        Me.txtEndServer.Name = "txtEndServer"
        Me.txtEndServer.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtEndServer.Size = New System.Drawing.Size(658, 23)
        Me.txtEndServer.TabIndex = 116
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.White
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(9, 151)
        Me.Label11.Name = "Label11"
        Me.Label11.Padding = New System.Windows.Forms.Padding(5)
        Me.Label11.Size = New System.Drawing.Size(658, 56)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "No menu Serial/Entrada do Serial entre com a licença (o serial) válida para usar " & _
            "no Servidor e  computadores Clientes da Rede." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(9, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Padding = New System.Windows.Forms.Padding(5)
        Me.Label10.Size = New System.Drawing.Size(658, 82)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = resources.GetString("Label10.Text")
        '
        'pnlUp
        '
        Me.pnlUp.BackColor = System.Drawing.Color.Silver
        Me.pnlUp.Controls.Add(Me.txtHelp)
        Me.pnlUp.Controls.Add(Me.btnAjuda)
        Me.pnlUp.Controls.Add(Me.Label3)
        Me.pnlUp.Controls.Add(Me.btnSair)
        Me.pnlUp.Controls.Add(Me.btnSalvarEndServer)
        Me.pnlUp.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUp.Location = New System.Drawing.Point(10, 10)
        Me.pnlUp.Name = "pnlUp"
        Me.pnlUp.Size = New System.Drawing.Size(680, 62)
        Me.pnlUp.TabIndex = 19
        '
        'txtHelp
        '
        Me.txtHelp.Location = New System.Drawing.Point(243, 11)
        Me.txtHelp.Name = "txtHelp"
        Me.txtHelp.Size = New System.Drawing.Size(53, 20)
        Me.txtHelp.TabIndex = 122
        Me.txtHelp.Text = "txtHelp"
        Me.txtHelp.Visible = False
        '
        'btnSair
        '
        Me.btnSair.BackColor = System.Drawing.Color.Transparent
        Me.btnSair.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSair.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSair.Image = CType(resources.GetObject("btnSair.Image"), System.Drawing.Image)
        Me.btnSair.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSair.Location = New System.Drawing.Point(589, 18)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(95, 28)
        Me.btnSair.TabIndex = 38
        Me.btnSair.Text = "  &Sair"
        Me.btnSair.UseVisualStyleBackColor = False
        '
        'btnSalvarEndServer
        '
        Me.btnSalvarEndServer.BackColor = System.Drawing.Color.Transparent
        Me.btnSalvarEndServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalvarEndServer.Location = New System.Drawing.Point(464, 19)
        Me.btnSalvarEndServer.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSalvarEndServer.Name = "btnSalvarEndServer"
        Me.btnSalvarEndServer.Size = New System.Drawing.Size(95, 28)
        Me.btnSalvarEndServer.TabIndex = 118
        Me.btnSalvarEndServer.Text = "&Salvar"
        Me.btnSalvarEndServer.UseVisualStyleBackColor = False
        '
        'frmRede_Client
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(728, 535)
        Me.Controls.Add(Me.tabMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRede_Client"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.Text = "e-Igreja"
        Me.tabMain.ResumeLayout(False)
        Me.tabRequisitos.ResumeLayout(False)
        Me.pnlDown.ResumeLayout(False)
        Me.pnlDown.PerformLayout()
        Me.pnlUp.ResumeLayout(False)
        Me.pnlUp.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnAjuda As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tabRequisitos As System.Windows.Forms.TabPage
    Friend WithEvents pnlDown As System.Windows.Forms.Panel
    Friend WithEvents linkFirebird25 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtEndServer As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents pnlUp As System.Windows.Forms.Panel
    Friend WithEvents txtHelp As System.Windows.Forms.TextBox
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents btnSalvarEndServer As System.Windows.Forms.Button
End Class
