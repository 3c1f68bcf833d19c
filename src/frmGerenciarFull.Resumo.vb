' Builds the summary and edit panels of the management form: it loads people of one type and one
' person's movement rows from a Firebird database through the shared myConexaoF connection and
' objAdaptadorF adapter, then totals entry and exit values into labels. Data lands in form-level
' DataSets (dSetPessoa_Gerenciar, dSetMovimento_UmDizimista, dSetES_Gerenciar), and the
' Update_PanelTipo methods walk them in IdPessoa order with a moving person cursor.
' btnAlterar_Click validates the edit fields, saves, reloads the person list and reselects the
' edited person while formLoading is True. The txtValor KeyDown and KeyPress handlers share
' nonNumberEntered so that typed digits build a cents-based amount. Option Compare Text makes
' string comparisons such as tipo = "T" case-insensitive.
Option Compare Text

Partial Public Class frmGerenciarFull
    Inherits System.Windows.Forms.Form

    '-------------------------------------------------------
    Private Sub Preencher_Movimento_UmDizimista_dSet()

        ' dSetES must already hold at least one table. When it has no rows the method leaves both
        ' per-person labels as they were.
        If dSetES.Tables(0).Rows.Count <= 0 Then
            Exit Sub
        End If

        ' Clone copies only the schema, with no rows, so the rows imported below have matching
        ' columns.
        dSetMovimento_UmDizimista = dSetES.Clone

        Dim strPessoaSelecionada As String = "IdPessoa = " & intIdPessoa
        ' The filter text becomes, for example, "IdPessoa = 7", and the rows come back ordered by
        ' IdES ascending.
        Dim dr() As DataRow = dSetES.Tables(0).Select(strPessoaSelecionada, "IdES")

        For i As Integer = 0 To dr.Length - 1
            ' ImportRow copies each row into the per-person table, so dSetES keeps its own rows
            ' unchanged.
            dSetMovimento_UmDizimista.Tables(0).ImportRow(dr(i))
        Next

        If dSetMovimento_UmDizimista.Tables.Count <= 0 Then Exit Sub
        If dSetMovimento_UmDizimista.Tables(0).Rows.Count <= 0 Then Exit Sub


        ' Compute returns DBNull when no row matches. Convert.ToDecimal then throws, and the empty
        ' Catch leaves the label's previous text in place. Entries of 10 and 5.5 give 15.5, which
        ' is shown with two decimals and a group separator from the current culture.
        Dim totalEntradasDizimista As Object = dSetMovimento_UmDizimista.Tables(0).Compute("Sum(ValorES)", "ES = 'T'")
        Dim toEnDi As Decimal
        Try
            toEnDi = Convert.ToDecimal(totalEntradasDizimista)
            lblSumEntradaDiz.Text = Format(toEnDi, "###,###,##0.00")
        Catch

        End Try


        ' Every row whose flag is "F" counts as an exit. Rows carrying other flags fall into
        ' neither total.
        Dim totalSaidaDizimista As Object = dSetMovimento_UmDizimista.Tables(0).Compute("Sum(ValorES)", "ES='F'")
        Dim toSaDi As Decimal
        Try
            toSaDi = Convert.ToDecimal(totalSaidaDizimista)
            lblSumSaidaDiz.Text = Format(toSaDi, "###,###,##0.00")
        Catch

        End Try

    End Sub
    ''' <summary>
    ''' Loads one person's movements straight from the database and joins each row to its balance
    ''' row. It then computes the same two label totals as the DataSet-based method above.
    ''' </summary>
    Private Sub Preencher_Movimento_UmDizimista()

        ' Clearing the tables makes Fill create a fresh "dizimista" table as Tables(0), so rows
        ' are not appended to a previous load.
        If dSetMovimento_UmDizimista.Tables.Count > 0 Then dSetMovimento_UmDizimista.Tables.Clear()

        Try

            ' The shared connection is opened here and closed in Finally, even when the Catch
            ' exits early.
            myConexaoF.Open()
            Dim strSql As String = String.Empty

            ' The CASE maps the ES flag "T" to 'Entrada' and every other value to 'Saida'. In this
            ' method, any non-"T" row therefore counts as an exit.
            strSql = "Select s.DiaSaldoAtual, e.HistoricoES, e.HistoricoComplementar, e.ValorES, CASE WHEN e.ES='T' THEN 'Entrada' ELSE 'Saida' END AS EntSai, e.Quantidade, e.IdES, e.IdSaldo, e.IdHistorico FROM "

            ' Table names are concatenated from strEntradaSaidaVersao and strSaldoVersao. Only
            ' IdPessoa is bound as a parameter.
            strSql += strEntradaSaidaVersao
            strSql += " as e inner join "
            strSql += strSaldoVersao
            strSql += " as s ON  e.IdSaldo = s.IdSaldo WHERE e.IdPessoa =  @IdPessoa   ORDER BY s.DiaSaldoAtual, e.IdES"


            Dim comm As New FirebirdSql.Data.FirebirdClient.FbCommand(strSql, myConexaoF)
            comm.Parameters.Add("@IdPessoa", FirebirdSql.Data.FirebirdClient.FbDbType.Integer).Value = intIdPessoa
            objAdaptadorF.SelectCommand = comm
            objAdaptadorF.Fill(dSetMovimento_UmDizimista, "dizimista")

        Catch ex As Exception
            MsgBox("Banco de dados com problemas." + vbNewLine + ex.Message,
                  MsgBoxStyle.Critical,
                  "ERRO...")
            ' On a database error no totals are computed. Finally still closes the connection.
            Exit Sub
        Finally
            myConexaoF.Close()
        End Try

        If dSetMovimento_UmDizimista.Tables.Count <= 0 Then Exit Sub
        If dSetMovimento_UmDizimista.Tables(0).Rows.Count <= 0 Then Exit Sub

        ' The totals here filter on the computed EntSai column instead of on the raw ES flag.
        Dim totalEntradasDizimista As Object = dSetMovimento_UmDizimista.Tables(0).Compute("Sum(ValorES)", "EntSai = 'Entrada'")
        Dim toEnDi As Decimal
        Try
            toEnDi = Convert.ToDecimal(totalEntradasDizimista)
            lblSumEntradaDiz.Text = Format(toEnDi, "###,###,##0.00")
        Catch

        End Try


        Dim totalSaidaDizimista As Object = dSetMovimento_UmDizimista.Tables(0).Compute("Sum(ValorES)", "EntSai='Saida'")
        Dim toSaDi As Decimal
        Try
            toSaDi = Convert.ToDecimal(totalSaidaDizimista)
            lblSumSaidaDiz.Text = Format(toSaDi, "###,###,##0.00")
        Catch

        End Try

    End Sub
    ''' <summary>
    ''' Totals entries and exits across everyone of the selected type. Both person and movement rows
    ''' are put in IdPessoa order, and then the movement rows are walked while a person cursor
    ''' advances. Only rows whose IdPessoa belongs to a listed person are summed.
    ''' </summary>
    Private Sub Update_PanelTipo()

        If dSetPessoa_Gerenciar.Tables.Count <= 0 Then Exit Sub
        If dSetPessoa_Gerenciar.Tables(0).Rows.Count <= 0 Then Exit Sub

        ' Takes the four characters starting at index 12 of the movement table name. Substring
        ' throws if the name is shorter than 16 characters.
        lblPeriodo.Text = strEntradaSaidaVersao.Substring(12, 4)
        lblTipo.Text = NomeDoTipo

        Dim intQuantidadeCadastrados As Integer = dSetPessoa_Gerenciar.Tables(0).Rows.Count
        If intQuantidadeCadastrados >= 0 Then
            lblCadastrados.Text = intQuantidadeCadastrados.ToString
        Else
            lblCadastrados.Text = String.Empty
        End If

        'ordenar dSetPessoa_Gerenciar pelo ID
        ' ordenar dSetES_Gerenciar pelo IdPessoa
        ' percorrer dSetes em ordem crescente, para quando a pessoa  for a mesma somar os valores individuais
        ' ao subir de pessoa somar em variavel lblSompEntrada

        Dim dSetLocal As New DataSet
        ' Sorting a copy leaves dSetPessoa_Gerenciar in NomePessoa order. btnAlterar_Click uses
        ' that row order as cmbPessoa indexes.
        dSetLocal = dSetPessoa_Gerenciar.Copy

        Dim view As New DataView()
        ' DefaultView.Sort only orders the view. Rows are copied into a new table in view order so
        ' that positional Rows(i) follows IdPessoa ascending.
        dSetLocal.Tables(0).DefaultView.Sort = "IdPessoa ASC"
        view = dSetLocal.Tables(0).DefaultView

        ' Creating a DataTable by cloning the structure of the original Table
        Dim dTableLocal As New DataTable()
        dTableLocal = dSetLocal.Tables(0).Clone()

        ' Inserting rows from customerView using the View
        For i As Integer = 0 To view.Count - 1
            dTableLocal.ImportRow(view(i).Row)
        Next

        ' The sorted table replaces the original, so Tables(0) below is the sorted one.
        dSetLocal.Tables.Clear()
        dSetLocal.Tables.Add(dTableLocal)

        '--------- fim do ordenamento do dSetPessoa----------

        If dSetES_Gerenciar.Tables.Count > 0 Then dSetES_Gerenciar.Tables.Clear()
        ' dSetES_Gerenciar becomes a full copy of dSetES with schema and data. The Clear above
        ' only empties the previous set object.
        dSetES_Gerenciar = dSetES.Copy  ' 1 linha, apenas. simples e tao complexo em vb6

        Dim view2 As New DataView()
        dSetES_Gerenciar.Tables(0).DefaultView.Sort = "IdPessoa ASC"
        view2 = dSetES_Gerenciar.Tables(0).DefaultView

        Dim dTable2Local As New DataTable()
        dTable2Local = dSetES_Gerenciar.Tables(0).Clone()

        ' Inserting rows from customerView using the View
        For i As Integer = 0 To view2.Count - 1
            dTable2Local.ImportRow(view2(i).Row)
        Next

        dSetES_Gerenciar.Tables.Clear()
        dSetES_Gerenciar.Tables.Add(dTable2Local)

        If dSetES_Gerenciar.Tables.Count <= 0 Then Exit Sub
        If dSetES_Gerenciar.Tables(0).Rows.Count <= 0 Then Exit Sub

        ' comparando se no dSetES tem Pessoas que existe no dSetPessoa. lembrando que entrada precisa ter dizimista
        Dim intQtosPessoa As Integer = dSetLocal.Tables(0).Rows.Count - 1 'é a quantidade de elementos
        Dim intPessoaID, intLocalES As Integer

        Dim pessoa As Integer = 0
        ' Column 0 of the person table is read as the person id, the same way btnAlterar_Click
        ' reads it.
        intPessoaID = Convert.ToInt32(dSetLocal.Tables(0).Rows(pessoa).Item(0))
        Dim entradasTotal As Decimal = 0
        Dim saidasTotal As Decimal = 0

        For i2 As Integer = 0 To dSetES_Gerenciar.Tables(0).Rows.Count - 1
            ' Movement columns are read by position: 6 as IdPessoa, 4 as value and 5 as flag. A
            ' failed TryParse leaves 0, and the > 0 test then skips the row.
            Integer.TryParse(dSetES_Gerenciar.Tables(0).Rows(i2).Item(6).ToString, intLocalES)

            If intLocalES > 0 Then
                ' interage sobre dSetES  enqnto for menor =, maior vai incrementar a pessoa
                If intLocalES > intPessoaID Then
                    GoTo proxP
RepetindoCascata:
                    pessoa += 1
                    If pessoa > intQtosPessoa Then GoTo ultimoRegistro
                    intPessoaID = Convert.ToInt32(dSetLocal.Tables(0).Rows(pessoa).Item(0).ToString)

proxP:
                    If intLocalES > intPessoaID Then GoTo RepetindoCascata
                End If


                ' Because both lists are ascending, a row can only match the person under the
                ' cursor.
                If intLocalES = intPessoaID Then
                    Dim valor As Decimal = Convert.ToDecimal((dSetES_Gerenciar.Tables(0).Rows(i2).Item(4).ToString))
                    Dim tipo As String = dSetES_Gerenciar.Tables(0).Rows(i2).Item(5).ToString
                    ' Under Option Compare Text, "t" also counts as an entry. Any other flag,
                    ' including an empty one, is added to exits.
                    If tipo = "T" Then
                        entradasTotal = entradasTotal + valor
                    Else
                        saidasTotal = saidasTotal + valor
                    End If

                ElseIf intLocalES < intPessoaID Then
                    'indice no dSetES vale IdPessoa que não esta no dSetPessoa
                End If
            End If
        Next


ultimoRegistro:


        ' The "##00.00" part forces at least two integer digits, so 5 is shown as 05.00 and zero
        ' as 00.00, with culture separators.
        lblSumEntrada.Text = Format(entradasTotal, "###,###,##00.00")
        lblSumSaida.Text = Format(saidasTotal, "###,###,##00.00")

        Dim totalDiferenca As Decimal = entradasTotal - saidasTotal
        lblDiferenca.Text = Format(totalDiferenca, "###,###,##00.00")
        ' Red marks exits exceeding entries, and black covers zero or positive differences.
        If totalDiferenca < 0 Then
            lblDiferenca.ForeColor = Color.Red
        Else
            lblDiferenca.ForeColor = Color.Black
        End If

    End Sub
    ''' <summary>
    ''' Runs the same IdPessoa-ordered walk as Update_PanelTipo, but each person's entries and exits
    ''' go into array slots given by that person's position in IdPessoa order. The method then ends
    ''' after checking the entrada/saida totals of dSetRelatorio. These emptiness checks look at
    ''' dSetES_Gerenciar as it stood before this call, because it is replaced by a copy of dSetES
    ''' below.
    ''' </summary>
    Private Sub Update_PanelTipo_usandoArrays()
        If dSetPessoa_Gerenciar.Tables.Count <= 0 Then Exit Sub
        If dSetPessoa_Gerenciar.Tables(0).Rows.Count <= 0 Then Exit Sub
        If dSetES_Gerenciar.Tables.Count <= 0 Then Exit Sub
        If dSetES_Gerenciar.Tables(0).Rows.Count <= 0 Then Exit Sub

        lblTipo.Text = NomeDoTipo

        Dim intQuantidadeCadastrados As Integer = dSetPessoa_Gerenciar.Tables(0).Rows.Count
        If intQuantidadeCadastrados >= 0 Then
            lblCadastrados.Text = intQuantidadeCadastrados.ToString
        Else
            lblCadastrados.Text = String.Empty
        End If

        'ordenar dSetPessoa_Gerenciar pelo ID
        ' ordenar dSetES_Gerenciar pelo IdPessoa
        ' percorrer dSetes em ordem crescente, para quando a pessoa  for a mesma somar os valores individuais
        ' ao subir de pessoa somar em variavel lblSompEntrada

        If dSetES_Gerenciar.Tables.Count > 0 Then dSetES_Gerenciar.Tables.Clear()
        dSetES_Gerenciar = dSetES.Copy

        Dim view2 As New DataView()
        dSetES_Gerenciar.Tables(0).DefaultView.Sort = "IdPessoa ASC"
        view2 = dSetES_Gerenciar.Tables(0).DefaultView

        Dim dTable2Local As New DataTable()
        dTable2Local = dSetES_Gerenciar.Tables(0).Clone()

        'Inserting rows from customerView using the View
        For i As Integer = 0 To view2.Count - 1
            dTable2Local.ImportRow(view2(i).Row)
        Next
        dSetES_Gerenciar.Tables.Clear()
        dSetES_Gerenciar.Tables.Add(dTable2Local)

        ' comparando se no dSetES tem Pessoas que existe no dSetPessoa. lembrando que entrada precisa ter dizimista
        Dim intQtosElementos As Integer = dSetPessoa_Gerenciar.Tables(0).Rows.Count - 1 'é a quantidade de elementos
        Dim intPessoaAtual, intLocalES As Integer

        Dim pessoa As Integer = 0
        ' The walk needs the persons in IdPessoa order; the table itself stays in name order.
        Dim viewPessoa As New DataView(dSetPessoa_Gerenciar.Tables(0), "", "IdPessoa ASC", DataViewRowState.CurrentRows)
        ' Ids are read through viewPessoa, so the cursor position pessoa also serves as the array
        ' index.
        intPessoaAtual = Convert.ToInt32(viewPessoa(pessoa).Item(0))

        ' VB array bounds are inclusive, so three persons give slots 0 to 2 in each array: vetorN
        ' for "T" rows and vetorP for the others.
        Dim vetorN(intQtosElementos) As Decimal  ' de entrada
        Dim vetorP(intQtosElementos) As Decimal

        vetorN(pessoa) = 0
        vetorP(pessoa) = 0


        For i2 As Integer = 0 To dSetES_Gerenciar.Tables(0).Rows.Count - 1
            ' Unlike Update_PanelTipo, Convert.ToInt32 here throws on a non-numeric IdPessoa
            ' instead of skipping the row.
            intLocalES = Convert.ToInt32(dSetES_Gerenciar.Tables(0).Rows(i2).Item(6).ToString)

            If intLocalES > 0 Then
                ' interage sobre dSetES  enqnto for menor =, maior vai incrementar a pessoa
                If intLocalES > intPessoaAtual Then
                    GoTo proxP
