Imports System.IO

Public Class LicencaTests
    Inherits Teste

    ''' <summary>
    ''' The serial is kept in serialKey.txt beside the program, and each test first writes a
    ''' previous serial there.
    ''' </summary>
    Private ReadOnly arquivoSerial As String = Path.Combine(Application.StartupPath, "serialKey.txt")

    <Fact>
    Public Sub Serial_digitado_errado_e_recusado_e_o_anterior_volta()
        File.WriteAllText(arquivoSerial, "SERIAL-ANTERIOR" & vbCrLf)
        Using f As New frmEntrarSerial()
            f.Show()
            f.txtSerial.Text = "ABCDEF0123456789"
            f.btnValidar.PerformClick()
            Assert.False(serialValido)
            Assert.False(f.lblValidado.Visible)
            Assert.Contains(MsgCorrompido, Mensagens)
            ' A rejected serial leaves the file holding the previous serial, so a bad entry does
            ' not replace the saved one.
            Assert.Equal("SERIAL-ANTERIOR", File.ReadAllText(arquivoSerial).Trim())
        End Using
    End Sub

    <Fact>
    Public Sub Serial_vazio_pede_o_serial_e_nao_grava()
        File.WriteAllText(arquivoSerial, "SERIAL-ANTERIOR" & vbCrLf)
        Using f As New frmEntrarSerial()
            f.Show()
            f.txtSerial.Text = "   "
            f.btnValidar.PerformClick()
            ' Blank input made only of spaces yields exactly this one message, and the file is
            ' left untouched.
            Assert.Equal({"Digite o serial de ativação."}, Mensagens.ToArray())
            Assert.Equal("SERIAL-ANTERIOR", File.ReadAllText(arquivoSerial).Trim())
        End Using
    End Sub

    <Fact>
    Public Sub Aviso_de_teste_e_serial_atual_mostram_a_contagem_do_newigr()
        ' WriteNewigrDll sets the installation number and the used count that both windows show;
        ' strCliquesPermitidos is reset to 0 before each window opens.
        WriteNewigrDll("654321", "17")
        strCliquesPermitidos = "0"
        Using f As New frmShare2()
            f.Show()
            Assert.Equal("Cadastros usados: 17 de 50", f.lblUsos.Text)
            Assert.Contains("654321", f.lblInstalacao.Text)
        End Using
        strCliquesPermitidos = "0"
        Using f As New frmSerialAtual()
            f.Show()
            Assert.Contains("Cadastros usados: 17 de 50", f.txtEstado.Text)
            Assert.Contains("TESTE", f.txtEstado.Text)
        End Using
    End Sub
End Class
