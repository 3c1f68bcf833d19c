<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSerial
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
        Me.lblExplica = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtVersao = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtInstalacao = New System.Windows.Forms.TextBox()
        Me.lblModulo = New System.Windows.Forms.Label()
        Me.btnCopiar = New System.Windows.Forms.Button()
        Me.btnFechar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblExplica
        '
        Me.lblExplica.Location = New System.Drawing.Point(12, 12)
        Me.lblExplica.Size = New System.Drawing.Size(456, 60)
        Me.lblExplica.Name = "lblExplica"
        Me.lblExplica.TabIndex = 0
        Me.lblExplica.Text = "Para obter o serial de ativação envie ao fornecedor do programa a versão e o número de instalação abaixo. O serial recebido é digitado no menu Serial/Entrada do Serial."
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 82)
        Me.Label1.Size = New System.Drawing.Size(150, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Versão:"
        '
        'txtVersao
        '
        Me.txtVersao.Location = New System.Drawing.Point(170, 80)
        Me.txtVersao.Size = New System.Drawing.Size(298, 20)
        Me.txtVersao.Name = "txtVersao"
        Me.txtVersao.TabIndex = 2
        Me.txtVersao.Text = ""
        Me.txtVersao.ReadOnly = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 112)
        Me.Label2.Size = New System.Drawing.Size(150, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Número de instalação:"
        '
        'txtInstalacao
        '
        Me.txtInstalacao.Location = New System.Drawing.Point(170, 110)
        Me.txtInstalacao.Size = New System.Drawing.Size(298, 20)
        Me.txtInstalacao.Name = "txtInstalacao"
        Me.txtInstalacao.TabIndex = 4
        Me.txtInstalacao.Text = ""
        Me.txtInstalacao.ReadOnly = True
        '
        'lblModulo
        '
        Me.lblModulo.Location = New System.Drawing.Point(12, 142)
        Me.lblModulo.Size = New System.Drawing.Size(456, 20)
        Me.lblModulo.Name = "lblModulo"
        Me.lblModulo.TabIndex = 5
        Me.lblModulo.Text = "Módulo: Monousuário / Servidor"
        '
        'btnCopiar
        '
        Me.btnCopiar.Location = New System.Drawing.Point(12, 200)
        Me.btnCopiar.Size = New System.Drawing.Size(140, 30)
        Me.btnCopiar.Name = "btnCopiar"
        Me.btnCopiar.TabIndex = 6
        Me.btnCopiar.Text = "&Copiar"
        '
        'btnFechar
        '
        Me.btnFechar.Location = New System.Drawing.Point(328, 200)
        Me.btnFechar.Size = New System.Drawing.Size(140, 30)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.TabIndex = 7
        Me.btnFechar.Text = "&Fechar"
        '
        'frmSerial
        '
        Me.ClientSize = New System.Drawing.Size(480, 250)
        Me.Controls.Add(Me.lblExplica)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtVersao)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtInstalacao)
        Me.Controls.Add(Me.lblModulo)
        Me.Controls.Add(Me.btnCopiar)
        Me.Controls.Add(Me.btnFechar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSerial"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "e-Igreja - Obter Serial"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblExplica As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtVersao As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtInstalacao As System.Windows.Forms.TextBox
    Friend WithEvents lblModulo As System.Windows.Forms.Label
    Friend WithEvents btnCopiar As System.Windows.Forms.Button
    Friend WithEvents btnFechar As System.Windows.Forms.Button
End Class
