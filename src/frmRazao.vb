Option Compare Text
Imports FirebirdSql.Data.FirebirdClient

''' <summary>
''' LivroRazão: the active year's movements grouped by histórico, for frmRelatorio. OK leaves in
''' dSetRelatorio one table with the totals per histórico ("DSetRazao") or, with razaoDetalhes,
''' the movements themselves ("DSetRazaoDetalhes"), and the period text in arrParametros(0).
''' </summary>
Public Class frmRazao

    ''' <summary>
    ''' Stays True until Load finishes, so CheckedChanged events raised while the form is still
    ''' being built do not query the database.
    ''' </summary>
    Dim formLoading As Boolean = True                 'auxiliar para controle interno

    Private Sub frmRazao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If dSetRelatorio.Tables.Count > 0 Then dSetRelatorio.Tables.Clear()
        ' The year is characters 5 to 8 of strSaldoVersao, so "SALDO" followed by a year gives
        ' that year. The period starts as that whole year.
        Dim ano As String = strSaldoVersao.Substring(5, 4)
        mskDiaInicial.Text = "01/01/" & ano
        mskDiaFinal.Text = "31/12/" & ano
        Preencher_dSetHistorico()
        formLoading = False
    End Sub

    Private Sub rdTodos_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdTodos.CheckedChanged, rdEntrada.CheckedChanged, rdSaida.CheckedChanged
        ' Each change raises CheckedChanged on the button turned off and on the one turned on. The
        ' Checked test makes only the second refill the list.
        If formLoading Or Not DirectCast(sender, RadioButton).Checked Then Exit Sub
        Preencher_dSetHistorico()
    End Sub

    ''' <summary>Fills cmbHistorico with "(todos)" and the históricos of the chosen kind.</summary>
    Private Sub Preencher_dSetHistorico()
        ' Clearing first makes Fill create a fresh "historico" table at index 0, which btnOk_Click
        ' then indexes by combo position.
        If dSetHistorico.Tables.Count > 0 Then dSetHistorico.Tables.Clear()
        Dim strSQL As String = "SELECT IdHistorico, NomeHistorico FROM Historico"
        If Not rdTodos.Checked Then strSQL &= " WHERE ESHistorico = @ES"
        strSQL &= " ORDER BY NomeHistorico"
        Dim cmd As New FbCommand(strSQL, myConexaoF)
        ' The value is T when rdEntrada is checked and F otherwise.
        cmd.Parameters.Add("@ES", FbDbType.Char).Value = IIf(rdEntrada.Checked, "T", "F")
        Try
            myConexaoF.Open()
            objAdaptadorF.SelectCommand = cmd
            objAdaptadorF.Fill(dSetHistorico, "historico")
        Catch ex As Exception
            MsgBox("Banco de dados com problemas." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO ao acessar banco de dados")
            Exit Sub
        Finally
            myConexaoF.Close()
        End Try
        cmbHistorico.Items.Clear()
        cmbHistorico.Items.Add("(todos)")
        For Each r As DataRow In dSetHistorico.Tables(0).Rows
            cmbHistorico.Items.Add(Trim(Convert.ToString(r(1))))
        Next
        cmbHistorico.SelectedIndex = 0
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If dSetRelatorio.Tables.Count > 0 Then dSetRelatorio.Tables.Clear()
        Dim ano As Integer = Convert.ToInt32(strSaldoVersao.Substring(5, 4))
        Dim dteInicial, dteFinal As Date
        ' Or evaluates both TryParse calls. Both dates must lie in the active year, and the end
        ' must not come before the start, so 01/03 to 28/02 of one year is refused.
        If Not Date.TryParse(mskDiaInicial.Text, dteInicial) Or Not Date.TryParse(mskDiaFinal.Text, dteFinal) _
           OrElse dteInicial.Year <> ano OrElse dteFinal.Year <> ano OrElse dteFinal < dteInicial Then
            MsgBox("Data inválida. Corrigir período.", MsgBoxStyle.Information, "Data inválida...")
            mskDiaInicial.Focus()
            Exit Sub
        End If

        Dim strSQL As String
        ' Both forms split ValorES by ES: T counts as Entrada and F as Saida, so each movement
        ' adds to one column only. The detailed form keeps one row per movement with its day and
        ' complement.
        If razaoDetalhes Then
            strSQL = "SELECT e.HistoricoES AS Historico, s.DiaSaldoAtual AS Dia, e.HistoricoComplementar AS Complemento, " & _
                     "CASE WHEN e.ES='T' THEN e.ValorES ELSE 0 END AS Entrada, CASE WHEN e.ES='F' THEN e.ValorES ELSE 0 END AS Saida "
        Else
            strSQL = "SELECT e.HistoricoES AS Historico, SUM(CASE WHEN e.ES='T' THEN e.ValorES ELSE 0 END) AS Entrada, " & _
                     "SUM(CASE WHEN e.ES='F' THEN e.ValorES ELSE 0 END) AS Saida "
        End If
        ' Table names come from the module's versão strings, so the active year's SALDO and
        ' EntradaSaida tables are joined. Dates, ES and histórico are passed as parameters.
        strSQL &= "FROM " & strSaldoVersao & " s INNER JOIN " & strEntradaSaidaVersao & " e ON s.IdSaldo = e.IdSaldo " & _
                  "WHERE s.DiaSaldoAtual BETWEEN @Inicial AND @Final"
        If Not rdTodos.Checked Then strSQL &= " AND e.ES = @ES"
        If cmbHistorico.SelectedIndex > 0 Then strSQL &= " AND e.IdHistorico = @IdHistorico"
        If razaoDetalhes Then
            strSQL &= " ORDER BY e.HistoricoES, s.DiaSaldoAtual, e.IdES"
        Else
            ' Groups on the HistoricoES text stored in each movement. For example, Dizimo entries
            ' of 100 and 50 give one row with Entrada 150 and Saida 0.
            strSQL &= " GROUP BY e.HistoricoES ORDER BY e.HistoricoES"
        End If

        Dim cmd As New FbCommand(strSQL, myConexaoF)
        cmd.Parameters.Add("@Inicial", FbDbType.Date).Value = dteInicial
        cmd.Parameters.Add("@Final", FbDbType.Date).Value = dteFinal
        If Not rdTodos.Checked Then cmd.Parameters.Add("@ES", FbDbType.Char).Value = IIf(rdEntrada.Checked, "T", "F")
        If cmbHistorico.SelectedIndex > 0 Then
            ' Column 0 of the historico row is IdHistorico, because of the SELECT order in
            ' Preencher_dSetHistorico.
            cmd.Parameters.Add("@IdHistorico", FbDbType.Integer).Value = dSetHistorico.Tables(0).Rows(cmbHistorico.SelectedIndex - 1)(0)
        End If
        Try
            myConexaoF.Open()
            objAdaptadorF.SelectCommand = cmd
            objAdaptadorF.Fill(dSetRelatorio, IIf(razaoDetalhes, "DSetRazaoDetalhes", "DSetRazao"))
        Catch ex As Exception
            MsgBox("Banco de dados com problemas." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO ao acessar banco de dados")
            ' On a database error the tables are dropped, so the caller finds nothing to print.
            dSetRelatorio.Tables.Clear()
            Exit Sub
        Finally
            myConexaoF.Close()
        End Try

        ' An empty period ends like a cancel: no table is left in dSetRelatorio.
        If dSetRelatorio.Tables(0).Rows.Count = 0 Then
            dSetRelatorio.Tables.Clear()
            MsgBox("Não há movimento no período!", MsgBoxStyle.Information, "Sem movimento...")
            Exit Sub
        End If
        ' For example, "01/01/2024 a 31/12/2024".
        arrParametros(0) = Format(dteInicial, "dd/MM/yyyy") & " a " & Format(dteFinal, "dd/MM/yyyy")
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Cancel leaves dSetRelatorio empty, the same outcome as an empty period.
        If dSetRelatorio.Tables.Count > 0 Then dSetRelatorio.Tables.Clear()
        Me.Close()
    End Sub
End Class
