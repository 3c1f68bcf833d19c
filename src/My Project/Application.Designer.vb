Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.eIgreja.frmMainIni
        End Sub
    End Class
End Namespace
