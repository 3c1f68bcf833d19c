<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRazao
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
        Me.lblRazao = New System.Windows.Forms.Label()
        Me.lblRazaoDetalhes = New System.Windows.Forms.Label()
        Me.rdTodos = New System.Windows.Forms.RadioButton()
        Me.rdEntrada = New System.Windows.Forms.RadioButton()
        Me.rdSaida = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbHistorico = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.mskDiaInicial = New System.Windows.Forms.MaskedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.mskDiaFinal = New System.Windows.Forms.MaskedTextBox()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblRazao
        '
        Me.lblRazao.Location = New System.Drawing.Point(12, 10)
        Me.lblRazao.Size = New System.Drawing.Size(416, 24)
        Me.lblRazao.Name = "lblRazao"
        Me.lblRazao.TabIndex = 0
        Me.lblRazao.Text = "LivroRazão de Históricos"
        Me.lblRazao.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblRazao.ForeColor = System.Drawing.Color.DarkBlue
        '
        'lblRazaoDetalhes
        '
        Me.lblRazaoDetalhes.Location = New System.Drawing.Point(12, 10)
        Me.lblRazaoDetalhes.Size = New System.Drawing.Size(416, 24)
        Me.lblRazaoDetalhes.Name = "lblRazaoDetalhes"
        Me.lblRazaoDetalhes.TabIndex = 1
        Me.lblRazaoDetalhes.Text = "LivroRazão: Históricos + Detalhes"
        Me.lblRazaoDetalhes.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblRazaoDetalhes.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblRazaoDetalhes.Visible = False
        '
        'rdTodos
        '
        Me.rdTodos.Location = New System.Drawing.Point(12, 44)
        Me.rdTodos.Size = New System.Drawing.Size(80, 22)
        Me.rdTodos.Name = "rdTodos"
        Me.rdTodos.TabIndex = 2
        Me.rdTodos.Text = "Todos"
        Me.rdTodos.Checked = True
        '
        'rdEntrada
        '
        Me.rdEntrada.Location = New System.Drawing.Point(100, 44)
        Me.rdEntrada.Size = New System.Drawing.Size(90, 22)
        Me.rdEntrada.Name = "rdEntrada"
        Me.rdEntrada.TabIndex = 3
        Me.rdEntrada.Text = "Entradas"
        '
        'rdSaida
        '
        Me.rdSaida.Location = New System.Drawing.Point(200, 44)
        Me.rdSaida.Size = New System.Drawing.Size(90, 22)
        Me.rdSaida.Name = "rdSaida"
        Me.rdSaida.TabIndex = 4
        Me.rdSaida.Text = "Saídas"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 78)
        Me.Label1.Size = New System.Drawing.Size(80, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Histórico:"
        '
        'cmbHistorico
        '
        Me.cmbHistorico.Location = New System.Drawing.Point(100, 75)
        Me.cmbHistorico.Size = New System.Drawing.Size(328, 21)
        Me.cmbHistorico.Name = "cmbHistorico"
        Me.cmbHistorico.TabIndex = 6
        Me.cmbHistorico.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 110)
        Me.Label2.Size = New System.Drawing.Size(80, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Período:"
        '
        'mskDiaInicial
        '
        Me.mskDiaInicial.Location = New System.Drawing.Point(100, 107)
        Me.mskDiaInicial.Size = New System.Drawing.Size(90, 20)
        Me.mskDiaInicial.Name = "mskDiaInicial"
        Me.mskDiaInicial.TabIndex = 8
        Me.mskDiaInicial.Mask = "00/00/0000"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(196, 110)
        Me.Label3.Size = New System.Drawing.Size(20, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "a"
        '
        'mskDiaFinal
        '
        Me.mskDiaFinal.Location = New System.Drawing.Point(220, 107)
        Me.mskDiaFinal.Size = New System.Drawing.Size(90, 20)
        Me.mskDiaFinal.Name = "mskDiaFinal"
        Me.mskDiaFinal.TabIndex = 10
        Me.mskDiaFinal.Mask = "00/00/0000"
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(100, 180)
        Me.btnOk.Size = New System.Drawing.Size(110, 32)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.TabIndex = 11
        Me.btnOk.Text = "&OK"
        '
        'btnCancelar
        '
        Me.btnCancelar.Location = New System.Drawing.Point(318, 180)
        Me.btnCancelar.Size = New System.Drawing.Size(110, 32)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.TabIndex = 12
        Me.btnCancelar.Text = "&Cancelar"
        '
        'frmRazao
        '
        Me.ClientSize = New System.Drawing.Size(440, 230)
        Me.Controls.Add(Me.lblRazao)
        Me.Controls.Add(Me.lblRazaoDetalhes)
        Me.Controls.Add(Me.rdTodos)
        Me.Controls.Add(Me.rdEntrada)
        Me.Controls.Add(Me.rdSaida)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbHistorico)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.mskDiaInicial)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.mskDiaFinal)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnCancelar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.AcceptButton = Me.btnOk
        Me.CancelButton = Me.btnCancelar
        Me.Name = "frmRazao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "e-Igreja - Livro Razão"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblRazao As System.Windows.Forms.Label
    Friend WithEvents lblRazaoDetalhes As System.Windows.Forms.Label
    Friend WithEvents rdTodos As System.Windows.Forms.RadioButton
    Friend WithEvents rdEntrada As System.Windows.Forms.RadioButton
    Friend WithEvents rdSaida As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbHistorico As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mskDiaInicial As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents mskDiaFinal As System.Windows.Forms.MaskedTextBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
End Class