RepetindoCascata:
                    pessoa += 1
                    If pessoa > intQtosElementos Then GoTo ultimoRegistro
                    intPessoaAtual = Convert.ToInt32(viewPessoa(pessoa).Item(0).ToString)
                    ' Each slot is zeroed as the cursor reaches it, including persons that end up
                    ' with no matching rows.
                    vetorN(pessoa) = 0
                    vetorP(pessoa) = 0
proxP:
                    If intLocalES > intPessoaAtual Then GoTo RepetindoCascata
                End If


                If intLocalES = intPessoaAtual Then
                    Dim valor As Decimal = Convert.ToDecimal((dSetES_Gerenciar.Tables(0).Rows(i2).Item(4).ToString))
                    Dim tipo As String = dSetES_Gerenciar.Tables(0).Rows(i2).Item(5).ToString
                    If tipo = "T" Then
                        vetorN(pessoa) += valor
                    Else
                        vetorP(pessoa) += valor
                    End If

                ElseIf intLocalES < intPessoaAtual Then
                    'indice no dSetES vale IdPessoa que não esta no dSetPessoa
                End If
            End If
        Next


ultimoRegistro:

        ' With an empty filter, Compute sums the whole column. It returns DBNull when there are no
        ' non-null values, and in that case the method exits.
        Dim localSumEntrada As Object = dSetRelatorio.Tables(0).Compute("Sum(Entrada)", "")
        Dim localSumSaida As Object = dSetRelatorio.Tables(0).Compute("Sum(Saida)", "")
        If localSumEntrada Is DBNull.Value AndAlso localSumSaida Is DBNull.Value Then
            Exit Sub
        End If


    End Sub
    ''' <summary>
    ''' Loads every column of the current person's movement rows, ordered by IdES, into
    ''' dSetMovimento_UmDizimista without computing totals. A database error only shows a message.
    ''' </summary>
    Private Sub semUsoPreencher_Movimento_TipoSelecionado()

        If dSetMovimento_UmDizimista.Tables.Count > 0 Then dSetMovimento_UmDizimista.Tables.Clear()

        Try

            myConexaoF.Open()
            Dim strSql As String = String.Empty

            strSql = "SELECT  * FROM  "
            strSql += strEntradaSaidaVersao
            strSql += "  WHERE IdPessoa = @IdPessoa  ORDER BY IdES"

            Dim comm As New FirebirdSql.Data.FirebirdClient.FbCommand(strSql, myConexaoF)

            comm.Parameters.Add("@IdPessoa", FirebirdSql.Data.FirebirdClient.FbDbType.Integer).Value = intIdPessoa

            objAdaptadorF.SelectCommand = comm
            objAdaptadorF.Fill(dSetMovimento_UmDizimista, "dizimista")

        Catch ex As Exception
            MsgBox("Banco de dados com problemas." + vbNewLine + ex.Message,
                  MsgBoxStyle.Critical,
                  "ERRO...")
        Finally
            myConexaoF.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Reloads all persons of type intTipoX, ordered by NomePessoa. It returns False after showing
    ''' a message on a database error and True otherwise, including when no rows are found.
    ''' </summary>
    Private Function Preencher_dSetPessoa_Gerenciar(ByVal intTipoX As Integer) As Boolean

        If dSetPessoa_Gerenciar.Tables.Count > 0 Then dSetPessoa_Gerenciar.Tables.Clear()
        ' The connection string is assigned while the shared connection is closed, because each
        ' method here closes it in Finally.
        myConexaoF.ConnectionString = strConexaoF

        Try
            myConexaoF.Open()
            Dim strSql As String = String.Empty
            ' The name ordering gives the row positions that btnAlterar_Click uses as cmbPessoa
            ' indexes.
            strSql = "SELECT * FROM Pessoa WHERE IdTipo=@IdTipo ORDER BY NomePessoa"
            Dim comm As New FirebirdSql.Data.FirebirdClient.FbCommand(strSql, myConexaoF)
            comm.Parameters.Add("@IdTipo", FirebirdSql.Data.FirebirdClient.FbDbType.Integer).Value = intTipoX
            objAdaptadorF.SelectCommand = comm
            objAdaptadorF.Fill(dSetPessoa_Gerenciar, "Pessoas-mesmoIdTipo")


        Catch ex As Exception
            MsgBox("Banco de dados apresentando erro." + vbNewLine + ex.Message,
                  MsgBoxStyle.Critical,
                  "ERRO...")
            Return False
        Finally
            myConexaoF.Close()
        End Try

        Return True

    End Function
    ''' <summary>
    ''' Rebuilds dSetPessoa_Gerenciar in place in IdPessoa order, which replaces the name order that
    ''' the combo indexing elsewhere relies on.
    ''' </summary>
    Private Sub semUso_Sort_dSetPessoa_Gerenciar()
        Dim localPessoaView As New DataView()
        dSetPessoa_Gerenciar.Tables(0).DefaultView.Sort = "IdPessoa ASC"
        localPessoaView = dSetPessoa_Gerenciar.Tables(0).DefaultView

        Dim localDataTable As New DataTable()
        localDataTable = dSetPessoa_Gerenciar.Tables(0).Clone()

        ' Inserting rows from customerView using the View
        For i As Integer = 0 To localPessoaView.Count - 1
            localDataTable.ImportRow(localPessoaView(i).Row)
        Next
        dSetPessoa_Gerenciar.Tables.Clear()
        dSetPessoa_Gerenciar.Tables.Add(localDataTable)

    End Sub
    Private Sub TodasAsPessoas_Selecionado()


    End Sub

    ''' <summary>
    ''' Validates the edit panel and saves the selected person through SalvarPessoaSelecionada. It
    ''' then reloads the lists and reselects the same person by IdPessoa.
    ''' </summary>
    Private Sub btnAlterar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlterar.Click

        If Trim(txtNomePessoa.Text).Length = 0 Then
            MsgBox("Preencher Nome.",
               MsgBoxStyle.Information,
               "Preencher Nome")
            txtNomePessoa.Focus()
            Exit Sub
        End If

        Dim totalEntrada As Decimal = 0
        Try
            ' Decimal.Parse uses the current culture. Empty or non-numeric text shows a message
            ' and stops the save.
            totalEntrada = Decimal.Parse(txtValor.Text)
        Catch ex As Exception
            MsgBox("Corrija o valor.",
             MsgBoxStyle.Information,
             "Corrigir valor...")
            txtValor.Focus()
            Exit Sub
        End Try

        Try
            ' An unparsable birth date is blanked rather than rejected; only a future date stops
            ' the save.
            Dim localDate As DateTime = DateTime.Parse(txtNascimento.Text)
            If localDate > Now Then
                MsgBox("Corrigir Nascimento.",
                 MsgBoxStyle.Information,
                 "Corrigir data...")
                txtNascimento.Focus()
                Exit Sub
            End If


        Catch ex As Exception
            txtNascimento.Text = String.Empty
        End Try

        Dim intDia As Integer = 0
        ' A failed TryParse leaves 0, so only values above 31 are refused and an empty or zero day
        ' passes.
        Integer.TryParse(txtDia.Text, intDia)
        If intDia > 31 Then
            MsgBox("Corrigir Dia do Pagamento.",
             MsgBoxStyle.Information,
             "Corrigir dia...")
            txtDia.Focus()
            Exit Sub
        End If

        ' Switching the mask format gives the bare digits for the numeric test. The format is
        ' restored before VerificarSeExisteCpf receives the masked text.
        txtCpfCnpj.TextMaskFormat = MaskFormat.ExcludePromptAndLiterals
        Dim cpfcnpj As Int64 = 0
        Try
            cpfcnpj = Convert.ToInt64(txtCpfCnpj.Text)
        Catch ex As Exception

        End Try
        txtCpfCnpj.TextMaskFormat = MaskFormat.IncludePromptAndLiterals
        If cpfcnpj > 0 Then
            Dim vrCpfCnpj As Integer = -1
            vrCpfCnpj = VerificarSeExisteCpf(txtCpfCnpj.Text)
            ' Any result other than -1 from VerificarSeExisteCpf keeps focus on the field and
            ' aborts the save.
            If vrCpfCnpj <> -1 Then
                txtCpfCnpj.Focus()
                Exit Sub
            End If
        Else
            ' A zero or non-numeric value, including an unfilled mask, is stored as an empty
            ' field.
            txtCpfCnpj.Text = ""
        End If

        Dim resultSalvo As Boolean = SalvarPessoaSelecionada(intIdPessoa)

        If resultSalvo = False Then
            Exit Sub
        End If


        Call Preencher_dSetPessoa()
        ' formLoading stays True while the type list is rebuilt and the person is reselected, and
        ' it is reset only after the loop.
        formLoading = True
        Call ComboTipoSelecionado(intIdTipo)


        ' Finds the saved person's row by column 0 and selects the same index in cmbPessoa. If no
        ' row matches, the selection stays as ComboTipoSelecionado left it.
        For linha As Integer = 0 To dSetPessoa_Gerenciar.Tables(0).Rows.Count - 1
            Dim valor As Integer = Convert.ToInt32(dSetPessoa_Gerenciar.Tables(0).Rows(linha).Item(0))
            If valor = intIdPessoa Then
                Me.cmbPessoa.SelectedIndex = linha
                Exit For
            End If
        Next

        formLoading = False

    End Sub
    Private Sub LimparPanelCadastro()
        txtNomePessoa.Text = String.Empty
        txtEndPessoa.Text = String.Empty
        txtTelefone.Text = String.Empty
        txtComentario.Text = String.Empty
        txtCpfCnpj.Text = String.Empty
        txtDia.Text = String.Empty
        txtValor.Text = String.Empty
        ' The sum labels are reset to the literal text "0,00", with a comma as the decimal mark.
        lblSumEntradaDiz.Text = "0,00"
        lblSumSaidaDiz.Text = "0,00"

    End Sub
    Private Sub txtValor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValor.Click
        ' Placing the caret after the last character makes each typed digit append to the amount.
        DirectCast(sender, TextBox).SelectionStart = DirectCast(sender, TextBox).Text.Length + 1
    End Sub
    ''' <summary>
    ''' Runs before KeyPress and sets nonNumberEntered so that KeyPress drops the same key. A
    ''' backspace over a fully selected text resets it to "0,00" and is then ignored. A digit over a
    ''' fully selected text clears it so that the amount starts fresh. Enter moves focus to txtDia,
    ''' and every other key except Tab is suppressed.
    ''' </summary>
    Private Sub txtValor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValor.KeyDown
        nonNumberEntered = False
        Select Case e.KeyCode
            Case Keys.Enter
                txtDia.Focus()
            Case Keys.Back
                If DirectCast(sender, TextBox).SelectionLength = DirectCast(sender, TextBox).TextLength Then
                    DirectCast(sender, TextBox).Text = "0,00"
                    nonNumberEntered = True
                End If
            Case Keys.D0, Keys.D1, Keys.D2, Keys.D3, Keys.D4, Keys.D5, Keys.D6, Keys.D7, Keys.D8, Keys.D9
                If DirectCast(sender, TextBox).SelectionLength = DirectCast(sender, TextBox).TextLength Then
                    DirectCast(sender, TextBox).Text = ""
                End If
            Case Keys.NumPad0, Keys.NumPad1, Keys.NumPad2, Keys.NumPad3, Keys.NumPad4, Keys.NumPad5, Keys.NumPad6, Keys.NumPad7, Keys.NumPad8, Keys.NumPad9
                If DirectCast(sender, TextBox).SelectionLength = DirectCast(sender, TextBox).TextLength Then
                    DirectCast(sender, TextBox).Text = ""
                End If

            Case Keys.Tab
                Exit Sub

            Case Else
                nonNumberEntered = True
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Keeps txtValor as a cents amount. Backspace drops the last digit from the unformatted digits
    ''' and divides by 100: digits 1234 become 123, shown as 1.23 with culture separators. A digit
    ''' key is combined with the current text by InsereDigito and divided by 100 the same way.
    ''' </summary>
    Private Sub txtValor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValor.KeyPress

        Dim stringLocal As String

        If nonNumberEntered = True Then
            e.Handled = True
            Exit Sub
        End If

        Select Case e.KeyChar
            Case Chr(Keys.Back)
                stringLocal = Trim(DirectCast(sender, TextBox).Text)
                Dim str As String = RetiraFormatacao(stringLocal)
                Dim strProcessado As String
                strProcessado = str.Remove(str.Length - 1, 1)
                Dim anm As Long = Int64.Parse(strProcessado)
                Dim anmDecimal As Double = anm / 100
                DirectCast(sender, TextBox).Text = Format(anmDecimal, "###,###,##0.00")
                DirectCast(sender, TextBox).SelectionStart = DirectCast(sender, TextBox).Text.Length + 1
                e.Handled = True

            Case Chr(13)
                If DirectCast(sender, TextBox).Name.Equals("txtDinheiro") Then
                    Exit Sub
                End If

                If DirectCast(sender, TextBox).Name.Equals("txtValor") Then
                    txtDia.SelectionStart = 0
                    txtDia.Focus()
                    e.Handled = True
                End If

            Case "0"c To "9"c
                Dim lngTestando As Double
                Dim strSendoTestada As Char
                Dim strLocalFormatado As String
                strSendoTestada = e.KeyChar
                strLocalFormatado = Trim(DirectCast(sender, TextBox).Text)
                Dim strDigito = InsereDigito(strSendoTestada, strLocalFormatado)
                Try
                    ' A digit string that is non-numeric or overflows Int64 throws here, and the
                    ' key is then discarded without changing the text.
                    lngTestando = Convert.ToInt64(strDigito) / 100
                Catch ex As Exception
                    e.Handled = True
                    Exit Sub
                End Try

                DirectCast(sender, TextBox).Text = Format(lngTestando, "###,###,##0.00")
                DirectCast(sender, TextBox).SelectionStart = DirectCast(sender, TextBox).Text.Length + 1
                e.Handled = True

            Case Else
                ' Keys other than backspace, Enter or digits are swallowed, and only the caret
                ' moves to the end.
                DirectCast(sender, TextBox).SelectionStart = DirectCast(sender, TextBox).Text.Length + 1
                e.Handled = True

        End Select
    End Sub
    ''' <summary>
    ''' Any edit in these six fields enables the save button; txtDia is not among them.
    ''' </summary>
    Private Sub txtComentario_ModifiedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
          txtComentario.ModifiedChanged,
          txtValor.ModifiedChanged,
          txtNomePessoa.ModifiedChanged,
          txtEndPessoa.ModifiedChanged,
          txtCpfCnpj.ModifiedChanged,
          txtTelefone.ModifiedChanged

        btnAlterar.Enabled = True

    End Sub
    Private Sub txtDia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCpfCnpj.Click,
     txtDia.Click

        ' Moving the caret to the start of the mask makes typing fill the first position in both
        ' txtCpfCnpj and txtDia.
        DirectCast(sender, MaskedTextBox).SelectionStart = 0

    End Sub

End Class
