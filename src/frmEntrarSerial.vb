Option Compare Text

''' <summary>
''' Stores a typed serial in serialKey.txt and lets ValidarSerial_Anual_Simplificado decide. A
''' refused serial is replaced by the file's previous content.
''' </summary>
Public Class frmEntrarSerial

    Private Sub btnValidar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidar.Click
        ' A blank entry is rejected before the file is touched.
        Dim serialDigitado As String = Trim(txtSerial.Text)
        If serialDigitado = String.Empty Then
            MsgBox("Digite o serial de ativação.", MsgBoxStyle.Information, "Serial...")
            txtSerial.Focus()
            Exit Sub
        End If

        ' The old content is read before it is overwritten so it can be restored on refusal. A
        ' failed write stops here without validating.
        Dim serialAnterior As String = LerCriarSerialKey()
        If Not CriarSobreescrever_serialKeyTXT(serialDigitado) Then Exit Sub
        ' The outcome is read from serialValido below.
        ValidarSerial_Anual_Simplificado()

        If serialValido Then
            lblValidado.Visible = True
            ' The main form shows the name taken from the validated serial.
            frmMainIni.lblEmpresa.Text = strNomeEmpresa
            MsgBox("Serial validado com sucesso!", MsgBoxStyle.Information, "Serial...")
        Else
            lblValidado.Visible = False
            MsgBox(MsgCorrompido, MsgBoxStyle.Information, "Serial inválido...")
            ' Writing back and validating again returns serialValido and the name to the state of
            ' the earlier serial.
            CriarSobreescrever_serialKeyTXT(serialAnterior)
            ValidarSerial_Anual_Simplificado()
            txtSerial.Focus()
        End If
    End Sub

    Private Sub btnFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechar.Click
        Me.Close()
    End Sub
End Class
