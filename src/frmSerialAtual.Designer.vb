<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSerialAtual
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
        Me.txtEstado = New System.Windows.Forms.TextBox()
        Me.btnFechar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtEstado
        '
        Me.txtEstado.Location = New System.Drawing.Point(12, 12)
        Me.txtEstado.Size = New System.Drawing.Size(456, 190)
        Me.txtEstado.Name = "txtEstado"
        Me.txtEstado.TabIndex = 0
        Me.txtEstado.Text = ""
        Me.txtEstado.ReadOnly = True
        Me.txtEstado.Multiline = True
        Me.txtEstado.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'btnFechar
        '
        Me.btnFechar.Location = New System.Drawing.Point(328, 216)
        Me.btnFechar.Size = New System.Drawing.Size(140, 30)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.TabIndex = 1
        Me.btnFechar.Text = "&Fechar"
        '
        'frmSerialAtual
        '
        Me.ClientSize = New System.Drawing.Size(480, 260)
        Me.Controls.Add(Me.txtEstado)
        Me.Controls.Add(Me.btnFechar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSerialAtual"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "e-Igreja - Serial Atual"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtEstado As System.Windows.Forms.TextBox
    Friend WithEvents btnFechar As System.Windows.Forms.Button
End Class
