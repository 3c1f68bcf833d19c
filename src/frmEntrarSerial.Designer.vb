<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntrarSerial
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSerial = New System.Windows.Forms.TextBox()
        Me.lblValidado = New System.Windows.Forms.Label()
        Me.btnValidar = New System.Windows.Forms.Button()
        Me.btnFechar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Size = New System.Drawing.Size(456, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Digite ou cole o serial de ativação recebido:"
        '
        'txtSerial
        '
        Me.txtSerial.Location = New System.Drawing.Point(12, 36)
        Me.txtSerial.Size = New System.Drawing.Size(456, 20)
        Me.txtSerial.Name = "txtSerial"
        Me.txtSerial.TabIndex = 1
        Me.txtSerial.Text = ""
        '
        'lblValidado
        '
        Me.lblValidado.Location = New System.Drawing.Point(12, 66)
        Me.lblValidado.Size = New System.Drawing.Size(456, 24)
        Me.lblValidado.Name = "lblValidado"
        Me.lblValidado.TabIndex = 2
        Me.lblValidado.Text = "Serial VALIDADO."
        Me.lblValidado.Visible = False
        Me.lblValidado.ForeColor = System.Drawing.Color.DarkGreen
        Me.lblValidado.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        '
        'btnValidar
        '
        Me.btnValidar.Location = New System.Drawing.Point(12, 120)
        Me.btnValidar.Size = New System.Drawing.Size(140, 30)
        Me.btnValidar.Name = "btnValidar"
        Me.btnValidar.TabIndex = 3
        Me.btnValidar.Text = "&Validar"
        '
        'btnFechar
        '
        Me.btnFechar.Location = New System.Drawing.Point(328, 120)
        Me.btnFechar.Size = New System.Drawing.Size(140, 30)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.TabIndex = 4
        Me.btnFechar.Text = "&Fechar"
        '
        'frmEntrarSerial
        '
        Me.ClientSize = New System.Drawing.Size(480, 170)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtSerial)
        Me.Controls.Add(Me.lblValidado)
        Me.Controls.Add(Me.btnValidar)
        Me.Controls.Add(Me.btnFechar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.AcceptButton = Me.btnValidar
        Me.Name = "frmEntrarSerial"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "e-Igreja - Entrada do Serial"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSerial As System.Windows.Forms.TextBox
    Friend WithEvents lblValidado As System.Windows.Forms.Label
    Friend WithEvents btnValidar As System.Windows.Forms.Button
    Friend WithEvents btnFechar As System.Windows.Forms.Button
End Class
