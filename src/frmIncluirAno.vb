''' <summary>
''' Adds a new bookkeeping year: the year to add is read from lblAno when the form loads, and the
''' user enters a previous balance and its date. On confirmation, btnOk_Click validates both values
''' and creates the year's EntradaSaida, Saldo and SaldoAnterior tables in Firebird. If any step
''' fails it drops all three, otherwise it inserts the opening-balance row and sets anoValido. The
''' money boxes treat typed digits as cents through a KeyDown/KeyPress pair that shares the
''' nonNumberEntered flag. Access (OLE DB on myConexao) and Firebird (myConexaoF) table builders sit
''' side by side, and each one opens and closes its own connection.
''' </summary>
Public Class frmIncluirAno

#Region "Declarations"
    ''' <summary>
    ''' Current clock year, as text and as a number; set only in MenorAno_MaiorAno when dSetAno
    ''' holds no table.
    ''' </summary>
    Private anoAtual As String
    Private intAnoNow As Integer
    ''' <summary>
    ''' Largest and smallest year found in the livro table, taken from the sorted arrAno.
    ''' </summary>
    Private maiorAno As Integer
    Private menorAno As Integer
    ''' <summary>
    ''' Receives the distinct years read from livro into its "ano" table.
    ''' </summary>
    Private dSetAno As New DataSet
    ''' <summary>
    ''' Resized to the row count and filled with one year per row, then sorted ascending.
    ''' </summary>
    Private arrAno As Integer()
    Private intUltAno As Integer
    ''' <summary>
    ''' Year being added; it is the numeric suffix of every table, generator and trigger name built
    ''' here.
    ''' </summary>
    Private anoAincluir As Integer

