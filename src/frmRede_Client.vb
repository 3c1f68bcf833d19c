' Lets the user view and change the server address kept in the shared strEnderecoServer, save it
' to the config file, and then end the application so a restart picks up the new address.
Option Compare Text

Public Class frmRede_Client

    Private Sub linkFirebird25_Click(sender As Object, e As EventArgs) Handles linkFirebird25.Click
        System.Diagnostics.Process.Start("http://www.downloads.example/download/Firebird-2.5.2.26540_0_Win32.exe")
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub frmRede_Client_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Dispose()
    End Sub

    Private Sub frmRede_Client_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Shows the address currently in use, so saving without edits writes back the same value.
        txtEndServer.Text = strEnderecoServer
    End Sub

    Private Sub btnSalvarEndServer_Click(sender As Object, e As EventArgs) Handles btnSalvarEndServer.Click

        ' SALVANDO endereço IP do Server.
        ' -------------------------------
        strEnderecoServer = Trim(txtEndServer.Text)
        
        ' Called only after strEnderecoServer is updated, so the trimmed text is what gets
        ' written.
        Call Write_configTXT() 'salva o arquivo AGconfig.txt com o endereço do Server

        MsgBox("Reiniciar o aplicativo.", vbInformation, "Reiniciar...")

        End

        Me.Close()

    End Sub

    Private Sub btnAjuda_Click(sender As Object, e As EventArgs) Handles btnAjuda.Click
        ' Opens the network-setup topic of the compiled help file, with txtHelp as the parent
        ' control.
        Help.ShowHelp(txtHelp, "eigreja.chm", HelpNavigator.Topic, "rede - configurando.htm")
    End Sub
End Class
