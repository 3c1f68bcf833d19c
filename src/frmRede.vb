' Fills the txtNome box with a network path to the eigreja.fdb file when the form loads, built
' from this computer's name and the program's startup folder. The help button opens a page of the
' eigreja.chm help file, and OK closes the form.
Option Compare Text

Imports System.Net

Public Class frmRede

    Private Sub frmRede_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim strHost As String = String.Empty

        ' If the name cannot be read, strHost stays empty and the check below leaves txtNome as it
        ' was.
        Try
            strHost = My.Computer.Name
        Catch ex As Exception
        End Try

        Dim strIPAddress As String = String.Empty

        Try
            For Each hostAddress As IPAddress In Dns.GetHostEntry(System.Net.Dns.GetHostName).AddressList
                If hostAddress.AddressFamily = Net.Sockets.AddressFamily.InterNetwork Then
                    strIPAddress = hostAddress.ToString
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try

        If strHost <> String.Empty Then
            ' For host PC1 started from C:\App, the text becomes PC1:C:\App\eigreja.fdb.
            txtNome.Text = strHost + ":" + Application.StartupPath & "\eigreja.fdb"
        End If

    End Sub

    Private Sub btnAjuda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjuda.Click

        ' Opens the named topic page with this form as the parent.
        Help.ShowHelp(Me, "eigreja.chm", HelpNavigator.Topic, "rede - configurando2.htm")

    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        Me.Close()

    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub
End Class