#End Region


    ''' <summary>
    ''' Convert.ToInt32 throws if lblAno does not hold an integer, so the label must already carry
    ''' the year before the form is shown.
    ''' </summary>
    Private Sub frmIncluirAno_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        anoAincluir = Convert.ToInt32(lblAno.Text)
    End Sub

    ' no firebird
    Private Sub btnOk_Click_2009(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' // incluir no Banco...
        anoValido = False
        ' Same flow as btnOk_Click, except that the date's year is not checked against
        ' anoAincluir, PreencherdSetGenerator_dSetTrigger is not called, and a success message is
        ' shown before closing.
        Dim decValor As Decimal
        Dim dteDia As Date

        ' A non-numeric amount puts the last accepted decSaldoAnterior back into the box and stops
        ' before any table is touched.
        Try
            decValor = Decimal.Parse(txtSaldoAnterior.Text)
        Catch ex As Exception
            MsgBox("Corrija o saldo anterior.", MsgBoxStyle.Information, "Corrigir valor...")
            txtSaldoAnterior.Text = Format(decSaldoAnterior, "###,###,##0.00")
            txtSaldoAnterior.Focus()
            Exit Sub
        End Try

        Try
            dteDia = Date.Parse(txtDiaSaldoAnterior.Text)
        Catch ex As Exception
            MsgBox("Corrija data anterior")
            Exit Sub
        End Try


        ' Both shared values are overwritten only after the amount and the date have parsed.
        decSaldoAnterior = decValor
        dteDiaAnterior = dteDia
        Dim ret As Integer = 0

        Dim retorno As Boolean
        Dim tabela As String
        ' Each table is created only if the previous one succeeded; any False result ends up at
        ' RollBack.
        retorno = CriarTableEntradaSaidaFB(anoAincluir)
        If Not retorno Then

        Else
            retorno = CriarTableSaldoFB(anoAincluir)
            If Not retorno Then
                GoTo RollBack
            Else
                retorno = CriarTableSaldoAnteriorFB(anoAincluir)
            End If
        End If
        ' passou todos os trecos...esta OK..
        If retorno Then

        Else
' Reached both from the GoTo and from the Else of the final check, so any failed step lands here.
RollBack:
            'Se deu erro...os handler fazem o Rolback
            'não precisar fazer ROLLBACK manual
            tabela = "EntradaSaida" & anoAincluir
            ' ExcluirTable ignores errors, so all three names can be dropped even when only the
            ' first one or two tables were created.
            ExcluirTable(tabela)
            tabela = "Saldo" & anoAincluir
            ExcluirTable(tabela)
            tabela = "SaldoAnterior" & anoAincluir
            ExcluirTable(tabela)
            MsgBox("Erro ao acessar o banco de dados. Ano não foi incluído.", MsgBoxStyle.Information, "Erro ao incluir ano...")
            Exit Sub
        End If

        ' SOH VERIFICAR SE o banco foi criado ..e incluir o SALDO anterior
        tabela = "SaldoAnterior" & anoAincluir
        ' Runs only after all three tables exist.
        InsertLinha_table_SaldoAnterior(tabela)
        anoValido = True
        MsgBox("Ano foi incluído com sucesso!.", MsgBoxStyle.Information, "Inclusão OK...")
        Me.Close()
    End Sub

    ''' <summary>
    ''' Validates the amount and the date, then creates the year's three Firebird tables in order,
    ''' rolls all of them back on failure, and finally inserts the opening balance and closes with
    ''' anoValido True.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        ' Cleared first so that every early Exit Sub leaves the year marked as not added.
        anoValido = False
        Dim decValor As Decimal
        Dim dteDia As Date

        Try
            decValor = Decimal.Parse(txtSaldoAnterior.Text)
        Catch ex As Exception
            MsgBox("Corrija o saldo anterior.", MsgBoxStyle.Information, "Corrigir valor...")
            ' Refills the box with the last accepted amount, which is still the old value because
            ' decSaldoAnterior is assigned only after validation.
            txtSaldoAnterior.Text = Format(decSaldoAnterior, "###,###,##0.00")
            txtSaldoAnterior.Focus()
            Exit Sub
        End Try

        Try
            dteDia = Date.Parse(txtDiaSaldoAnterior.Text)
            ' The previous balance must fall in an earlier year. With anoAincluir 2010, 31/12/2009
            ' passes and 01/01/2010 is rejected.
            If dteDia.Year >= anoAincluir Then
                MsgBox("Ano do saldo anterior incorreto.", MsgBoxStyle.Information, "Corrigir data...")
                txtDiaSaldoAnterior.Text = Format(dteDiaAnterior, "dd/MM/yyyy")
                txtDiaSaldoAnterior.Focus()
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("Dia do saldo anterior inválido.", MsgBoxStyle.Information, "Corrigir data...")
            ' Date.Parse follows the current culture; on failure the box is reset to the last
            ' accepted date in dd/MM/yyyy form.
            txtDiaSaldoAnterior.Text = Format(dteDiaAnterior, "dd/MM/yyyy")
            txtDiaSaldoAnterior.Focus()
            Exit Sub
        End Try


        ' Assigned only here, after both inputs are valid, so the reset lines above always restore
        ' the values from before this click.
        decSaldoAnterior = decValor
        dteDiaAnterior = dteDia
        ' Called before any table is created.
        PreencherdSetGenerator_dSetTrigger()
        Dim ret As Integer = 0

        Dim retorno As Boolean
        Dim tabela As String
        ' EntradaSaida, then Saldo, then SaldoAnterior. A False from any of them skips the rest
        ' and reaches RollBack.
        retorno = CriarTableEntradaSaidaFB(anoAincluir)
        If Not retorno Then

        Else
            retorno = CriarTableSaldoFB(anoAincluir)
            If Not retorno Then
                GoTo RollBack
            Else
                retorno = CriarTableSaldoAnteriorFB(anoAincluir)
            End If
        End If
        ' passou todos os trecos...esta OK..
        If retorno Then

        Else
' RollBack drops every year table by name, whichever step failed, so a later retry starts from no
' tables for that year.
RollBack:
            'Se deu erro...os handler fazem o Rolback
            'não precisar fazer ROLLBACK manual
            tabela = "EntradaSaida" & anoAincluir
            ExcluirTable(tabela)
            tabela = "Saldo" & anoAincluir
            ExcluirTable(tabela)
            tabela = "SaldoAnterior" & anoAincluir
            ExcluirTable(tabela)
            MsgBox("Erro ao acessar o banco de dados. Ano não foi incluído.", MsgBoxStyle.Information, "Erro ao incluir ano...")
            Exit Sub
        End If

        ' SOH VERIFICAR SE o banco foi criado ..e incluir o SALDO anterior
        tabela = "SaldoAnterior" & anoAincluir
        ' The opening-balance row goes into SaldoAnterior<year> only once all three tables exist;
        ' decSaldoAnterior and dteDiaAnterior were set just above.
        InsertLinha_table_SaldoAnterior(tabela)
        ' Set to True only on this fully successful path.
        anoValido = True
        Me.Close()

    End Sub

    ''' <summary>
    ''' Leaves anoValido False so the year counts as not added.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        anoValido = False
        Me.Close()
    End Sub

    Private Sub txtAnoInicial_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Lets digits and control characters (codes below 32, such as backspace 8) through and
        ' suppresses everything else.
        e.Handled = Not (Char.IsDigit(e.KeyChar) Or Asc(e.KeyChar) < 32)
    End Sub

#Region "Banco Livro"
    ''' <summary>
    ''' Reads the distinct years present in livro over OLE DB, sorts them, and stores the smallest
    ''' and largest in menorAno and maiorAno.
    ''' </summary>
    Private Sub MenorAno_MaiorAno()
        ' nao usado 
        Try
            myConexao.Open()
            Dim SQL As String = String.Empty
            Dim Comando As OleDb.OleDbCommand

            'Com o DISTINCT informado, apenas uma linha de cada GRUPO é retornada pelo SELECT
            'No caso, apenas uma linha com o nome de cada LOCAL ...
            SQL = "SELECT distinct  DatePart('yyyy',[dia]) from (SELECT * FROM livro ORDER BY dia)"
            ' DatePart('yyyy', ...) is Access SQL, so this query runs on the OLE DB connection and
            ' not on Firebird.
            Comando = New OleDb.OleDbCommand(SQL, myConexao)
            objAdaptador.SelectCommand = Comando
            ' On an error the message is shown and the sub exits before the array step, while
            ' Finally still closes the connection.
            objAdaptador.Fill(dSetAno, "ano")


        Catch ex As Exception
            MsgBox("Erro inesperado ao ler o Banco de dados." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO ao acessar banco de dados")
            Exit Sub
        Finally
            myConexao.Close()
        End Try

        ' With a result table but zero rows, neither branch assigns anything and menorAno,
        ' maiorAno and intAnoNow keep their previous values.
        If dSetAno.Tables.Count > 0 Then
            If dSetAno.Tables(0).Rows.Count > 0 Then
                Dim num As Integer = dSetAno.Tables(0).Rows.Count
                ReDim arrAno(num - 1)
                Dim i, ind As Integer

                ' Each row holds one year in column 0. For example, rows 2009, 2007, 2008 sort to
                ' 2007, 2008, 2009, which gives menorAno 2007 and maiorAno 2009.
                For i = 0 To arrAno.Length - 1
                    ind = Convert.ToInt32(dSetAno.Tables(0).Rows(i).Item(0))
                    arrAno.SetValue(ind, i)
                Next
                Array.Sort(Of Integer)(arrAno)
                maiorAno = arrAno(arrAno.Length - 1)
                menorAno = arrAno(0)
            End If
        Else
            ' Runs only when dSetAno has no table at all.
            anoAtual = Format(Now, "yyyy")
            intAnoNow = Convert.ToInt32(anoAtual)
        End If


    End Sub

    Private Sub txtSaldoAnterior_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Moves the caret to the end so that new digits are appended to the displayed amount.
        CType(sender, TextBox).SelectionStart = CType(sender, TextBox).Text.Length + 1

    End Sub


    ''' <summary>
    ''' Runs before KeyPress for the same key and sets nonNumberEntered, which
    ''' txtSaldoAnterior_KeyPress reads to decide whether to drop the character.
    ''' </summary>
    Private Sub txtSaldoAnterior_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        nonNumberEntered = False
        Select Case e.KeyCode

            Case Keys.Enter
                btnOk.Focus()

            Case Keys.Back
                ' With the whole text selected, backspace resets the amount to 0,00 and sets the
                ' flag so that KeyPress discards the backspace character.
                If CType(sender, TextBox).SelectionLength = CType(sender, TextBox).TextLength Then
                    CType(sender, TextBox).Text = "0,00"
                    nonNumberEntered = True
                    'ou seja, todo o conteudo 
                End If

            Case Keys.D0 To Keys.D9

                ' With the whole text selected, a digit clears the box so it starts a new amount
                ' instead of being appended to the old one.
                If CType(sender, TextBox).SelectionLength = CType(sender, TextBox).TextLength Then
                    CType(sender, TextBox).Text = ""
                End If


            Case Keys.NumPad0 To Keys.NumPad9

                If CType(sender, TextBox).SelectionLength = CType(sender, TextBox).TextLength Then
                    CType(sender, TextBox).Text = ""
                End If

            ' Tab returns with the flag False and e.Handled untouched, so focus moves normally.
            Case Keys.Tab
                Exit Sub

            Case Else
                ' Any other key, including comma, period and minus, is flagged and handled, so
                ' only digits change the amount.
                nonNumberEntered = True
                'keyvalue 8 = backspace
                'keyvalue 13 = enter 

                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Treats the box as a whole number of cents: each digit or backspace rebuilds the integer and
    ''' shows it divided by 100.
    ''' </summary>
    Private Sub txtSaldoAnterior_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        ' Set by the matching KeyDown for keys that must not reach the text.
        If nonNumberEntered Then
            e.Handled = True
            Exit Sub
        End If

        Select Case e.KeyChar
            Case Chr(Keys.Back)
                Dim strLin As String
                Dim lngLin As Long
                Dim strLinFull As String
                Dim dblSaldo As Double

                strLin = Trim(CType(sender, TextBox).Text)
                strLinFull = RetiraFormatacao(strLin)
                ' Drops the last stripped character. The remainder must parse as Long, so for
                ' example stripped text 12345 becomes 1234, shown as 12.34 with the culture's
                ' separators.
                strLin = strLinFull.Remove(strLinFull.Length - 1, 1)
                lngLin = Long.Parse(strLin)
                dblSaldo = lngLin / 100.0
                CType(sender, TextBox).Text = Format(dblSaldo, "###,###,##0.00")
                CType(sender, TextBox).SelectionStart = CType(sender, TextBox).Text.Length + 1
                e.Handled = True

            Case Chr(Keys.Enter)
                btnOk.Focus()
                e.Handled = True

            ' InsereDigito combines the typed digit with the current text, and the result is read
            ' as cents. For example, 12345 becomes 123.45, formatted with "###,###,##0.00".
            Case "0" To "9"
                Dim digitoChar As Char            'Variaveis da funcao
                Dim strLin As String
                Dim strNumber As String

                digitoChar = e.KeyChar
                strLin = Trim(CType(sender, TextBox).Text)
                strNumber = InsereDigito(digitoChar, strLin)
                Dim ret As Double
                Dim err As Exception

                Try
                    ' If the combined string does not convert to Int64, including overflow past
                    ' its range, the key is swallowed and the text stays as it was.
                    ret = Convert.ToInt64(strNumber) / 100.0
                Catch ex As Exception
                    err = ex
                    e.Handled = True
                    Exit Sub
                End Try

                CType(sender, TextBox).Text = Format(ret, "###,###,##0.00")

                CType(sender, TextBox).SelectionStart = CType(sender, TextBox).Text.Length + 1
                e.Handled = True

            ' Keeps the caret at the end and discards the character.
            Case Else
                CType(sender, TextBox).SelectionStart = CType(sender, TextBox).Text.Length + 1
                e.Handled = True

        End Select
    End Sub

    ''' <summary>
    ''' Shows the message, marks the year as not added and closes the form.
    ''' </summary>
    Private Sub FecharIncluir()
        MsgBox("NÃO HÁ ano a incluir no LivroCaixa.", MsgBoxStyle.Information, "Incluir ano...")
        anoValido = False
        Me.Close()
    End Sub

    ' não usa mais 
    Private Function CriarTableLivro_ES(ByVal ano As Integer) As Boolean
        ' Access DDL for two tables, Livro<ano> and EntradaSaida<ano>, each run on its own
        ' open/close of myConexao.
        Dim livro As String = "Livro" & Convert.ToString(ano)
        Dim es As String = "EntradaSaida" & Convert.ToString(ano)

        ' If this first CREATE fails, the second is never attempted. Exit Function inside Catch
        ' still runs Finally, so the connection is closed.
        Try
            myConexao.Open()
            Dim sql As String = String.Empty
            sql = "CREATE TABLE "
            sql &= livro
            sql &= "  ([IdLivro] INTEGER IDENTITY, [Dia] DATE, [Historico] CHAR(25), [Entrada] DECIMAL, [Saida] DECIMAL, [Saldo] DECIMAL, CONSTRAINT [PrimKey_Nome] PRIMARY KEY ([IdLivro]))"
            Dim Comando As New OleDb.OleDbCommand(sql, myConexao)
            Comando.ExecuteNonQuery()
        Catch ex As Exception
            CriarTableLivro_ES = False
            Exit Function
        Finally
            myConexao.Close()
        End Try

        ' A failure here returns False but leaves Livro<ano> from the step above in place.
        Try
            myConexao.Open()
            Dim sql As String = String.Empty
            sql = "CREATE TABLE "
            sql &= es
            Dim Comando As OleDb.OleDbCommand
            sql &= "  ([IdES] INTEGER IDENTITY, [IdLivro] INTEGER, [Historico] CHAR(25), [HistoricoComplementar] CHAR(25),[ValorES] DECIMAL, [ES] YESNO, CONSTRAINT [PrimKey_Nome] PRIMARY KEY ([IdES]))"
            Comando = New OleDb.OleDbCommand(sql, myConexao)

            Comando.ExecuteNonQuery()
        Catch ex As Exception
            CriarTableLivro_ES = False
            Exit Function
        Finally
            myConexao.Close()
        End Try
        CriarTableLivro_ES = True
    End Function

    ' trigger nao funciona com ADO E AS VEZES NAO EXECUTA 
    Private Sub CreateTriggerEntradaSaida(ByVal tableName As String)
        ' Creates GEN_<table> and a BEFORE INSERT trigger that fills IdES from that generator when
        ' the insert supplies null or 0. All errors are swallowed and nothing is returned.
        Try
            myConexaoF.Open()
            Dim sql As String = String.Empty
            ' Wrapped on its own so that a failing CREATE GENERATOR, for example when it already
            ' exists, does not stop the trigger from being created.
            Try

                sql = "CREATE GENERATOR GEN_"
                sql &= tableName
                Dim Comando3 As New FirebirdSql.Data.FirebirdClient.FbCommand(sql, myConexaoF)
                Comando3.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            sql = "CREATE TRIGGER TRI_"
            sql &= tableName
            sql &= " FOR "
            sql &= tableName
            sql &= " ACTIVE BEFORE INSERT POSITION 0 AS "
            sql &= " BEGIN "
            ' Only a missing or zero IdES is replaced, so an explicit id given in the INSERT is
            ' kept.
            sql &= "  If ((New.IdES Is null) Or (New.IdES = 0)) Then "
            sql &= " begin "
            sql &= " New.IdES = gen_id( "
            sql &= " GEN_"
            sql &= tableName
            sql &= ", 1 ); "
            sql &= " End End"

            Dim Comando2 As New FirebirdSql.Data.FirebirdClient.FbCommand(sql, myConexaoF)
            Comando2.ExecuteNonQuery()
        Catch ex As Exception
        Finally
            myConexaoF.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Access version of the EntradaSaida&lt;ano&gt; table, with an IDENTITY key, a CURRENCY amount
    ''' and a YESNO flag. It shows the provider's message and returns False on error.
    ''' </summary>
    Private Function CriarTableEntradaSaidaAC(ByVal ano As Integer) As Boolean
        ' no AC
        Dim es As String = "EntradaSaida" & Convert.ToString(ano)

        Try
            myConexao.Open()
            Dim sql As String = String.Empty
            sql = "CREATE TABLE "
            sql &= es
            Dim Comando As OleDb.OleDbCommand
            sql &= "  ([IdES] INTEGER IDENTITY, [IdSaldo] INTEGER, [HistoricoES] CHAR(25), [HistoricoComplementar] CHAR(25),[ValorES] CURRENCY, [ES] YESNO, CONSTRAINT [PrimKey_Nome] PRIMARY KEY ([IdES]))"
            Comando = New OleDb.OleDbCommand(sql, myConexao)
            Comando.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("ERRO ao criar tabela. O sistema retornou: " & vbCrLf & ex.Message, MsgBoxStyle.Information, "Erro...")
            CriarTableEntradaSaidaAC = False
            Exit Function
        Finally
            myConexao.Close()
        End Try
        CriarTableEntradaSaidaAC = True
    End Function

    ''' <summary>
    ''' Rebuilds EntradaSaida&lt;ano&gt; as an empty copy of the EntradaSaida master table's
    ''' columns, in three separately opened steps.
    ''' </summary>
    Private Function CriarTableEntradaSaidaOLD(ByVal ano As Integer) As Boolean
        Dim es As String = "EntradaSaida" & Convert.ToString(ano)
        Dim mestre As String = "EntradaSaida"
        Try
            myConexao.Open()
            Dim sql As String = String.Empty
            Dim Comando As OleDb.OleDbCommand
            ' The drop error is ignored, so a table that does not exist yet does not stop the
            ' copy.
            sql = "DROP TABLE  "
            sql &= es
            Comando = New OleDb.OleDbCommand(sql, myConexao)
            Comando.ExecuteNonQuery()
        Catch ex As Exception
        Finally
            myConexao.Close()
        End Try

        Try
            myConexao.Open()
            Dim sql As String = String.Empty
            Dim Comando As OleDb.OleDbCommand
            ' WHERE 1=2 is never true, so SELECT INTO creates the columns of the master table with
            ' no rows.
            sql = "SELECT * INTO  "
            sql &= es
            sql &= "  FROM  "
            sql &= mestre
            sql &= " WHERE 1=2"
            Comando = New OleDb.OleDbCommand(sql, myConexao)
            Comando.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("ERRO ao criar tabela. O sistema retornou: " & vbCrLf & ex.Message, MsgBoxStyle.Information, "Erro...")
            CriarTableEntradaSaidaOLD = False
            Exit Function
        Finally
            myConexao.Close()
        End Try

        Try
            myConexao.Open()
            Dim sql As String = String.Empty
            Dim Comando As OleDb.OleDbCommand
            ' The copy carries no key, so it is added here. A failure of this step is ignored and
            ' the function still returns True.
            sql = " ALTER TABLE  "
            sql &= es
            sql &= " ADD PRIMARY KEY (IdES)"
            Comando = New OleDb.OleDbCommand(sql, myConexao)
            Comando.ExecuteNonQuery()
        Catch ex As Exception
        Finally
            myConexao.Close()
        End Try
        CriarTableEntradaSaidaOLD = True
    End Function

    ' FIREBIRD..
    Private Function CriarTableSaldoAnteriorFB(ByVal ano As Integer) As Boolean
        ' Firebird DDL for SaldoAnterior<ano>: the table, plus generator GEN_SaldoAnterior<ano>
        ' and trigger TRI_SaldoAnterior<ano>, all run in one transaction.
        Dim fbCriarTable As FirebirdSql.Data.FirebirdClient.FbCommand
        Dim fbCriarGenerator As FirebirdSql.Data.FirebirdClient.FbCommand
        Dim fbCriarTrigger As FirebirdSql.Data.FirebirdClient.FbCommand
        Dim ano_aux As String = Convert.ToString(ano)
        Dim tableSALDOANTERIOR As String

        Dim stSQLCriarTable As String
        Dim stSQLCriarGen As String
        Dim stSQLCriarTrigger As String
        tableSALDOANTERIOR = "SaldoAnterior" & ano_aux
        ' Must run before the Try below, because it sets existeGen and existeTrig, which decide
        ' whether the generator and trigger statements are executed.
        ExisteGenTrig_2(tableSALDOANTERIOR)

        stSQLCriarTable = String.Empty
        stSQLCriarTable = "CREATE TABLE "
        stSQLCriarTable &= tableSALDOANTERIOR
        ' The constraint name also carries the year, so for example ano 2010 gives
        ' PK_IDSALDOANTERIOR2010, and each year's key constraint has its own name.
        stSQLCriarTable &= " (IDSALDOANTERIOR integer NOT NULL, DIASALDOANTERIOR date, SALDOANTERIOR numeric(15,2), " & _
                " CONSTRAINT "
        stSQLCriarTable = stSQLCriarTable & " PK_IDSALDOANTERIOR" & ano_aux
        stSQLCriarTable &= " PRIMARY KEY (IDSALDOANTERIOR));"



        fbCriarTable = New FirebirdSql.Data.FirebirdClient.FbCommand(stSQLCriarTable, myConexaoF)


        stSQLCriarGen = String.Empty
        stSQLCriarGen = "CREATE GENERATOR GEN_"
        stSQLCriarGen &= tableSALDOANTERIOR
        fbCriarGenerator = New FirebirdSql.Data.FirebirdClient.FbCommand(stSQLCriarGen, myConexaoF)

        stSQLCriarTrigger = String.Empty
        stSQLCriarTrigger = "CREATE TRIGGER TRI_"
        stSQLCriarTrigger &= tableSALDOANTERIOR
        stSQLCriarTrigger &= " FOR "
        stSQLCriarTrigger &= tableSALDOANTERIOR
        stSQLCriarTrigger &= " ACTIVE BEFORE INSERT POSITION 0 AS "
        stSQLCriarTrigger &= " BEGIN "
        ' Lets inserts leave IDSALDOANTERIOR null or 0 and have it filled from the generator, even
        ' though the column is NOT NULL.
        stSQLCriarTrigger &= "  If ((New.IdSaldoAnterior Is null) Or (New.IdSaldoAnterior = 0)) Then "
        stSQLCriarTrigger &= " begin "
        stSQLCriarTrigger &= " New.IdSaldoAnterior = gen_id( "
        stSQLCriarTrigger &= " GEN_"
        stSQLCriarTrigger &= tableSALDOANTERIOR
        stSQLCriarTrigger &= ", 1 ); "
        stSQLCriarTrigger &= " End End"


        fbCriarTrigger = New FirebirdSql.Data.FirebirdClient.FbCommand(stSQLCriarTrigger, myConexaoF)


        ' Open and BeginTransaction sit outside the Try, so an exception from them reaches the
        ' caller instead of returning False.
        myConexaoF.Open()
        Dim fbTranAnoAnterior As FirebirdSql.Data.FirebirdClient.FbTransaction
        fbTranAnoAnterior = myConexaoF.BeginTransaction
        fbCriarTable.Transaction = fbTranAnoAnterior
        fbCriarGenerator.Transaction = fbTranAnoAnterior
        fbCriarTrigger.Transaction = fbTranAnoAnterior
        ' The table is always created, while the generator and trigger are skipped when they
        ' already exist. A single Commit covers whichever statements ran.
        Try
            fbCriarTable.ExecuteNonQuery()
            If Not existeGen Then
                fbCriarGenerator.ExecuteNonQuery()
            End If
            If Not existeTrig Then
                fbCriarTrigger.ExecuteNonQuery()
            End If
            fbTranAnoAnterior.Commit()
        Catch ex As Exception
            ' Any failure undoes the whole transaction and returns False, which btnOk_Click takes
            ' to RollBack.
            fbTranAnoAnterior.Rollback()
            CriarTableSaldoAnteriorFB = False
            Exit Function
        Finally
            myConexaoF.Close()
        End Try
        CriarTableSaldoAnteriorFB = True
    End Function

    ''' <summary>
    ''' Access version of SaldoAnterior&lt;ano&gt;, with an IDENTITY id, a date and a CURRENCY
    ''' balance. It shows the provider's message and returns False on error.
    ''' </summary>
    Private Function CriarTableSaldoAnterior(ByVal ano As Integer) As Boolean
        Dim saldoanterior As String = "SaldoAnterior" & Convert.ToString(ano)

        Try
            myConexao.Open()
            Dim sql As String = String.Empty
            sql = "CREATE TABLE "
            sql &= saldoanterior
            Dim Comando As OleDb.OleDbCommand
            sql &= "  ([IdSaldoAnterior] INTEGER IDENTITY, [DiaSaldoAnterior] DATE, [SaldoAnterior] CURRENCY, CONSTRAINT [PrimKey_Nome] PRIMARY KEY ([IdSaldoAnterior]))"
            Comando = New OleDb.OleDbCommand(sql, myConexao)
            Comando.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("ERRO ao criar tabela. O sistema retornou: " & vbCrLf & ex.Message, MsgBoxStyle.Information, "Erro...")
            CriarTableSaldoAnterior = False
            Exit Function
        Finally
            myConexao.Close()
        End Try
        CriarTableSaldoAnterior = True
    End Function

    ''' <summary>
    ''' Same drop, empty-copy and add-key steps as CriarTableEntradaSaidaOLD, using the
    ''' SaldoAnterior master table and an IdSaldoAnterior key.
    ''' </summary>
    Private Function CriarTableSaldoAnteriorOLD(ByVal ano As Integer) As Boolean
        Dim saldoanterior As String = "SaldoAnterior" & Convert.ToString(ano)
        Dim mestre As String = "SaldoAnterior"
        Try
            myConexao.Open()
            Dim sql As String = String.Empty
            Dim Comando As OleDb.OleDbCommand
            sql = "DROP TABLE  "
            sql &= saldoanterior
            Comando = New OleDb.OleDbCommand(sql, myConexao)
            Comando.ExecuteNonQuery()
        Catch ex As Exception
        Finally
            myConexao.Close()
        End Try

        Try
            myConexao.Open()
            Dim sql As String = String.Empty
            Dim Comando As OleDb.OleDbCommand
            sql = "SELECT * INTO  "
            sql &= saldoanterior
            sql &= "  FROM  "
            sql &= mestre
            sql &= " WHERE 1=2"
            Comando = New OleDb.OleDbCommand(sql, myConexao)
            Comando.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("ERRO ao criar tabela. O sistema retornou: " & vbCrLf & ex.Message, MsgBoxStyle.Information, "Erro...")
            CriarTableSaldoAnteriorOLD = False
            Exit Function
        Finally
            myConexao.Close()
        End Try

        Try
            myConexao.Open()
            Dim sql As String = String.Empty
            Dim Comando As OleDb.OleDbCommand
            sql = " ALTER TABLE  "
            sql &= saldoanterior
            sql &= " ADD PRIMARY KEY (IdSaldoAnterior)"
            Comando = New OleDb.OleDbCommand(sql, myConexao)
            Comando.ExecuteNonQuery()
        Catch ex As Exception
        Finally
            myConexao.Close()
        End Try
        CriarTableSaldoAnteriorOLD = True
    End Function

    ''' <summary>
    ''' Access version of Saldo&lt;ano&gt;, with an IDENTITY IdSaldo, the current date, a CURRENCY
    ''' balance and a history text. It returns False after showing the error.
    ''' </summary>
    Private Function CriarTableSaldo(ByVal ano As Integer) As Boolean
        Dim saldo As String = "Saldo" & Convert.ToString(ano)

        Try
            myConexao.Open()
            Dim sql As String = String.Empty
            sql = "CREATE TABLE "
            sql &= saldo
            Dim Comando As OleDb.OleDbCommand
            sql &= "  ([IdSaldo] INTEGER IDENTITY, [DiaSaldoAtual] DATE, [SaldoAtual] CURRENCY, [Historico] CHAR(25), " & _
                    " CONSTRAINT [PrimKey_Nome] PRIMARY KEY ([IdSaldo]))"
            Comando = New OleDb.OleDbCommand(sql, myConexao)
            Comando.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("ERRO ao criar tabela. O sistema retornou: " & vbCrLf & ex.Message, MsgBoxStyle.Information, "Erro...")
            CriarTableSaldo = False
            Exit Function
        Finally
            myConexao.Close()
        End Try
        CriarTableSaldo = True
    End Function

    ''' <summary>
    ''' Drop, empty-copy and add-key steps against the Saldo master table. A failing drop or key
    ''' step is ignored, and only a failed copy returns False.
    ''' </summary>
    Private Function CriarTableSaldoOLD2(ByVal ano As Integer) As Boolean
        Dim saldo As String = "Saldo" & Convert.ToString(ano)
        Dim mestre As String = "Saldo"
        Try
            myConexao.Open()
            Dim sql As String = String.Empty
            Dim Comando As OleDb.OleDbCommand
            sql = "DROP TABLE  "
            sql &= saldo
            Comando = New OleDb.OleDbCommand(sql, myConexao)
            Comando.ExecuteNonQuery()
        Catch ex As Exception
        Finally
            myConexao.Close()
        End Try

        Try
            myConexao.Open()
            Dim sql As String = String.Empty
            Dim Comando As OleDb.OleDbCommand
            sql = "SELECT * INTO  "
            sql &= saldo
            sql &= "  FROM  "
            sql &= mestre
            sql &= " WHERE 1=2"
            Comando = New OleDb.OleDbCommand(sql, myConexao)
            Comando.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("ERRO ao criar tabela. O sistema retornou: " & vbCrLf & ex.Message, MsgBoxStyle.Information, "Erro...")
            CriarTableSaldoOLD2 = False
            Exit Function


        Finally
            myConexao.Close()
        End Try

        Try
            myConexao.Open()
            Dim sql As String = String.Empty
            Dim Comando As OleDb.OleDbCommand
            sql = " ALTER TABLE  "
            sql &= saldo
            sql &= " ADD PRIMARY KEY (IdSaldoAtual)"
            Comando = New OleDb.OleDbCommand(sql, myConexao)
            Comando.ExecuteNonQuery()
        Catch ex As Exception
        Finally
            myConexao.Close()
        End Try
        CriarTableSaldoOLD2 = True
    End Function
    ''' <summary>
    ''' Access Saldo&lt;ano&gt; with both previous and current date and balance columns. Errors
    ''' return False without a message.
    ''' </summary>
    Private Function CriarTableSaldoOLD(ByVal ano As Integer) As Boolean
        Dim saldo As String = "Saldo" & Convert.ToString(ano)
        Try
            myConexao.Open()
            Dim sql As String = String.Empty
            sql = "CREATE TABLE "
            sql &= saldo
            Dim Comando As OleDb.OleDbCommand
            sql &= "  ([IdSaldo] INTEGER IDENTITY, [DiaSaldoAnterior] DATE, [SaldoAnterior] DECIMAL, [DiaSaldoAtual] DATE,[SaldoAtual] DECIMAL, " & _
                    " CONSTRAINT [PrimKey_Nome] PRIMARY KEY ([IdSaldo]))"
            Comando = New OleDb.OleDbCommand(sql, myConexao)
            Comando.ExecuteNonQuery()
        Catch ex As Exception
            CriarTableSaldoOLD = False
            Exit Function
        Finally
            myConexao.Close()
        End Try
        CriarTableSaldoOLD = True
    End Function

    ' FIREBIRD
    Private Sub ExcluirTable(ByVal tabela As String)
        ' Errors are swallowed, so dropping a table that was never created has no effect and does
        ' not interrupt the RollBack sequence.
        Try
            myConexaoF.Open()
            Dim sql As String = String.Empty
            Dim Comando As FirebirdSql.Data.FirebirdClient.FbCommand
            sql = "DROP TABLE  "
            sql &= tabela
            Comando = New FirebirdSql.Data.FirebirdClient.FbCommand(sql, myConexaoF)
            Comando.ExecuteNonQuery()
        Catch ex As Exception
        Finally
            myConexaoF.Close()
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Shared by both money boxes. It moves the caret to the end so new digits are appended.
    ''' </summary>
    Private Sub txtDinheiro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSaldoAnterior.Click, txtDinheiro.Click
        CType(sender, TextBox).SelectionStart = CType(sender, TextBox).Text.Length + 1

    End Sub

    Private Sub txtDinheiro_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSaldoAnterior.GotFocus, txtDinheiro.GotFocus


    End Sub

    ''' <summary>
    ''' Shared KeyDown for both money boxes. It sets nonNumberEntered before KeyPress runs for the
    ''' same key.
    ''' </summary>
    Private Sub txtDinheiro_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSaldoAnterior.KeyDown, txtDinheiro.KeyDown

        nonNumberEntered = False
        Select Case e.KeyCode

            Case Keys.Enter
                btnOk.Focus()

            Case Keys.Back
                ' With all text selected, backspace shows 0,00 and flags the key so KeyPress drops
                ' it.
                If CType(sender, TextBox).SelectionLength = CType(sender, TextBox).TextLength Then
                    CType(sender, TextBox).Text = "0,00"
                    nonNumberEntered = True
                    'ou seja, todo o conteudo 
                End If

            ' A digit over a full selection clears the box first, so the amount restarts from that
            ' digit.
            Case Keys.D0 To Keys.D9

                If CType(sender, TextBox).SelectionLength = CType(sender, TextBox).TextLength Then
                    CType(sender, TextBox).Text = ""
                End If


            Case Keys.NumPad0 To Keys.NumPad9

                If CType(sender, TextBox).SelectionLength = CType(sender, TextBox).TextLength Then
                    CType(sender, TextBox).Text = ""
                End If

            Case Keys.Tab
                Exit Sub

            Case Else
                nonNumberEntered = True
                'keyvalue 8 = backspace
                'keyvalue 13 = enter 

                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Shared cents-entry KeyPress for both money boxes. It follows the same digit and backspace
    ''' arithmetic as txtSaldoAnterior_KeyPress.
    ''' </summary>
    Private Sub txtDinheiro_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSaldoAnterior.KeyPress, txtDinheiro.KeyPress
        If nonNumberEntered Then
            e.Handled = True
            Exit Sub
        End If

        Select Case e.KeyChar
            ' The stripped text must have at least one character, and what remains after the
            ' removal must parse as Long.
            Case Chr(Keys.Back)
                Dim strLin As String
                Dim lngLin As Long
                Dim strLinFull As String
                Dim dblSaldo As Double

                strLin = Trim(CType(sender, TextBox).Text)
                strLinFull = RetiraFormatacao(strLin)
                strLin = strLinFull.Remove(strLinFull.Length - 1, 1)
                lngLin = Long.Parse(strLin)
                dblSaldo = lngLin / 100.0
                CType(sender, TextBox).Text = Format(dblSaldo, "###,###,##0.00")
                CType(sender, TextBox).SelectionStart = CType(sender, TextBox).Text.Length + 1
                e.Handled = True

            Case Chr(Keys.Enter)
                ' Enter in txtDinheiro does nothing here and is left unhandled; only
                ' txtSaldoAnterior moves focus to btnOk.
                If CType(sender, TextBox).Name.Equals("txtDinheiro") Then

                ElseIf CType(sender, TextBox).Name.Equals("txtSaldoAnterior") Then
                    Me.btnOk.Focus()
                    e.Handled = True
                End If

            ' The typed digit joins the current text through InsereDigito and is read as cents, so
            ' 5 typed after 12,34 would read 12345 if InsereDigito appends it, giving 123,45.
            Case "0" To "9"
                Dim digitoChar As Char            'Variaveis da funcao
                Dim strLin As String
                Dim strNumber As String

                digitoChar = e.KeyChar
                strLin = Trim(CType(sender, TextBox).Text)
                strNumber = InsereDigito(digitoChar, strLin)
                Dim ret As Double
                Dim err As Exception

                Try
                    ' A conversion failure or Int64 overflow discards the keystroke and leaves the
                    ' box unchanged.
                    ret = Convert.ToInt64(strNumber) / 100.0
                Catch ex As Exception
                    err = ex
                    e.Handled = True
                    Exit Sub
                End Try

                CType(sender, TextBox).Text = Format(ret, "###,###,##0.00")

                CType(sender, TextBox).SelectionStart = CType(sender, TextBox).Text.Length + 1
                e.Handled = True

            Case Else
                CType(sender, TextBox).SelectionStart = CType(sender, TextBox).Text.Length + 1
                e.Handled = True

        End Select
    End Sub

End Class
