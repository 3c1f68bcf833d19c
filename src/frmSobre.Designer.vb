<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSobre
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
        Me.lblPrograma = New System.Windows.Forms.Label()
        Me.lblDescricao = New System.Windows.Forms.Label()
        Me.lblVersao = New System.Windows.Forms.Label()
        Me.lblEmpresa = New System.Windows.Forms.Label()
        Me.btnFechar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblPrograma
        '
        Me.lblPrograma.Location = New System.Drawing.Point(12, 12)
        Me.lblPrograma.Size = New System.Drawing.Size(376, 30)
        Me.lblPrograma.Name = "lblPrograma"
        Me.lblPrograma.TabIndex = 0
        Me.lblPrograma.Text = "e-Igreja"
        Me.lblPrograma.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
        '
        'lblDescricao
        '
        Me.lblDescricao.Location = New System.Drawing.Point(12, 46)
        Me.lblDescricao.Size = New System.Drawing.Size(376, 20)
        Me.lblDescricao.Name = "lblDescricao"
        Me.lblDescricao.TabIndex = 1
        Me.lblDescricao.Text = "Livro Caixa da Igreja"
        '
        'lblVersao
        '
        Me.lblVersao.Location = New System.Drawing.Point(12, 72)
        Me.lblVersao.Size = New System.Drawing.Size(376, 20)
        Me.lblVersao.Name = "lblVersao"
        Me.lblVersao.TabIndex = 2
        Me.lblVersao.Text = ""
        '
        'lblEmpresa
        '
        Me.lblEmpresa.Location = New System.Drawing.Point(12, 98)
        Me.lblEmpresa.Size = New System.Drawing.Size(376, 20)
        Me.lblEmpresa.Name = "lblEmpresa"
        Me.lblEmpresa.TabIndex = 3
        Me.lblEmpresa.Text = ""
        '
        'btnFechar
        '
        Me.btnFechar.Location = New System.Drawing.Point(248, 136)
        Me.btnFechar.Size = New System.Drawing.Size(140, 30)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.TabIndex = 4
        Me.btnFechar.Text = "&Fechar"
        '
        'frmSobre
        '
        Me.ClientSize = New System.Drawing.Size(400, 180)
        Me.Controls.Add(Me.lblPrograma)
        Me.Controls.Add(Me.lblDescricao)
        Me.Controls.Add(Me.lblVersao)
        Me.Controls.Add(Me.lblEmpresa)
        Me.Controls.Add(Me.btnFechar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSobre"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "e-Igreja - Sobre"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPrograma As System.Windows.Forms.Label
    Friend WithEvents lblDescricao As System.Windows.Forms.Label
    Friend WithEvents lblVersao As System.Windows.Forms.Label
    Friend WithEvents lblEmpresa As System.Windows.Forms.Label
    Friend WithEvents btnFechar As System.Windows.Forms.Button
End Class
