Option Compare Text

''' <summary>Data-safety panel: runs the main window's backup, restore and password menu items.</summary>
Public Class frmSeguranca

    ''' <summary>
    ''' Each button clicks the matching menu item on frmMainIni's default instance. The work, and
    ''' any check those items make, runs there just as it does from the menu.
    ''' </summary>
    Private Sub btnCopiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopiar.Click
        frmMainIni.mnuCopiarBD.PerformClick()
    End Sub

    Private Sub btnRestaurar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestaurar.Click
        frmMainIni.mnuRestaurarBD.PerformClick()
    End Sub

    Private Sub btnSenha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSenha.Click
        frmMainIni.mnuSenha.PerformClick()
    End Sub

    ''' <summary>
    ''' Closing only hides this panel and does not undo a backup, restore or password change already
    ''' started.
    ''' </summary>
    Private Sub btnFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechar.Click
        Me.Close()
    End Sub
End Class
