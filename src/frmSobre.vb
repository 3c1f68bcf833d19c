Option Compare Text

Public Class frmSobre

    ''' <summary>
    ''' Shows the module strings as they stand when the form loads. Nothing here reads them from
    ''' disk.
    ''' </summary>
    Private Sub frmSobre_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblVersao.Text = "Versão: " & strVersao
        lblEmpresa.Text = "Licenciado para: " & strNomeEmpresa
    End Sub

    Private Sub btnFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechar.Click
        Me.Close()
    End Sub
End Class
