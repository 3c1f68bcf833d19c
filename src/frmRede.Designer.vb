<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRede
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRede))
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.tabEndereco = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.linkFirebird25 = New System.Windows.Forms.LinkLabel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.btnAjuda = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.tabMain.SuspendLayout()
        Me.tabEndereco.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.tabEndereco)
        Me.tabMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabMain.Location = New System.Drawing.Point(5, 5)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(613, 445)
        Me.tabMain.TabIndex = 0
        '
        'tabEndereco
        '
        Me.tabEndereco.BackColor = System.Drawing.Color.LightGray
        Me.tabEndereco.Controls.Add(Me.Label2)
        Me.tabEndereco.Controls.Add(Me.linkFirebird25)
        Me.tabEndereco.Controls.Add(Me.Label12)
        Me.tabEndereco.Controls.Add(Me.Label11)
        Me.tabEndereco.Controls.Add(Me.Label10)
        Me.tabEndereco.Controls.Add(Me.Label1)
        Me.tabEndereco.Controls.Add(Me.txtNome)
        Me.tabEndereco.Location = New System.Drawing.Point(4, 22)
        Me.tabEndereco.Name = "tabEndereco"
        Me.tabEndereco.Padding = New System.Windows.Forms.Padding(3)
        Me.tabEndereco.Size = New System.Drawing.Size(605, 419)
        Me.tabEndereco.TabIndex = 1
        Me.tabEndereco.Text = "  Configuração do Servidor e Clientes"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(15, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(5)
        Me.Label2.Size = New System.Drawing.Size(565, 52)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "Instale o programa eIgreja - MÓDULO CLIENTE nos outros computadores da rede." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Estes computadores(CLIENTES)" & _
    " acessarão o banco de dados do Servidor."
        '
        'linkFirebird25
        '
        Me.linkFirebird25.AutoSize = True
        Me.linkFirebird25.BackColor = System.Drawing.Color.White
        Me.linkFirebird25.LinkColor = System.Drawing.Color.DarkRed
        Me.linkFirebird25.Location = New System.Drawing.Point(30, 309)
        Me.linkFirebird25.Name = "linkFirebird25"
        Me.linkFirebird25.Size = New System.Drawing.Size(378, 13)
        Me.linkFirebird25.TabIndex = 31
        Me.linkFirebird25.TabStop = True
        Me.linkFirebird25.Text = "http://www.downloads-site.example/download/Firebird-2.5.2.26540_0_Win32.exe "
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(15, 261)
        Me.Label12.Name = "Label12"
        Me.Label12.Padding = New System.Windows.Forms.Padding(5)
        Me.Label12.Size = New System.Drawing.Size(565, 73)
        Me.Label12.TabIndex = 30
        Me.Label12.Text = "No SERVIDOR  -  instalar o gerenciador completo do banco de dados FIREBIRD 2.5" & _
    Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Clique o botão Ajuda se precisar de orientação. Link do instalador:"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.White
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(15, 337)
        Me.Label11.Name = "Label11"
        Me.Label11.Padding = New System.Windows.Forms.Padding(5)
        Me.Label11.Size = New System.Drawing.Size(565, 66)
        Me.Label11.TabIndex = 29
        Me.Label11.Text = "No SERVIDOR, liberar a porta 3050 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "É a porta de comunicação usada pelo ge" & _
    "renciador do Firebird para receber e enviar dados. Clique em Ajuda se precisar d" & _
    "e orientação." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(15, 158)
        Me.Label10.Name = "Label10"
        Me.Label10.Padding = New System.Windows.Forms.Padding(5)
        Me.Label10.Size = New System.Drawing.Size(565, 53)
        Me.Label10.TabIndex = 28
        Me.Label10.Text = "Este é o endereço deste Servidor e  o banco de dados. Copiar este endereço para c" & _
    "ada computador Cliente." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(5)
        Me.Label1.Size = New System.Drawing.Size(565, 52)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "Instale o programa e-Igreja em qualquer computador da rede." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Este computador será o SERVIDOR." & _
    " Nele estará o banco de dados."
        '
        'txtNome
        '
        Me.txtNome.BackColor = System.Drawing.Color.LightYellow
        Me.txtNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNome.Location = New System.Drawing.Point(15, 212)
        Me.txtNome.Multiline = True
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(565, 23)
        Me.txtNome.TabIndex = 7
        '
        'btnAjuda
        '
        Me.btnAjuda.BackColor = System.Drawing.Color.Transparent
        Me.btnAjuda.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAjuda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAjuda.Location = New System.Drawing.Point(374, 13)
        Me.btnAjuda.Name = "btnAjuda"
        Me.btnAjuda.Size = New System.Drawing.Size(95, 27)
        Me.btnAjuda.TabIndex = 33
        Me.btnAjuda.Text = "Ajuda"
        Me.btnAjuda.UseVisualStyleBackColor = False
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.Color.Transparent
        Me.btnOk.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.Location = New System.Drawing.Point(484, 13)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(95, 27)
        Me.btnOk.TabIndex = 32
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnAjuda)
        Me.Panel1.Controls.Add(Me.btnOk)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(5, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(623, 50)
        Me.Panel1.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.tabMain)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(5, 55)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel2.Size = New System.Drawing.Size(623, 455)
        Me.Panel2.TabIndex = 2
        '
        'frmRede
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkGray
        Me.ClientSize = New System.Drawing.Size(633, 515)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRede"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Text = "e-Igreja   -  configurando  o Servidor e Clientes..."
        Me.tabMain.ResumeLayout(False)
        Me.tabEndereco.ResumeLayout(False)
        Me.tabEndereco.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tabEndereco As System.Windows.Forms.TabPage
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents btnAjuda As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents linkFirebird25 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
End Class
