Option Compare Text

''' <summary>
''' Shows the terms of use and closes on the button, with no state of its own.
''' </summary>
Public Class frmLicenca

    Private Sub frmLicenca_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The text is built on each load, so the evaluation limit it quotes is the current value
        ' of cliquesPermitidos.
        txtLicenca.Text = "LICENÇA DE USO DO e-Igreja" & vbCrLf & vbCrLf & _
            "1. Cópia de avaliação: sem um serial válido o programa pode ser usado para avaliação, " & _
            "limitado a " & cliquesPermitidos & " cadastros. Atingido o limite, novos cadastros e lançamentos são recusados." & vbCrLf & vbCrLf & _
            "2. Uso pleno: com um serial válido o programa pode ser usado sem limite de cadastros " & _
            "até a data de validade do serial. Vencido o serial, as operações de cadastro são recusadas até a renovação." & vbCrLf & vbCrLf & _
            "3. O serial é pessoal e vale para a instalação e a Igreja para as quais foi emitido." & vbCrLf & vbCrLf & _
            "4. Os dados lançados pertencem à Igreja. Faça cópias de segurança (menu Banco de Dados/Copiar) com frequência." & vbCrLf & vbCrLf & _
            "5. O programa é fornecido no estado em que se encontra; o usuário é responsável pela conferência dos lançamentos."
        txtLicenca.SelectionStart = 0
    End Sub

    ''' <summary>
    ''' Closing only hides nothing else: no data is read or written by this form.
    ''' </summary>
    Private Sub btnFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechar.Click
        Me.Close()
    End Sub
End Class
