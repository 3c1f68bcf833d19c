<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSenhaMaster2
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
        Me.txtSenhaAtual = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSenhaNova = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtConfirmar = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.btnFechar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Size = New System.Drawing.Size(150, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Senha atual:"
        '
        'txtSenhaAtual
        '
        Me.txtSenhaAtual.Location = New System.Drawing.Point(170, 13)
        Me.txtSenhaAtual.Size = New System.Drawing.Size(238, 20)
        Me.txtSenhaAtual.Name = "txtSenhaAtual"
        Me.txtSenhaAtual.TabIndex = 1
        Me.txtSenhaAtual.Text = ""
        Me.txtSenhaAtual.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSenhaAtual.MaxLength = 17
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 44)
        Me.Label2.Size = New System.Drawing.Size(150, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Nova senha:"
        '
        'txtSenhaNova
        '
        Me.txtSenhaNova.Location = New System.Drawing.Point(170, 41)
        Me.txtSenhaNova.Size = New System.Drawing.Size(238, 20)
        Me.txtSenhaNova.Name = "txtSenhaNova"
        Me.txtSenhaNova.TabIndex = 3
        Me.txtSenhaNova.Text = ""
        Me.txtSenhaNova.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSenhaNova.MaxLength = 17
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 72)
        Me.Label3.Size = New System.Drawing.Size(150, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Confirme a nova senha:"
        '
        'txtConfirmar
        '
        Me.txtConfirmar.Location = New System.Drawing.Point(170, 69)
        Me.txtConfirmar.Size = New System.Drawing.Size(238, 20)
        Me.txtConfirmar.Name = "txtConfirmar"
        Me.txtConfirmar.TabIndex = 5
        Me.txtConfirmar.Text = ""
        Me.txtConfirmar.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtConfirmar.MaxLength = 17
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 98)
        Me.Label4.Size = New System.Drawing.Size(396, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "A senha deve ter de 6 a 17 caracteres."
        '
        'btnSalvar
        '
        Me.btnSalvar.Location = New System.Drawing.Point(170, 140)
        Me.btnSalvar.Size = New System.Drawing.Size(110, 32)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.TabIndex = 7
        Me.btnSalvar.Text = "&Salvar"
        '
        'btnFechar
        '
        Me.btnFechar.Location = New System.Drawing.Point(298, 140)
        Me.btnFechar.Size = New System.Drawing.Size(110, 32)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.TabIndex = 8
        Me.btnFechar.Text = "&Fechar"
        '
        'frmSenhaMaster2
        '
        Me.ClientSize = New System.Drawing.Size(420, 190)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtSenhaAtual)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtSenhaNova)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtConfirmar)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.btnFechar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.AcceptButton = Me.btnSalvar
        Me.Name = "frmSenhaMaster2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "e-Igreja - Senha de acesso"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSenhaAtual As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSenhaNova As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtConfirmar As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnSalvar As System.Windows.Forms.Button
    Friend WithEvents btnFechar As System.Windows.Forms.Button
End Class
