<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShare2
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
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.lblAviso = New System.Windows.Forms.Label()
        Me.lblUsos = New System.Windows.Forms.Label()
        Me.lblInstalacao = New System.Windows.Forms.Label()
        Me.btnContinuar = New System.Windows.Forms.Button()
        Me.btnObterSerial = New System.Windows.Forms.Button()
        Me.btnEntrarSerial = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblTitulo
        '
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitulo.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblTitulo.Location = New System.Drawing.Point(12, 12)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(456, 30)
        Me.lblTitulo.Text = "e-Igreja - em Teste"
        '
        'lblAviso
        '
        Me.lblAviso.Location = New System.Drawing.Point(12, 50)
        Me.lblAviso.Name = "lblAviso"
        Me.lblAviso.Size = New System.Drawing.Size(456, 48)
        Me.lblAviso.Text = "Esta é uma cópia de avaliação. Sem um serial válido o programa permite um número limitado de cadastros."
        '
        'lblUsos
        '
        Me.lblUsos.Location = New System.Drawing.Point(12, 104)
        Me.lblUsos.Name = "lblUsos"
        Me.lblUsos.Size = New System.Drawing.Size(456, 20)
        '
        'lblInstalacao
        '
        Me.lblInstalacao.Location = New System.Drawing.Point(12, 130)
        Me.lblInstalacao.Name = "lblInstalacao"
        Me.lblInstalacao.Size = New System.Drawing.Size(456, 20)
        '
        'btnContinuar
        '
        Me.btnContinuar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnContinuar.Location = New System.Drawing.Point(12, 166)
        Me.btnContinuar.Name = "btnContinuar"
        Me.btnContinuar.Size = New System.Drawing.Size(140, 30)
        Me.btnContinuar.Text = "&Continuar em teste"
        '
        'btnObterSerial
        '
        Me.btnObterSerial.Location = New System.Drawing.Point(170, 166)
        Me.btnObterSerial.Name = "btnObterSerial"
        Me.btnObterSerial.Size = New System.Drawing.Size(140, 30)
        Me.btnObterSerial.Text = "&Obter Serial"
        '
        'btnEntrarSerial
        '
        Me.btnEntrarSerial.Location = New System.Drawing.Point(328, 166)
        Me.btnEntrarSerial.Name = "btnEntrarSerial"
        Me.btnEntrarSerial.Size = New System.Drawing.Size(140, 30)
        Me.btnEntrarSerial.Text = "&Entrada do Serial"
        '
        'frmShare2
        '
        Me.AcceptButton = Me.btnContinuar
        Me.ClientSize = New System.Drawing.Size(480, 210)
        Me.Controls.Add(Me.lblTitulo)
        Me.Controls.Add(Me.lblAviso)
        Me.Controls.Add(Me.lblUsos)
        Me.Controls.Add(Me.lblInstalacao)
        Me.Controls.Add(Me.btnContinuar)
        Me.Controls.Add(Me.btnObterSerial)
        Me.Controls.Add(Me.btnEntrarSerial)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmShare2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "e-Igreja"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents lblAviso As System.Windows.Forms.Label
    Friend WithEvents lblUsos As System.Windows.Forms.Label
    Friend WithEvents lblInstalacao As System.Windows.Forms.Label
    Friend WithEvents btnContinuar As System.Windows.Forms.Button
    Friend WithEvents btnObterSerial As System.Windows.Forms.Button
    Friend WithEvents btnEntrarSerial As System.Windows.Forms.Button
End Class
