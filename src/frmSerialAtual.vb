Option Compare Text

''' <summary>Shows the current licence state held by the module's variables.</summary>
Public Class frmSerialAtual

    Private Sub frmSerialAtual_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' LerCriarSerialKey runs first, and its return value is shown as the stored serial.
        ' serialValido, diaExpira and the trial counts are read after ReadNewigrDll.
        Dim serialGravado As String = LerCriarSerialKey()
        ReadNewigrDll()
        Dim texto As String
        ' A valid serial shows its expiry date. Otherwise the text shows how many registrations
        ' have been used out of cliquesPermitidos.
        If serialValido Then
            texto = "Licença: VÁLIDA" & vbCrLf & "Válida até: " & diaExpira.ToShortDateString & vbCrLf
        Else
            texto = "Licença: em TESTE (sem serial válido)" & vbCrLf & _
                    "Cadastros usados: " & strCliquesPermitidos & " de " & cliquesPermitidos & vbCrLf
        End If
        ' The module shows as "Cliente" only when strServidorCliente is "C", or "c" under Option
        ' Compare Text. Any other value reads as server or single-user.
        texto &= "Igreja: " & strNomeEmpresa & vbCrLf & _
                 "Programa: " & strPrograma & vbCrLf & _
                 "Módulo: " & IIf(strServidorCliente = "C", "Cliente", "Servidor / Monousuário") & vbCrLf & _
                 "Número de instalação: " & strNumeroInstalacaoRFthor & vbCrLf & _
                 "Serial gravado: " & serialGravado
        txtEstado.Text = texto
    End Sub

    Private Sub btnFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechar.Click
        Me.Close()
    End Sub
End Class
