' Collects a year to add to the cash book, plus the date and amount of that year's previous
' balance, and hands them back through shared values. btnOk validates the boxes and, only after
' every check passes, sets decSaldoAnterior, dteDiaAnterior and anoValido before closing.
' btnPreencherSaldo fills the previous-balance boxes from the nearest earlier year: it reads that
' year's Saldo table first and its SaldoAnterior table when the first gives nothing. The money
' boxes pair a KeyDown handler that sets nonNumberEntered with a KeyPress handler that reads it
' and rewrites the text as cents. Every database helper opens and closes myConexaoF itself.
Option Compare Text

Imports FirebirdSql.Data.FirebirdClient

Public Class frmIncluirAnoQualquer
    ''' <summary>
    ''' Set only by MenorAno_MaiorAno, and only when its query yields no table at all.
    ''' </summary>
    Private anoAtual As String
    Private intAnoNow As Integer
    ''' <summary>
    ''' Highest and lowest year found by MenorAno_MaiorAno, read from the sorted arrAno.
    ''' </summary>
    Private maiorAno, menorAno As Integer

    ''' <summary>
    ''' Held as a field, so the year rows filled into it stay for the form's lifetime.
    ''' </summary>
    Private dSetAno As New DataSet
    ''' <summary>
    ''' Resized to the number of year rows and then sorted ascending, so index 0 holds the lowest
    ''' year.
    ''' </summary>
    Private arrAno() As Integer
    Private intUltAno As Integer

    ''' <summary>
    ''' Each time the form is activated, the caret goes back to the year box.
    ''' </summary>
    Private Sub frmIncluirAnoQualquer_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        txtAnoAincluir.Focus()
    End Sub
    Private Sub frmIncluirAno_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The form is disposed as it closes. After Close, the results are available only through
        ' the shared values set before it.
        Me.Dispose()
    End Sub

    Private Sub frmIncluirAno_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts at zero. An empty or non-numeric box throws inside the Try, the exception is
        ' swallowed, and the value stays 0.
        anoAincluir = 0
        Try
            anoAincluir = Convert.ToInt32(txtAnoAincluir.Text)
        Catch ex As Exception

        End Try
        ' Each entry is read as a five-character prefix followed by a four-digit year. For
        ' example, Saldo2009 is listed as Livro2009.
        Dim MaxIndice As Integer = arrLivroVersao.Count
        Dim dado As String
        For i As Integer = 0 To MaxIndice - 1
            dado = arrLivroVersao(i).ToString
            dado = dado.Substring(5, 4)
            dado = "Livro" + dado
            lstLivro.Items.Add(dado)
        Next
        txtAnoAincluir.Focus()
    End Sub
 
    ''' <summary>
    ''' Checks the year, then the previous-balance date, then the amount. Each failure focuses the
    ''' box at fault and returns with the form still open.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        'se anoAincluir não voltar com um valor de outro ano ok etc...then cancelar saindo do modal
        Try
            ' Empty or non-numeric year text throws here, so the form stays open without a
            ' message.
            anoAincluir = Convert.ToInt32(txtAnoAincluir.Text)
        Catch ex As Exception
            txtAnoAincluir.Focus()
            Exit Sub
        End Try

        If Trim(txtAnoAincluir.Text) = "" Then
            txtAnoAincluir.Focus()
            Exit Sub
        End If

        '<Validar para evitar incluir um ano que já esteja incluso>
        Dim AnoSaldoX As String = "Saldo" & Convert.ToString(anoAincluir)
        ' A year counts as present when its full Saldo name matches an entry. Under Option Compare
        ' Text this match ignores case.
        For x As Integer = 0 To arrLivroVersao.Count - 1
            If AnoSaldoX = arrLivroVersao(x).ToString Then
                MsgBox("Já existe o ano.", MsgBoxStyle.Information, "Ano existente...")
                txtAnoAincluir.Focus()
                Exit Sub
            End If
        Next
        '</Validar para evitar incluir um ano que já esteja incluso>
        Dim diaAnterior As Date
        ' Cleared before the date checks, so every exit from here on leaves anoValido False. Exits
        ' above this line leave it unchanged.
        anoValido = False
        If Trim(Replace(txtDiaSaldoAnterior.Text, "/", "")) = String.Empty Then
            ' & binds looser than -, so the subtraction runs first: year 2010 gives 31/12/2009.
            ' Convert.ToDateTime reads that day-first text correctly only under a day-first
            ' culture.
            txtDiaSaldoAnterior.Text = "31/12/" & anoAincluir - 1
            diaAnterior = Convert.ToDateTime(txtDiaSaldoAnterior.Text)
        Else
            Try
                diaAnterior = Date.Parse(txtDiaSaldoAnterior.Text)
                ' The previous balance must fall in an earlier year. For 2010, 31/12/2009 passes
                ' and 05/01/2010 is rejected.
                If diaAnterior.Year >= anoAincluir Then
                    MsgBox("Ano do saldo anterior incorreto.", MsgBoxStyle.Information, "Corrigir data...")
                    txtDiaSaldoAnterior.Focus()
                    Exit Sub
                End If
            Catch ex As Exception
                MsgBox("Data do saldo anterior inválido.", MsgBoxStyle.Information, "Corrigir data...")
                txtDiaSaldoAnterior.Focus()
                Exit Sub
            End Try
        End If
      
        Dim valorSaldoAnterior As Decimal

        ' An empty amount counts as zero. The box shows 0,00 and the jump skips the parse.
        If Trim(txtSaldoAnterior.Text) = String.Empty Then
            valorSaldoAnterior = 0
            txtSaldoAnterior.Text = "0,00"
            GoTo continua
        End If
        Try
            valorSaldoAnterior = Decimal.Parse(txtSaldoAnterior.Text)
        Catch ex As Exception
            MsgBox("Corrija o saldo anterior.", MsgBoxStyle.Information, "Corrigir valor...")
            ' On an unreadable amount, the box is restored to the last published decSaldoAnterior,
            ' formatted.
            txtSaldoAnterior.Text = Format(decSaldoAnterior, "###,###,##0.00")
            txtSaldoAnterior.Focus()
            Exit Sub
        End Try

continua:
        ' The values are published only here, after all checks. So anoValido True always comes
        ' with a parsed date and amount.
        decSaldoAnterior = valorSaldoAnterior
        dteDiaAnterior = diaAnterior
        anoValido = True

        Me.Close()

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Cancelling reports no valid year and publishes no date or amount.
        anoValido = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lets through digits and control characters below code 32, such as Backspace. Every other key
    ''' is swallowed.
    ''' </summary>
    Private Sub txtAnoInicial_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        e.Handled = Not (Char.IsDigit(e.KeyChar) Or Asc(e.KeyChar) < 32)
 
    End Sub

    'Retorna o maior e o menor ano do livro.
    Private Sub MenorAno_MaiorAno()
        ' Reads the distinct years of livro into dSetAno, copies them into arrAno, and sorts so
        ' the first element is the lowest and the last the highest. A database error shows a
        ' message and returns before any field changes.
        Try
            myConexaoF.Open()

            Dim qSql As String = String.Empty
            qSql = "SELECT distinct  DatePart('yyyy',[dia]) from (SELECT * FROM livro ORDER BY dia)"

            Dim ComandoF As New FbCommand(qSql, myConexaoF)
            objAdaptadorF.SelectCommand = ComandoF

            objAdaptadorF.Fill(dSetAno, "ano")
        Catch ex As Exception
            MsgBox("Erro inesperado ao ler o Banco de dados." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO ao acessar banco de dados")
            Exit Sub
        Finally
            myConexaoF.Close()
        End Try

        ' With no table, the current year is stored instead. A table with zero rows leaves every
        ' year field untouched.
        If dSetAno.Tables.Count > 0 Then
            If dSetAno.Tables(0).Rows.Count > 0 Then
                Dim reg As Integer = dSetAno.Tables(0).Rows.Count
                ReDim arrAno(reg - 1)
                'reAlocar o array para receber os anos.
                Dim x, ano As Integer
                For x = 0 To arrAno.Length - 1
                    'Interação para ler cada linha que foi salva no dataset.
                    ano = Convert.ToInt32(dSetAno.Tables(0).Rows(x).Item(0))
                    arrAno.SetValue(ano, x)

                Next
                Array.Sort(arrAno)
                maiorAno = arrAno(arrAno.Length - 1)
                menorAno = arrAno(0)

            End If
        Else
            anoAtual = Format(Now, "yyyy")
            intAnoNow = Convert.ToInt32(anoAtual)
        End If
 
    End Sub

    ''' <summary>
    ''' Puts the caret at the end of the text. A SelectionStart beyond the length lands at the end.
    ''' </summary>
    Private Sub txtSaldoAnterior_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) 
        'Manter selecionado o maior comprimento da string.
        DirectCast(sender, TextBox).SelectionStart = DirectCast(sender, TextBox).Text.Length + 1
    End Sub

    ''' <summary>
    ''' Applies the same key rules as txtDinheiro_KeyDown below, for the previous-balance box.
    ''' </summary>
    Private Sub txtSaldoAnterior_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) 
        ' Determine whether the keystroke is Backspace. TextBox ficar todo selecionado e limpar com backspace.
        nonNumberEntered = False
        Select Case e.KeyCode
            Case Keys.Enter
                btnOk.Focus()
                Exit Sub
            Case Keys.Back

                If DirectCast(sender, TextBox).SelectionLength = DirectCast(sender, TextBox).TextLength Then
                    DirectCast(sender, TextBox).Text = "0,00"
                    nonNumberEntered = True
                End If

            Case Keys.D0 To Keys.D9
                'Tecla numérica tocada no teclado principal, limpa o valor se selecionado totalmente.
                If DirectCast(sender, TextBox).SelectionLength = DirectCast(sender, TextBox).TextLength Then
                    DirectCast(sender, TextBox).Text = ""
                End If

            Case Keys.NumPad0 To Keys.NumPad9
                'Tecla numérica tocada no teclado auxiliar, limpa o valor se selecionado totalmente.
                If DirectCast(sender, TextBox).SelectionLength = DirectCast(sender, TextBox).TextLength Then
                    DirectCast(sender, TextBox).Text = ""
                End If

            Case Keys.Tab
                Exit Sub

            Case Else
                ' Set the flag to true and evaluate in KeyPress event.
                nonNumberEntered = True
                e.Handled = True
        End Select

    End Sub

    ''' <summary>
    ''' Works like txtDinheiro_KeyPress below, except that Enter here always moves focus to btnOk
    ''' and is swallowed.
    ''' </summary>
    Private Sub txtSaldoAnterior_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) 

        If nonNumberEntered = True Then
            e.Handled = True
            Exit Sub
        End If

        If e.KeyChar = Chr(Keys.Back) Then
            Dim TextoNaocomFormato As String = Trim(DirectCast(sender, TextBox).Text)
            Dim TextoComFormatacaoRetirada As String = RetiraFormatacao(TextoNaocomFormato)
            Dim s As String
            s = TextoComFormatacaoRetirada.Remove(TextoComFormatacaoRetirada.Length - 1, 1)
            Dim digitos As Long = Long.Parse(s)
            Dim centenas As Double = digitos / 100
            DirectCast(sender, TextBox).Text = Format(centenas, "###,###,##0.00")
            DirectCast(sender, TextBox).SelectionStart = DirectCast(sender, TextBox).Text.Length + 1
            e.Handled = True
            Exit Sub
        End If

        If e.KeyChar = Chr(Keys.Enter) Then
            btnOk.Focus()
            e.Handled = True
            Exit Sub
        End If

        If e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c Then
            'Eliminar os não numéricos.
            Dim Dig As Char = e.KeyChar
            Dim TextoNoCampo As String = Trim(DirectCast(sender, TextBox).Text)
            Dim Valor As String
            Valor = InsereDigito(Dig, TextoNoCampo)
            Dim centenas As Double
            Try
                centenas = Convert.ToInt64(Valor) / 100
            Catch ex As Exception
                e.Handled = True
                Exit Sub
            End Try
            DirectCast(sender, TextBox).Text = Format(centenas, "###,###,##0.00")
            DirectCast(sender, TextBox).SelectionStart = DirectCast(sender, TextBox).Text.Length + 1
            e.Handled = True
        Else
            DirectCast(sender, TextBox).SelectionStart = DirectCast(sender, TextBox).Text.Length + 1
            e.Handled = True
        End If

    End Sub
 
    ''' <summary>
    ''' Tells the user there is no year to add, reports no valid year, and closes.
    ''' </summary>
    Private Sub FecharIncluir()
        MsgBox("NÃO HÁ ano a incluir no LivroCaixa.", MsgBoxStyle.Information, "Incluir ano...")
        anoValido = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Creates the pair Livro&lt;ano&gt; and EntradaSaida&lt;ano&gt;, so 2010 gives Livro2010 and
    ''' EntradaSaida2010. The second table is attempted only after the first succeeds, and a failure
    ''' there leaves the first in place. Errors are not shown; only False is returned.
    ''' </summary>
    Private Function CriarTableLivro_ES(ByVal ano As Integer) As Boolean

        Dim nomeLivro As String = "Livro" & Convert.ToString(ano)
        Dim nomeEntradaSaida As String = "EntradaSaida" & Convert.ToString(ano)

        Try
            myConexaoF.Open()
   
            Dim qSql As String = String.Empty
            qSql = "CREATE TABLE "
            qSql &= nomeLivro
            ' The constraint name is built from the table name, so each year's primary key gets
            ' its own name.
            qSql &= "  (IdLivro INTEGER GENERATED BY DEFAULT AS IDENTITY, Dia DATE, Historico CHAR(25), Entrada DECIMAL, Saida DECIMAL, Saldo DECIMAL, CONSTRAINT PK_" & nomeLivro & " PRIMARY KEY (IdLivro))"

            Dim xComando As New FbCommand(qSql, myConexaoF)
            xComando.ExecuteNonQuery()

        Catch ex As Exception
            Return False
        Finally
            myConexaoF.Close()
        End Try

        Try
            myConexaoF.Open()

            Dim qSql As String = String.Empty
            qSql = "CREATE TABLE "
            qSql &= nomeEntradaSaida
            qSql &= "  (IdES INTEGER GENERATED BY DEFAULT AS IDENTITY, IdLivro INTEGER, Historico CHAR(25), HistoricoComplementar CHAR(25),ValorES DECIMAL, ES CHAR(1), CONSTRAINT PK_" & nomeEntradaSaida & " PRIMARY KEY (IdES))"

            Dim xComando As New FbCommand(qSql, myConexaoF)
            xComando.ExecuteNonQuery()

        Catch ex As Exception
            Return False
        Finally
            myConexaoF.Close()
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Creates a table with the same name as the second table of CriarTableLivro_ES, but with
    ''' IdSaldo, HistoricoES and NUMERIC(15,2) amounts. Errors are shown and then reported as False.
    ''' </summary>
    Private Function CriarTableEntradaSaida_noModulo(ByVal ano As Integer) As Boolean

        Dim nomeEntradaSaida As String = "EntradaSaida" & Convert.ToString(ano)

        Try
            myConexaoF.Open()

            Dim qSql As String = String.Empty
            qSql = "CREATE TABLE "
            qSql &= nomeEntradaSaida
            qSql &= "  (IdES INTEGER GENERATED BY DEFAULT AS IDENTITY, IdSaldo INTEGER, HistoricoES CHAR(25), HistoricoComplementar CHAR(25),ValorES NUMERIC(15,2), ES CHAR(1), CONSTRAINT PK_" & nomeEntradaSaida & " PRIMARY KEY (IdES))"

            Dim xComando As New FbCommand(qSql, myConexaoF)
            xComando.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("ERRO ao criar tabela. O sistema retornou: " & vbCrLf & ex.Message, MsgBoxStyle.Information, "Erro...")
            Return False
        Finally
            myConexaoF.Close()
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Creates SaldoAnterior&lt;ano&gt; with columns in the order Id, DiaSaldoAnterior,
    ''' SaldoAnterior. GetDiaSaldo_SaldoAnterior reads positions 1 and 2 of this layout.
    ''' </summary>
    Private Function CriarTableSaldoAnterior_noModulo(ByVal ano As Integer) As Boolean

        Dim nomeSaldoAnterior As String = "SaldoAnterior" & Convert.ToString(ano)

        Try
            myConexaoF.Open()

            Dim qSql As String = String.Empty
            qSql = "CREATE TABLE "
            qSql &= nomeSaldoAnterior
            qSql &= "  (IdSaldoAnterior INTEGER GENERATED BY DEFAULT AS IDENTITY, DiaSaldoAnterior DATE, SaldoAnterior NUMERIC(15,2), CONSTRAINT PK_" & nomeSaldoAnterior & " PRIMARY KEY (IdSaldoAnterior))"

            Dim xComando As New FbCommand(qSql, myConexaoF)
            xComando.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("ERRO ao criar tabela. O sistema retornou: " & vbCrLf & ex.Message, MsgBoxStyle.Information, "Erro...")
            Return False
        Finally
            myConexaoF.Close()
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Creates Saldo&lt;ano&gt; with columns in the order Id, DiaSaldoAtual, SaldoAtual, Historico.
    ''' GetLastDayComSaldo_SaldoXXXX reads positions 1 and 2 of this layout.
    ''' </summary>
    Private Function CriarTableSaldo_noModulo(ByVal ano As Integer) As Boolean

        Dim nomeSaldoAtual As String = "Saldo" & Convert.ToString(ano)

        Try
            myConexaoF.Open()

            Dim qSql As String = String.Empty
            qSql = "CREATE TABLE "
            qSql &= nomeSaldoAtual
            qSql &= "  (IdSaldo INTEGER GENERATED BY DEFAULT AS IDENTITY, DiaSaldoAtual DATE, SaldoAtual NUMERIC(15,2), Historico CHAR(25),  CONSTRAINT PK_" & nomeSaldoAtual & " PRIMARY KEY (IdSaldo))"

            Dim xComando As New FbCommand(qSql, myConexaoF)
            xComando.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("ERRO ao criar tabela. O sistema retornou: " & vbCrLf & ex.Message, MsgBoxStyle.Information, "Erro...")
            Return False
        Finally
            myConexaoF.Close()
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Drops the named table and swallows any error, so the caller cannot tell whether the table
    ''' existed.
    ''' </summary>
    Private Sub ExcluirTable_noModulo(ByVal tabela As String)
        Try
            myConexaoF.Open()

            Dim qSql As String = String.Empty
            qSql = "DROP TABLE  "
            qSql &= tabela

            Dim xComando As New FbCommand(qSql, myConexaoF)
            xComando.ExecuteNonQuery()
        Catch ex As Exception

        Finally
            myConexaoF.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Inserts one row built from the shared dteDiaAnterior and decSaldoAnterior, so those must be
    ''' set first. The values go in as parameters, while the table name is concatenated. Errors are
    ''' shown but not returned.
    ''' </summary>
    Private Sub InsertLinha_table_SaldoAnterior(ByVal tabela As String)
        Dim qSql As String = "INSERT INTO "
        qSql &= tabela
        qSql &= " (DiaSaldoAnterior, SaldoAnterior ) VALUES (@parDiaSaldoAnterior, @parSaldoAnterior)"

        ' The command is built before the connection opens; it needs the connection open only at
        ' ExecuteNonQuery.
        Dim fbCmd As New FbCommand(qSql, myConexaoF)

        fbCmd.Parameters.Add("parDiaSaldoAnterior", FbDbType.Date).Value = dteDiaAnterior
        fbCmd.Parameters.Add("parSaldoAnterior", FbDbType.Numeric).Value = decSaldoAnterior

        Try
            myConexaoF.Open()
            Dim retorno As Integer = 0
            retorno = fbCmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("ERRO ao gravar o saldo anterior. O sistema retornou: " & vbCrLf & ex.Message, MsgBoxStyle.Information, "Erro...")
        Finally
            myConexaoF.Close()

        End Try
    End Sub
    ''' <summary>
    ''' Shared by both money boxes. It places the caret at the end so typed digits always extend the
    ''' value from the right.
    ''' </summary>
    Private Sub txtDinheiro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDinheiro.Click, txtSaldoAnterior.Click
        'Manter selecionado o maior comprimento da string.
        DirectCast(sender, TextBox).SelectionStart = DirectCast(sender, TextBox).Text.Length + 1
    End Sub

    Private Sub txtDinheiro_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDinheiro.GotFocus, txtSaldoAnterior.GotFocus
 
    End Sub

 
    ''' <summary>
    ''' Runs before KeyPress for the same key and decides, through nonNumberEntered, whether
    ''' KeyPress may act. Enter moves focus to btnOk. Tab leaves the flag False and does nothing
    ''' else.
    ''' </summary>
    Private Sub txtDinheiro_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDinheiro.KeyDown, txtSaldoAnterior.KeyDown
        ' Determine whether the keystroke is Backspace. TextBox ficar todo selecionado e limpar com backspace.
        nonNumberEntered = False
        Select Case e.KeyCode
            Case Keys.Enter
                btnOk.Focus()
                Exit Sub
            ' When the whole text is selected, Backspace resets the box to 0,00. The flag is set
            ' so the Backspace character is not applied a second time in KeyPress.
            Case Keys.Back

                If DirectCast(sender, TextBox).SelectionLength = DirectCast(sender, TextBox).TextLength Then
                    DirectCast(sender, TextBox).Text = "0,00"
                    nonNumberEntered = True
                End If

            ' When the whole text is selected, a digit clears it, so the digit starts a new value
            ' instead of being appended.
            Case Keys.D0 To Keys.D9
                'Tecla numérica tocada no teclado principal, limpa o valor se selecionado totalmente.
                If DirectCast(sender, TextBox).SelectionLength = DirectCast(sender, TextBox).TextLength Then
                    DirectCast(sender, TextBox).Text = ""
                End If

            Case Keys.NumPad0 To Keys.NumPad9
                'Tecla numérica tocada no teclado auxiliar, limpa o valor se selecionado totalmente.
                If DirectCast(sender, TextBox).SelectionLength = DirectCast(sender, TextBox).TextLength Then
                    DirectCast(sender, TextBox).Text = ""
                End If

            Case Keys.Tab
                Exit Sub

            ' Letters, punctuation, Delete, arrows and every other key are flagged and marked
            ' handled, so they never change the text.
            Case Else
                ' Set the flag to true and evaluate in KeyPress event.
                nonNumberEntered = True
                e.Handled = True
        End Select

    End Sub

    ''' <summary>
    ''' Treats the box as a count of cents. Each accepted keystroke rebuilds the whole text from
    ''' digits and reformats it with two decimals.
    ''' </summary>
    Private Sub txtDinheiro_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDinheiro.KeyPress, txtSaldoAnterior.KeyPress

        If nonNumberEntered = True Then
            e.Handled = True
            Exit Sub
        End If

        ' Drops the last digit of the unformatted value. If RetiraFormatacao gives 12345, s
        ' becomes 1234, and the box shows 12,34 under a comma-decimal culture.
        If e.KeyChar = Chr(Keys.Back) Then
            Dim TextoNaocomFormato As String = Trim(DirectCast(sender, TextBox).Text)
            Dim TextoComFormatacaoRetirada As String = RetiraFormatacao(TextoNaocomFormato)
            Dim s As String
            s = TextoComFormatacaoRetirada.Remove(TextoComFormatacaoRetirada.Length - 1, 1)
            Dim digitos As Long = Long.Parse(s)
            Dim centenas As Double = digitos / 100
            DirectCast(sender, TextBox).Text = Format(centenas, "###,###,##0.00")
            DirectCast(sender, TextBox).SelectionStart = DirectCast(sender, TextBox).Text.Length + 1
            e.Handled = True
            Exit Sub
        End If

        ' In txtDinheiro, Enter is left unhandled. In txtSaldoAnterior, it moves focus to btnOk
        ' and is swallowed.
        If e.KeyChar = Chr(Keys.Enter) Then
            If DirectCast(sender, TextBox).Name.Equals("txtDinheiro") Then
            ElseIf DirectCast(sender, TextBox).Name.Equals("txtSaldoAnterior") Then
                btnOk.Focus()
                e.Handled = True
            End If
            Exit Sub
        End If

        ' The InsereDigito result is parsed as whole cents and divided by 100: 12345 becomes
        ' 123,45. If it cannot be read as an Int64, the keystroke is dropped and the text stays as
        ' it was.
        If e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c Then
            'Eliminar os não numéricos.
            Dim Dig As Char = e.KeyChar
            Dim TextoNoCampo As String = Trim(DirectCast(sender, TextBox).Text)
            Dim Valor As String
            Valor = InsereDigito(Dig, TextoNoCampo)
            Dim centenas As Double
            Try
                centenas = Convert.ToInt64(Valor) / 100
            Catch ex As Exception
                e.Handled = True
                Exit Sub
            End Try
            DirectCast(sender, TextBox).Text = Format(centenas, "###,###,##0.00")
            DirectCast(sender, TextBox).SelectionStart = DirectCast(sender, TextBox).Text.Length + 1
            e.Handled = True
        Else
            ' Any other character is swallowed and the caret is kept at the end.
            DirectCast(sender, TextBox).SelectionStart = DirectCast(sender, TextBox).Text.Length + 1
            e.Handled = True
        End If

    End Sub
  
    ''' <summary>
    ''' Every accepted key clears the date and resets the balance to 0,00, so values filled for one
    ''' year never stay paired with an edited year. Rejected keys clear nothing.
    ''' </summary>
    Private Sub txtAnoAincluir_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAnoAincluir.KeyPress
        If Char.IsDigit(e.KeyChar) Or Asc(e.KeyChar) < 32 Then
            txtDiaSaldoAnterior.Text = ""
            txtSaldoAnterior.Text = "0,00"
        Else
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Works out which existing year the previous balance should come from and fills the date and
    ''' amount boxes with it. It also copies them into dteDiaAnterior and decSaldoAnterior.
    ''' </summary>
    Private Sub btnPreencherSaldo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreencherSaldo.Click
        'Verificar se o ano para inclusão realmente está incluso no Livro para efetuar a busca do saldo 'anterior'. :)
        If Trim(txtAnoAincluir.Text) = "" Then
            txtAnoAincluir.Focus()
            Exit Sub
        End If

        Dim txtAno As String = Trim(txtAnoAincluir.Text)
        anoAincluir = 0
        ' TryParse leaves 0 on failure, so 0 means both "not a number" and a refused year.
        Int32.TryParse(txtAnoAincluir.Text, anoAincluir)

        If anoAincluir = 0 Then
            txtAnoAincluir.Focus()
            Exit Sub
        End If

        Dim MaxIndice As Integer = arrLivroVersao.Count
        ' Same full-name duplicate check as btnOk.
        Dim buscarAnoSaldoinicial As String = "Saldo" & Convert.ToString(anoAincluir)
        '<Validar para evitar incluir um ano que já esteja no livro>
        For x As Integer = 0 To arrLivroVersao.Count - 1
            If buscarAnoSaldoinicial = arrLivroVersao(x).ToString Then
                MsgBox("Já existe o ano.", MsgBoxStyle.Information, "Ano existente...")
                txtAnoAincluir.Focus() 
                Exit Sub
            End If
        Next
        '</Validar para evitar incluir um ano que já esteja no livro>
        Dim lerAno As String = arrLivroVersao(0).ToString
        lerAno = lerAno.Substring(5, 4)
        Dim anoLivroMenor As Integer = Convert.ToInt32(lerAno)

        'Validar se o ano a ser incluido é menor do que o primeiro ano existente no Livro
        'Caso seja, dar ao dia anterior o inicial do ano -1 e o Saldo Anterior igual a 0,00
        'Senão, efetuar a escolha da mais proximo ano em prrcorrência decrescente, ou seja,
        'caso os anos existentes sejam 2008, 2009 incluindo o 2010, e coloque um ano para uma 
        'inclusão intermediária tipo 2008.1 ou 2008.2, etc..., coloque os saldo de 2008 como
        'sendo de 2008.1 e 2008.2, valores e data da variável posição ultimo lançamento + 1.
        '31/12/2008 + 1 dia = 01/01/2009

        If anoLivroMenor > anoAincluir Then
            'Então o ano que deseja incluir é menor que o menor ano existente, então
            txtDiaSaldoAnterior.Text = "31/12/" & anoAincluir - 1
            ' With the target before every listed year, nothing earlier holds a balance. So the
            ' date is 31 December of the prior year and the amount zero: 2005 against a first year
            ' of 2008 gives 31/12/2004 and 0,00.
            txtSaldoAnterior.Text = "0,00"
        Else
            ' anoLivroMenor is reused here to hold the latest listed year.
            lerAno = arrLivroVersao(MaxIndice - 1).ToString
            lerAno = lerAno.Substring(5, 4)
            anoLivroMenor = Convert.ToInt32(lerAno)
            If anoLivroMenor < anoAincluir Then
                ' With the target after the latest year, the balance comes from that latest year.
                ' For example, 2008 and 2009 with target 2010 reads Saldo2009, then
                ' SaldoAnterior2009 if Saldo2009 gave nothing.
                Dim lerAnoLivroMaiorMenosUm As String = arrLivroVersao(MaxIndice - 1).ToString
                lerAnoLivroMaiorMenosUm = lerAnoLivroMaiorMenosUm.Substring(5, 4)
                Dim anoLivroMaiorMenosUm As Integer = Convert.ToInt32(lerAnoLivroMaiorMenosUm)
                'Então o ano que deseja incluir é maior que o maior ano existente verificar se o ano anterior de anoLivroMaiorMenosUm
                'é maior e entra no loop de defininãço do menor ano ainda não testado.
                Dim listadeDatas As ArrayList = GetLastDayComSaldo_SaldoXXXX(anoLivroMaiorMenosUm)
                'Se o ano retornar vazio então nesse ano não houve saldo então pesquisar no banco table 'SaldoAnterior'
                '''<nota1 remendoVersao1.7 BugVersão1.6>
                If listadeDatas.Count <= 0 Then
                    '11/02
                    listadeDatas = GetDiaSaldo_SaldoAnterior(anoLivroMaiorMenosUm)
                End If
                '''</nota1 remendoVersao1.7 BugVersão1.6>
                dteDiaAnterior = Convert.ToDateTime("31/12/" & anoLivroMaiorMenosUm.ToString())
                ' These defaults are replaced by the TryParse calls below, which read the boxes
                ' just filled.
                decSaldoAnterior = 0
                If listadeDatas.Count <= 0 Then
                    txtDiaSaldoAnterior.Text = "31/12/" & anoLivroMaiorMenosUm.ToString()
                    txtSaldoAnterior.Text = "0,00"
                Else
                    ' Both lookup functions return the date at index 0 and the formatted amount at
                    ' index 1.
                    txtDiaSaldoAnterior.Text = listadeDatas(0).ToString
                    txtSaldoAnterior.Text = listadeDatas(1).ToString
                End If
                ' The shared values are parsed back from the boxes so they match what the user
                ' sees.
                Date.TryParse(txtDiaSaldoAnterior.Text, dteDiaAnterior)
                Decimal.TryParse(txtSaldoAnterior.Text, decSaldoAnterior)
            Else
                ' For a target between listed years, the loop stops at the first year above the
                ' target and takes the entry before it. Years 2008, 2009, 2011 with target 2010
                ' stop at x = 2 and read 2009. Here x is at least 1, because index 0 already
                ' failed the earlier-than-all test. If no year is above the target, the boxes are
                ' left untouched.
                For x As Integer = 0 To MaxIndice - 1
                    lerAno = arrLivroVersao(x).ToString
                    lerAno = lerAno.Substring(5, 4)
                    anoLivroMenor = Convert.ToInt32(lerAno)
                    If anoLivroMenor > anoAincluir Then
                        Dim lerAnoLivroMaiorMenosUm As String = arrLivroVersao(x - 1).ToString
                        lerAnoLivroMaiorMenosUm = lerAnoLivroMaiorMenosUm.Substring(5, 4)
                        Dim anoLivroMaiorMenosUm As Integer = Convert.ToInt32(lerAnoLivroMaiorMenosUm)

                        Dim listadeDatas As ArrayList = GetLastDayComSaldo_SaldoXXXX(anoLivroMaiorMenosUm)
                        '''<nota2 remendoVersao1.7 BugVersão1.6>
                        If listadeDatas.Count <= 0 Then
                            '11/02
                            listadeDatas = GetDiaSaldo_SaldoAnterior(anoLivroMaiorMenosUm)
                        End If
                        '''</nota2 remendoVersao1.7 BugVersão1.6>
                        'Se o ano retornar vazio então nesse ano não houve saldo então pesquisar no banco table 'SaldoAnterior'

                        dteDiaAnterior = Convert.ToDateTime("31/12/" & anoLivroMaiorMenosUm.ToString())
                        decSaldoAnterior = 0
                        If listadeDatas.Count <= 0 Then
                            txtDiaSaldoAnterior.Text = "31/12/" & anoLivroMaiorMenosUm.ToString()
                            txtSaldoAnterior.Text = "0,00"
                        Else
                            txtDiaSaldoAnterior.Text = listadeDatas(0).ToString
                            txtSaldoAnterior.Text = listadeDatas(1).ToString
                        End If
                        Date.TryParse(txtDiaSaldoAnterior.Text, dteDiaAnterior)
                        Decimal.TryParse(txtSaldoAnterior.Text, decSaldoAnterior)

                        ' Stopping here means only the nearest earlier year is used.
                        Exit For
                    End If
                Next
            End If
        End If
 
    End Sub

    ''' <summary>
    ''' Rejects a year after the current one and any year already listed. It demands serialValido
    ''' when the year comes before the latest listed year. The first two checks read the shared
    ''' anoAincluir; the last reads the parameter.
    ''' </summary>
    Private Function ValidarAno(ByVal anoAincluirX As Integer) As Boolean
        'Validação para permitir inclusão consecutiva. Apenas em anos lógico. 
        'Adapatar para permitir a inclusão mesmo que não siga lógica do contador de Ano existente.
        'Nota: Verificar se é maior que ano factual e também não menor que ultimo ano do arrLivroVersao.

        If anoAincluir > Now.Year Then
            MsgBox("Ano maior que atual.", MsgBoxStyle.Information, "Ano inválido...")
            txtAnoAincluir.Focus()
            Return False
        End If

        ' Compares only the four-digit year of each entry, so a match is found whatever the
        ' entry's prefix.
        Dim anoNaoExistente As String
        Dim MaxIndice As Integer = arrLivroVersao.Count
        For x As Integer = 0 To MaxIndice - 1
            anoNaoExistente = arrLivroVersao(x).ToString
            anoNaoExistente = anoNaoExistente.Substring(5, 4)
            If anoNaoExistente = Convert.ToString(anoAincluir) Then
                MsgBox("Já existe o Ano a incluir.", MsgBoxStyle.Information, "Ano já existe...")
                txtAnoAincluir.Focus()
                Return False
            End If
        Next

        '<VersãoAntegaValidação AnoSeguinteLógico>
        Dim ultimoAno As String = arrLivroVersao(MaxIndice - 1).ToString
        ' > compares strings here. For four-digit years this gives numeric order, since "2009" >
        ' "2008".
        ultimoAno = ultimoAno.Substring(5, 4)
        If ultimoAno > Convert.ToString(anoAincluirX) Then
            'O cliente deve estar de acordo com um valor mensal e isso deve ser cumprido.
            If serialValido = False Then
                MsgBox("Entre com um serial válido para efetuar a inclusão do ano.", MsgBoxStyle.Information, "Serial inválido...")
                Return False
            End If
        End If
                                         
        '</VersãoAntegaValidação AnoSeguinteLógico>
        Return True
    End Function
   
    ''' <summary>
    ''' Reads Saldo&lt;ano&gt; newest date first and returns the date (dd/MM/yyyy) and formatted
    ''' amount of the first row whose amount is not null. The list is empty when the table is
    ''' missing, the query fails, or no row has an amount.
    ''' </summary>
    Public Function GetLastDayComSaldo_SaldoXXXX(ByVal ano As Integer) As ArrayList

        Dim listaDatas As New ArrayList()
        Dim dSetSaldoX As New DataSet
        Dim regSaldoX As Integer

        Dim ultimoDiaSaldoAtual As String
        Dim ultimoSaldo As String

        Dim movimentoExistente As Boolean
        Dim siglaSaldoX As String = "Saldo" & ano
        Try
            myConexaoF.Open()
  
            Dim qSql As String = String.Empty
            qSql = "SELECT * FROM "
            qSql &= siglaSaldoX
            qSql &= "  ORDER BY DiaSaldoAtual DESC"

            Dim ComandoF As New FbCommand(qSql, myConexaoF)
            objAdaptadorF.SelectCommand = ComandoF

            objAdaptadorF.Fill(dSetSaldoX, "SetSaldoX")
        Catch ex As Exception
            'Aviso: possível table não criado ainda.
            Return listaDatas
        Finally
            myConexaoF.Close()
        End Try

        ' Movement counts as existing only when the table came back with at least one row.
        If dSetSaldoX.Tables.Count > 0 Then
            If dSetSaldoX.Tables(0).Rows.Count > 0 Then
                movimentoExistente = True
            End If
        End If

        If movimentoExistente = False Then
            'Sem movimento para o ano envolvido então exibir o ultimo saldo anterior
            Return listaDatas
        Else
            'Percorrer os registros optando por primeiros os últimos para os primeiros itens. 
            ' para capturar o primeiro encontrado. 
            regSaldoX = dSetSaldoX.Tables(0).Rows.Count
            For x As Integer = 0 To regSaldoX - 1
                ' Positions follow the CriarTableSaldo_noModulo layout: 1 is DiaSaldoAtual and 2
                ' is SaldoAtual.
                If Not dSetSaldoX.Tables(0).Rows(x).Item(2) Is System.DBNull.Value Then

                    ultimoDiaSaldoAtual = Format(dSetSaldoX.Tables(0).Rows(x).Item(1), "dd/MM/yyyy")
                    ultimoSaldo = Format(dSetSaldoX.Tables(0).Rows(x).Item(2), "###,###,##0.00")

                    listaDatas.Add(ultimoDiaSaldoAtual)
                    listaDatas.Add(ultimoSaldo)
                    Return listaDatas
                End If
            Next

            Return listaDatas
             
        End If

    End Function

    ''' <summary>
    ''' Returns the same two-item shape from SaldoAnterior&lt;Ano&gt;, or an empty list when the
    ''' query fails. With no ORDER BY, it uses the first non-null row in whatever order the database
    ''' returns.
    ''' </summary>
    Public Function GetDiaSaldo_SaldoAnterior(ByVal Ano As Integer) As ArrayList

        Dim dSetSaldoX As New DataSet
        Dim regSaldoX As Integer
        Dim listaDatas As New ArrayList()


        Dim diaSaldoAtual As String
        Dim saldoAtual As String

        Try
            myConexaoF.Open()

            Dim qSql As String

            qSql = "SELECT * FROM SaldoAnterior" & Ano

            Dim ComandoF As New FbCommand(qSql, myConexaoF)
            objAdaptadorF.SelectCommand = ComandoF

            objAdaptadorF.Fill(dSetSaldoX, "anterior")
        Catch ex As Exception
            Return listaDatas
        Finally
            myConexaoF.Close()
        End Try

        'Percorrer os registros para capturar o primeiro encontrado. 
        regSaldoX = dSetSaldoX.Tables(0).Rows.Count
        For x As Integer = 0 To regSaldoX - 1
            ' Positions follow the CriarTableSaldoAnterior_noModulo layout: 1 is DiaSaldoAnterior
            ' and 2 is SaldoAnterior.
            If Not dSetSaldoX.Tables(0).Rows(x).Item(2) Is System.DBNull.Value Then

                diaSaldoAtual = Format(dSetSaldoX.Tables(0).Rows(x).Item(1), "dd/MM/yyyy")
                saldoAtual = Format(dSetSaldoX.Tables(0).Rows(x).Item(2), "###,###,##0.00")

                listaDatas.Add(diaSaldoAtual)
                listaDatas.Add(saldoAtual)
                Return listaDatas
            End If
        Next

        Return listaDatas

    End Function

End Class
