<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSeguranca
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
        Me.btnCopiar = New System.Windows.Forms.Button()
        Me.btnRestaurar = New System.Windows.Forms.Button()
        Me.btnSenha = New System.Windows.Forms.Button()
        Me.btnFechar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblExplica
        '
        Me.lblExplica.Location = New System.Drawing.Point(12, 12)
        Me.lblExplica.Size = New System.Drawing.Size(436, 100)
        Me.lblExplica.Name = "lblExplica"
        Me.lblExplica.TabIndex = 0
        Me.lblExplica.Text = "Faça cópias do banco de dados com frequência. O backup é gravado na pasta \Backup, na pasta de instalação do programa, com o nome eIgreja_Ano_Mês_Dia (cópias do mesmo dia recebem um número). Guarde também uma cópia fora deste computador: pendrive, DVD, nuvem..."
        '
        'btnCopiar
        '
        Me.btnCopiar.Location = New System.Drawing.Point(12, 130)
        Me.btnCopiar.Size = New System.Drawing.Size(136, 32)
        Me.btnCopiar.Name = "btnCopiar"
        Me.btnCopiar.TabIndex = 1
        Me.btnCopiar.Text = "&Copiar (backup)"
        '
        'btnRestaurar
        '
        Me.btnRestaurar.Location = New System.Drawing.Point(162, 130)
        Me.btnRestaurar.Size = New System.Drawing.Size(136, 32)
        Me.btnRestaurar.Name = "btnRestaurar"
        Me.btnRestaurar.TabIndex = 2
        Me.btnRestaurar.Text = "&Restaurar"
        '
        'btnSenha
        '
        Me.btnSenha.Location = New System.Drawing.Point(312, 130)
        Me.btnSenha.Size = New System.Drawing.Size(136, 32)
        Me.btnSenha.Name = "btnSenha"
        Me.btnSenha.TabIndex = 3
        Me.btnSenha.Text = "&Senha"
        '
        'btnFechar
        '
        Me.btnFechar.Location = New System.Drawing.Point(338, 184)
        Me.btnFechar.Size = New System.Drawing.Size(110, 32)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.TabIndex = 4
        Me.btnFechar.Text = "&Fechar"
        '
        'frmSeguranca
        '
        Me.ClientSize = New System.Drawing.Size(460, 230)
        Me.Controls.Add(Me.lblExplica)
        Me.Controls.Add(Me.btnCopiar)
        Me.Controls.Add(Me.btnRestaurar)
        Me.Controls.Add(Me.btnSenha)
        Me.Controls.Add(Me.btnFechar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSeguranca"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "e-Igreja - Dados Seguros"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblExplica As System.Windows.Forms.Label
    Friend WithEvents btnCopiar As System.Windows.Forms.Button
    Friend WithEvents btnRestaurar As System.Windows.Forms.Button
    Friend WithEvents btnSenha As System.Windows.Forms.Button
    Friend WithEvents btnFechar As System.Windows.Forms.Button
End Class
