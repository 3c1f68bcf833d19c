''' <summary>
''' Opens frmMainIni while AcaoForm records and closes each window shown, then checks that the trial
''' notice appeared, the serial is invalid, this year's Saldo and EntradaSaida tables were chosen
''' and two types were loaded.
''' </summary>
Public Class MainIniTests
    Inherits Teste
    <Fact>
    Public Sub Load_em_modo_teste_acha_o_livro_do_ano_e_carrega_tipos()
        Dim abertos As New List(Of String)
        AcaoForm = Sub(f)
                       abertos.Add(f.GetType().Name)
                       f.Close()
                   End Sub
        Dim frm As New frmMainIni()
        frm.Show()
        Application.DoEvents()
        Assert.Contains("frmShare2", abertos)
        Assert.False(serialValido)
        Assert.Equal("Saldo" & Now.Year, strSaldoVersao, StringComparer.OrdinalIgnoreCase)
        Assert.Equal("EntradaSaida" & Now.Year, strEntradaSaidaVersao, StringComparer.OrdinalIgnoreCase)
        Assert.Equal(2, dSetTipo.Tables(0).Rows.Count)
        frm.Close()
    End Sub
End Class
