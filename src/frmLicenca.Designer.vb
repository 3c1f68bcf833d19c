<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLicenca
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
        Me.txtLicenca = New System.Windows.Forms.TextBox()
        Me.btnFechar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtLicenca
        '
        Me.txtLicenca.Location = New System.Drawing.Point(12, 12)
        Me.txtLicenca.Size = New System.Drawing.Size(496, 274)
        Me.txtLicenca.Name = "txtLicenca"
        Me.txtLicenca.TabIndex = 0
        Me.txtLicenca.Text = ""
        Me.txtLicenca.ReadOnly = True
        Me.txtLicenca.Multiline = True
        Me.txtLicenca.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'btnFechar
        '
        Me.btnFechar.Location = New System.Drawing.Point(368, 296)
        Me.btnFechar.Size = New System.Drawing.Size(140, 30)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.TabIndex = 1
        Me.btnFechar.Text = "&Fechar"
        '
        'frmLicenca
        '
        Me.ClientSize = New System.Drawing.Size(520, 340)
        Me.Controls.Add(Me.txtLicenca)
        Me.Controls.Add(Me.btnFechar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLicenca"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "e-Igreja - Licença de uso"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtLicenca As System.Windows.Forms.TextBox
    Friend WithEvents btnFechar As System.Windows.Forms.Button
End Class
