' Startup form of the program. On load it keeps a single copy running, checks the licence serial,
' and in the client variant reads a server address from a config file. It then opens the database,
' over the network or embedded, and loads the cash-book table names and lookup data. If no
' database is reachable, menus and buttons are locked down to the few items still usable. Backup
' copies the database file into a Backup subfolder under a unique date-based name, and restore
' overwrites the database file with a chosen copy and then ends the process. Module-level state
' such as versaoClient, strEnderecoServer, serialValido and arrLivroVersao links these steps in
' the order the load routine runs them.
Option Compare Text
Imports System.Runtime.InteropServices
Imports FirebirdSql.Data.FirebirdClient.FbConnection
Imports RichPrinter
Public Class frmMainIni

    ''' <summary>
    ''' Values of the Win32 ShowWindow command codes; Max is an alias of ForceMinimize (both 11),
    ''' and only Restore is used in this form.
    ''' </summary>
    Public Enum SW As Integer
        Hide = 0
        Normal = 1
        ShowMinimized = 2
        ShowMaximized = 3
        ShowNoActivate = 4
        Show = 5
        Minimize = 6
        ShowMinNoActive = 7
        ShowNA = 8
        Restore = 9
        ShowDefault = 10
        ForceMinimize = 11
        Max = 11
    End Enum
    ''' <summary>
    ''' P/Invoke into user32; the returned Boolean reports whether the window was visible before the
    ''' call, not whether the call worked, and it is ignored here.
    ''' </summary>
    Private Declare Function ShowWindow Lib "user32.dll" _
    (ByVal hwnd As IntPtr, ByVal CmdShow As Integer) As Boolean

    ''' <summary>
    ''' Enables the other picture buttons before opening the cash-book form modally, undoing what
    ''' IniciarSemBancoDados_mainIni disables.
    ''' </summary>
    Private Sub picLivro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picLivro.Click
        Me.picGerenciar.Enabled = True
        Me.picRelatorio.Enabled = True
        Me.picEvento.Enabled = True

        frmMainFlow.ShowDialog()
    End Sub

    Private Sub picGerenciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picGerenciar.Click
        frmGerenciarFull.ShowDialog()
    End Sub

    ''' <summary>
    ''' Runs in a fixed order: single-instance check, serial check, client config read, client menu
    ''' setup, database connection, then cash-book and lookup loading. Each early Exit Sub skips
    ''' every later step.
    ''' </summary>
    Private Sub frmMainIni_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intCliquesPermitidos As Integer

        Dim booResul As Boolean

        Dim blnDllNewIgr As Boolean
        Dim srFile As System.IO.StreamReader
        Dim myFile As System.IO.FileInfo
        Dim strConfigLine As String
        Dim strConfig As String
        Dim m As System.Text.RegularExpressions.Match
        Dim s As String
        Dim t As String
        Dim strServer As String

        ' passPhrase and the version label both derive from strVersao, so the phrase changes
        ' whenever the version string does.
        passPhrase = "PASSPHRASE_PLACEHOLDER" & strVersao
        Me.lblVersao.Text = strVersao
        rptPath = Application.StartupPath

        'Checa apenas uma instancia do programa
        Dim currentProcess As Process = System.Diagnostics.Process.GetCurrentProcess()
        Dim currentProcessId As Integer = currentProcess.Id()
        Dim processesList() As Process
        ' GetProcessesByName includes this process, so a length above one means another copy with
        ' the same executable name is running.
        processesList = Process.GetProcessesByName(currentProcess.ProcessName)
        If processesList.Length > 1 Then
            Dim newProcess As Integer
            Dim max As Integer
            max = processesList.Length - 1
            ' The body always exits on the first pass and picks whichever of the first two entries
            ' is not this process. For example, with Ids [4012 (this), 3100] newProcess becomes
            ' 3100.
            For i As Integer = 0 To max
                If currentProcessId = processesList(0).Id Then
                    newProcess = processesList(1).Id
                    Exit For
                Else
                    newProcess = processesList(0).Id
                    Exit For
                End If
            Next
            ' SW.Restore brings back the other copy's window even when it is
            ' minimized. This copy then closes before any licence or database work.
            ShowWindow(Process.GetProcessById(newProcess).MainWindowHandle, SW.Restore)
            ' Close does not stop the rest of the handler, so Exit Sub is what prevents the
            ' licence and database steps from running in the copy that is closing.
            Me.Close()
            Exit Sub
        End If
        'Fim da checagem

        blnDllNewIgr = VerificarNewIgrDll()

        ' Integer.Parse throws FormatException when strCliquesPermitidos is not numeric text, and
        ' that exception leaves the Load handler.
        intCliquesPermitidos = Integer.Parse(strCliquesPermitidos)
        ' serialValido is reset before validation, so the check below sees only what this
        ' validation run leaves in it; the returned booResul is not consulted.
        serialValido = False
        booResul = ValidarSerial_Anual_Simplificado()

        Me.lblEmpresa.Text = strNomeEmpresa

        'caso o serial é inválido o programa automaticamente entra com o SharewareCount
        'e o serial é validado no final do procedimento
        If serialValido = False Then
            ' The client variant shows its own shareware dialog and also marks the title bar and
            ' the module label. The other variant shows only the dialog.
            If versaoClient Then
                frmShare2_Client.ShowDialog()
                Me.Text = "e-Igreja    *  MÓDULO CLIENTE"
                Me.lblModulo.Visible = True
            Else
                frmShare2.ShowDialog()
            End If
        End If

        If versaoClient Then
            'Iniciar com os dados do config file na versao cliente
            Dim tmPath As String
            ' The config file is looked up next to the executable. If it is missing, Load ends
            ' here, so no connection is attempted and no menus are locked.
            tmPath = Application.StartupPath & "\" & strConfigFile
            myFile = New System.IO.FileInfo(tmPath)

            If myFile.Exists = False Then
                Exit Sub
            End If

            ' Encoding.Default is the system code page, and with byte-order-mark detection off, a
            ' BOM in the file would stay as characters at the start of the first line.
            srFile = New System.IO.StreamReader(tmPath, System.Text.Encoding.Default, False)

            strConfigLine = String.Empty
            strConfig = String.Empty

            Try
                strConfigLine = srFile.ReadLine()

                ' An empty file ends Load here. Because this is inside the Try, the Finally below
                ' still closes the reader.
                If strConfigLine Is Nothing Then Exit Sub

                ' The first line is read before the loop and each next line at the bottom, so the
                ' loop ends when ReadLine returns Nothing at end of file.
                Do
                    ' Every line, including comments and blanks, is appended with a CRLF to
                    ' strConfig before any filtering.
                    strConfig += strConfigLine & vbCrLf

                    'Verificar se eh comentario
                    If Not strConfigLine.StartsWith("#") Then

                        'Verificar linha vazia
                        If strConfigLine.Length <> 0 Then

                            ' The greedy pattern matches from the line start up to the last '='
                            ' that has whitespace before it. For "ServerAddress =
                            ' host:C:\db\eigreja.fdb", s is "ServerAddress =" and t becomes
                            ' "host:C:\db\eigreja.fdb". A line like "ServerAddress=x" gives no
                            ' match and is ignored.
                            m = System.Text.RegularExpressions.Regex.Match(strConfigLine, ".*\s[=]")
                            s = m.ToString()

                            If s <> String.Empty Then
                                t = strConfigLine.Substring(s.Length, (strConfigLine.Length - s.Length))
                                t = Trim(t)


                                Select Case s
                                    ' Option Compare Text makes this comparison ignore case, but
                                    ' the spacing must match exactly: "ServerAddress  =" with two
                                    ' spaces, or a tab before '=', does not select this case.
                                    Case "ServerAddress ="
                                        strServer = String.Empty

                                        Try
                                            strServer = My.Computer.Name
                                            strServer = strServer + ":" + Application.StartupPath + "\eigreja.fdb"
                                        Catch ex As Exception
                                        End Try
                                        strEnderecoServer = strServer
                                        strEnderecoServer = t
                                End Select

                            End If
                        End If
                    End If

                    strConfigLine = srFile.ReadLine()
                Loop While Not (strConfigLine Is Nothing)

            Catch ex As Exception
                Exit Sub
            Finally
                srFile.Close()
                srFile.Dispose()
            End Try

        End If


        ' The client menus and toolbar are hidden before connecting, so they stay hidden even if
        ' the locked-down mode below is entered.
        If versaoClient Then
            'Inicializar menuStrries
            IniciarMainMenu_Client()

            'Esconder botões de segurança e backup na barra de tarefas
            IniciarTstMain_Client()
        End If

        'Verificar se tem bco de dados
        Dim resp As Boolean
        If versaoClient Then

            'Se for versão cliente
            Me.Cursor = Cursors.WaitCursor
            ' The wait cursor covers the network check and the connection test, which can block
            ' while the server is unreachable.
            resp = Conectar_ao_Servidor_BancoDeDados()
            Me.Cursor = Cursors.Default

            If Not resp Then
                ' Both connection failures pass 2, the no-serial, no-database mode, which leaves
                ' only the copy, serial, network, help and exit items usable.
                IniciarSemBancoDados_mainIni(2)
                Exit Sub
            End If
        Else

            'Se for Monousuário ou Servidor
            resp = DatabaseFirebird_Embedded()
            If Not resp Then
                IniciarSemBancoDados_mainIni(2)
                Exit Sub
            End If
        End If

        'Buscar dados do LivroCaixa
        Dim numColuno As Integer

        strLivroVersao = String.Empty
        strEntradaSaidaVersao = String.Empty
        strSaldoVersao = String.Empty
        arrLivroVersao.Clear()

        arrLivroVersao = GetTablesLivro()

        ' With no cash-book tables the person, type and company data are not loaded, but the form
        ' stays fully enabled.
        If arrLivroVersao.Count <= 0 Then
            MsgBox(" LivroCaixa SEM movimento. ", MsgBoxStyle.Critical, "Sem movimento...")
            Me.Cursor = Cursors.Default
        Else
            ' With one table, the same name serves as both the book and the balance, and
            ' characters at index 5 to 8 become the suffix of the EntradaSaida and SaldoAnterior
            ' table names. A name shorter than nine characters makes Substring throw
            ' ArgumentOutOfRangeException.
            If arrLivroVersao.Count = 1 Then

                'Só tem o LivroCaixa do início...
                strLivroVersao = arrLivroVersao(0).ToString
                strSaldoVersao = arrLivroVersao(0).ToString
                strEntradaSaidaVersao = "EntradaSaida" & strLivroVersao.Substring(5, 4)
                strSaldoAnteriorVersao = "SaldoAnterior" & strLivroVersao.Substring(5, 4)
            ElseIf arrLivroVersao.Count > 1 Then
                'Verificar qual o LivroCaixa mais recente que tem Saldo...
                arrLivroVersao.Clear()
                ' With several tables the list is fetched again and the most recent book with a
                ' closed balance is located. strLivroVersao and the related strings are not
                ' assigned in this branch of this method.
                arrLivroVersao = GetTablesLivro()

                'Achar a tabela LivroCaixa mais recente que ja fez o fechamento do Saldo
                numColuno = GetLivroYYYYMaisRecenteComSaldo()

            End If


            ' The lookup datasets and company data load only when at least one cash-book table
            ' exists.
            Preencher_dSetPessoa()
            Preencher_dSetTipo()

            PreencherEmpresa()
        End If

    End Sub


    Private Sub tstSegurança_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstSegurança.Click
        frmSeguranca.ShowDialog()
    End Sub

    Private Sub tstBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstBackup.Click
        CopiarDatabase()
    End Sub
    ''' <summary>
    ''' Ensures the Backup folder exists, asks for confirmation, picks a file name not yet used, and
    ''' copies the database file without overwriting. For example, on a day that already has
    ''' eIgreja_YYYY_MM_DD.FDB, the copy is named eIgreja_YYYY_MM_DD(2).FDB.
    ''' </summary>
    Private Sub CopiarDatabase()
        Dim strNomeDoBackup As String = ""
        Dim strBackupNaoCancelado As Boolean = False
        Dim resp As Boolean = False
        Dim dirPesquisa As String
        Dim myResult As MsgBoxResult
        Dim strCaminhoSaidaBD As String
        Dim strCaminhoEntradaBD As String

        dirPesquisa = Application.StartupPath

        'Verificar se pasta backup existe
        Try
            ' An existing folder falls through the empty branch. A missing folder is created, and
            ' a failure there ends the backup with a message.
            If My.Computer.FileSystem.DirectoryExists(dirPesquisa & "\Backup") Then

            Else
                'Se não existe nao poe saber da existencia do arquivo
                'Criar subdir
                Try
                    My.Computer.FileSystem.CreateDirectory(dirPesquisa & "\Backup")
                Catch ex As Exception
                    MsgBox("Impossível criar diretório de backup." & vbCrLf & _
                           "O sistema retornou: " & ex.Message, _
                        MsgBoxStyle.Information, "Criar pasta...")
                    Exit Sub
                End Try
            End If
        Catch ex As Exception
            MsgBox("Pasta sem acesso." & "Mensagem do sistema: " & ex.Message, _
                   MsgBoxStyle.Information, "Sem acesso...")
            Exit Sub
        End Try

        myResult = MsgBox("O backup do banco de dados é gravado na pasta '\Backup', na pasta de instalação do programa." & _
                            vbCrLf & "Tem o formato 'eIgreja_Ano_Mês_Dia' para facilitar a identificação.", _
                                     MsgBoxStyle.Information + MsgBoxStyle.OkCancel, "Copiar banco de dados...")
        If myResult = MsgBoxResult.Cancel Then Exit Sub

        'Pedir para o usuario se deseja criar o backup
        strNomeDoBackup = CriarNomeBackup("eIgreja")
        strNomeDoBackup += ".FDB"
        strCaminhoEntradaBD = Application.StartupPath & "\eIgreja.fdb"

        strCaminhoSaidaBD = Application.StartupPath & "\Backup"

        strCaminhoSaidaBD = strCaminhoSaidaBD + "\" + strNomeDoBackup

        ' With overwrite set to False, CopyFile throws if the target exists, which CriarNomeBackup
        ' avoids by choosing an unused name. A source missing or in use also lands in the Catch.
        Try
            ' The UIOption overload fails under Mono for any source file; errors go to the Catch.
            My.Computer.FileSystem.CopyFile(strCaminhoEntradaBD, strCaminhoSaidaBD, _
                        False)
        Catch ex As Exception
            MsgBox("Erro ao copiar banco de dados. O sistema retornou:" & vbCrLf & ex.Message)
            Exit Sub
        End Try

        MsgBox("e-Igreja  * backup do banco de dados efetuado com sucesso!" & vbCrLf & _
               "Eventualmente faça uma cópia para um pendrive, DVD, nuvem...", _
               MsgBoxStyle.Information, "Backup ok...")
    End Sub

    Private Sub mnuRestaurarBD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRestaurarBD.Click
        RestaurarDatabase()
    End Sub
    ''' <summary>
    ''' Unless the stored password equals the master password, a password dialog must report success
    ''' first. The user then picks a file, confirms, the current database file is overwritten, and
    ''' the process ends.
    ''' </summary>
    Private Sub RestaurarDatabase()
        Dim strNomeDoBackup As String = ""
        Dim strBackupNaoCancelado As Boolean = False
        Dim resp As Boolean = False
        Dim dirPesquisa As String
        Dim strCaminhoSaidaBD As String
        Dim myResult As MsgBoxResult
        Dim strNomeArquivoParaRestaurar As String = String.Empty
        Dim strCaminhoBD As String
        Dim strCaminhoBDSaida As String

        Dim strSenha0 As String
        Dim frmSenhaX As frmSenhaCheck
        Dim intSenhaValida As Integer
        Dim intSenha1 As Integer
        Dim intSenha2 As Integer

        strSenha0 = LerCriarSenha2()

        ' Under Option Compare Text this equality ignores case, and a match skips the password
        ' dialog by jumping to ModuleFree.
        If strSenha0 = strSenhaMaster Then
            GoTo ModuleFree
        End If
        'Frente ao alerta pedir a senha
        frmSenhaX = New frmSenhaCheck()
        frmSenhaX.ShowDialog()

        ' arrSenha is read after the dialog closes. Convert.ToInt32 turns a Nothing element into
        ' 0, so only a value of exactly 1 at index 1 lets the restore continue.
        intSenha1 = Convert.ToInt32(arrSenha.GetValue(0))
        intSenhaValida = Convert.ToInt32(arrSenha.GetValue(1))
        intSenha2 = Convert.ToInt32(arrSenha.GetValue(2))

        If Not intSenhaValida = 1 Then

            Exit Sub
        End If


ModuleFree:
        dirPesquisa = Application.StartupPath
        strNomeArquivoParaRestaurar = ""
        strBackupNaoCancelado = False
        resp = False
        strNomeDoBackup = String.Empty

        myResult = MsgBox("Selecione um backup válido para restaurar. ", _
                          MsgBoxStyle.Information + MsgBoxStyle.OkCancel, "Selecionar arquivo...")

        If myResult = MsgBoxResult.Cancel Then Exit Sub

        Try
            ' Without a Backup folder, the file dialog starts in the program folder instead.
            If My.Computer.FileSystem.DirectoryExists(dirPesquisa & "\Backup") Then
                dirPesquisa = dirPesquisa & "\Backup"
            Else
                dirPesquisa = dirPesquisa
            End If
        Catch ex As Exception
            MsgBox("Pasta sem acesso." & "Mensagem do sistema: " & ex.Message, _
                   MsgBoxStyle.Information, "Sem acesso...")
            Exit Sub
        End Try

        ' The dialog repeats until the user both picks a file and confirms the overwrite.
        ' Declining the confirmation reopens the dialog, and cancelling the dialog itself ends the
        ' restore.
        While strBackupNaoCancelado = False

            Dim OpenFileDialog As New Windows.Forms.SaveFileDialog()

            OpenFileDialog.Filter = "Banco de dados Firebird(*.FDB)|*.FDB"
            OpenFileDialog.Title = "Restaurar o banco de dados do LivroCaixaRF"
            OpenFileDialog.InitialDirectory = dirPesquisa
            OpenFileDialog.FileName = ""



            ' With OverwritePrompt off, choosing an existing backup file does not trigger the
            ' dialog's own "replace?" question.
            OpenFileDialog.OverwritePrompt = False

            If OpenFileDialog.ShowDialog() = DialogResult.OK Then
                If OpenFileDialog.FileName.Length > 0 Then
                    strNomeArquivoParaRestaurar = OpenFileDialog.FileName

                    myResult = MsgBox("O banco de dados atual será substituído e terá seus dados perdidos." & vbCrLf & _
                                      "Continua a restauração??", _
                                      MsgBoxStyle.Information + MsgBoxStyle.OkCancel, "Restaurar banco de dados...")


                    If myResult = MsgBoxResult.Ok Then
                        strBackupNaoCancelado = True
                    Else
                        strBackupNaoCancelado = False
                    End If

                Else
                    strBackupNaoCancelado = False
                End If
            Else
                Exit Sub
            End If

        End While


        strCaminhoSaidaBD = Application.StartupPath + "\eigreja.fdb"

        strCaminhoBDSaida = Application.StartupPath + "\OLD_eigreja.fdb"
        strCaminhoBDSaida = Application.StartupPath + "\eigreja.fdb"

        strCaminhoBD = strNomeArquivoParaRestaurar

        Try
            ' Overwrite is True, so the chosen file replaces the live database in the program
            ' folder. Any exception, for instance the file being in use, aborts with the
            ' permission message.
            My.Computer.FileSystem.CopyFile(strCaminhoBD, strCaminhoBDSaida, True)
        Catch ex As Exception
            MsgBox("Usuário sem permissão para efetuar procedimento." & vbCrLf & _
                   "O sistema retornou: " & ex.Message, _
                   MsgBoxStyle.Information, "Restauração não efetuada...")
            Exit Sub
        End Try

        ' After this message the End statement stops the process at once, without the usual form
        ' closing, which is why the user must restart to use the restored file.
        MsgBox("Cópia do banco de dados RESTAURADA com sucesso!" & vbCrLf & _
               "Reinicie o programa para usar o banco restaurado.", _
               MsgBoxStyle.Information, "Restauração completada...")
        End

    End Sub
    ''' <summary>
    ''' Builds eIgreja_YYYY_MM_DD, 18 characters because the date parts are zero-padded, and appends
    ''' (n) until no such .FDB exists in Backup. For example, if the base exists it tries "(2)"
    ''' (length 21), then reads index 19 to get "(3)"; after "(9)" it gets "(10)" (length 22), whose
    ''' number is read by the last branch. The nomeBackup argument does not affect the result.
    ''' </summary>
    Private Function CriarNomeBackup(ByVal nomeBackup As String) As String
        Dim strNomeDoBackup As String = String.Empty
        Dim strEvento As String
        Dim intValorPadrao As Integer
        Dim strDia As String
        Dim strMes As String
        Dim strAno As String
        Dim strValor As String
        Dim strNumeroBackup As String
        Dim valorPadrao As Integer

        Dim strPath As String = Application.StartupPath + "\Backup"

        ' The fixed-width "dd", "MM" and "yyyy" formats are what keep the base name at exactly 18
        ' characters, which the length checks below rely on.
        strDia = Format(Now.Date, "dd")
        strMes = Format(Now.Date, "MM")
        strAno = Format(Now.Date, "yyyy")

        strEvento = "eIgreja_" & strAno & "_" & strMes & "_" & strDia
        Dim FULLFILENAME As String = System.IO.Path.Combine(strPath, strEvento + ".FDB")
        intValorPadrao = 2

        ' valorPadrao serves only as a loop flag: 5 keeps probing and 10 stops once a free name is
        ' found.
        valorPadrao = 5  'Valor para quando não existir o arquivo

        While valorPadrao = 5       'Dar um valor

            If System.IO.File.Exists(FULLFILENAME) Then

                'Se strEvento for 18 significa que não tem backup numerado
                If strEvento.Length = 18 Then

                    strEvento = strEvento & "(" & intValorPadrao & ")"

                    FULLFILENAME = System.IO.Path.Combine(strPath, strEvento + ".FDB")

                ElseIf strEvento.Length = 21 Then
                    ' At length 21 the suffix is a single digit at index 19, so "(4)" becomes
                    ' "(5)".
                    strNumeroBackup = strEvento.Substring(19, 1)
                    intValorPadrao = Convert.ToInt32(strNumeroBackup)
                    intValorPadrao += 1
                    strEvento = strEvento.Substring(0, 18) & "(" & intValorPadrao & ")"
                    FULLFILENAME = System.IO.Path.Combine(strPath, strEvento + ".FDB")
                Else
                    'Se é superior a 9 a maior
                    strValor = strEvento.Substring(19, strEvento.Length - 20)
                    intValorPadrao = Convert.ToInt32(strValor)
                    intValorPadrao += 1
                    strEvento = strEvento.Substring(0, 18) & "(" & intValorPadrao & ")"

                    FULLFILENAME = System.IO.Path.Combine(strPath, strEvento + ".FDB")

                End If

            Else

                valorPadrao = 10 ' Sair do loop
            End If
        End While

        Return strEvento

    End Function


    ''' <summary>
    ''' Client and non-client builds each open their own network-usage form.
    ''' </summary>
    Private Sub mnuRede_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRede.Click
        If versaoClient Then
            frmRede_Client.ShowDialog()
        Else
            frmRede.ShowDialog()
        End If
    End Sub

    Private Sub mnuCopiarBD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopiarBD.Click
        CopiarDatabase()
    End Sub

    Private Sub mnuObterSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuObterSerial.Click
        ' Unlike most handlers here, the serial forms open modeless, so the main form stays usable
        ' while they are shown.
        If versaoClient Then
            frmSerial_Client.Show()
        Else
            frmSerial.Show()
        End If

    End Sub

    Private Sub mnuEntrarSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEntrarSerial.Click
        frmEntrarSerial.ShowDialog()
    End Sub

    Private Sub mnuSerialAtual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSerialAtual.Click
        frmSerialAtual.Show()
    End Sub

    Private Sub mnuTutorial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTutorial.Click
        Help.ShowHelp(Me, "eigreja.chm")
    End Sub


    Private Sub mnuSuporte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSuporte.Click
        Dim sobre As New frmSobre()
        sobre.Show()
    End Sub

    Private Sub mnuLicenca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLicenca.Click
        frmLicenca.Show()
    End Sub

    Private Sub mnuSobre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSobre.Click
        Dim sobre As New frmSobre()
        sobre.Show()
    End Sub

    Private Sub tstSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstSair.Click
        ' The default instance of the report form is disposed before the main form closes.
        frmRelatorio.Dispose()
        Me.Close()
    End Sub

    Private Sub tstCadastrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstCadastrar.Click
        ' The insert label is hidden before the person form opens, so every opening from here
        ' starts with it hidden.
        frmPessoa.lblInserir.Visible = False
        frmPessoa.ShowDialog()
    End Sub

    Private Sub mnuPessoa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPessoa.Click
        ' The menu entry reuses the toolbar handler through PerformClick, so both paths stay
        ' identical.
        tstCadastrar.PerformClick()
    End Sub

    Private Sub mnuTipo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTipo.Click
        frmTipo.ShowDialog()
    End Sub

    Private Sub mnuIgreja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIgreja.Click
        frmEmpresa.Show()
    End Sub

    Private Sub mnuHistorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHistorico.Click
        frmHistorico.Show()
    End Sub

    Private Sub mnuSenha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSenha.Click
        frmSenhaMaster2.ShowDialog()
    End Sub

    Private Sub tstListagem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstListagem.Click
        frmRelatorio.ShowDialog()
    End Sub
    ''' <summary>
    ''' First disables every toolbar item, then re-enables only the exit button by name. Each
    ''' top-level menu is then set by its Name, and submenu entries are addressed by position, so
    ''' reordering them in the designer changes which entries are affected.
    ''' </summary>
    Private Sub IniciarSemBancoDados_mainIni(ByVal origem As Integer)
        'Uso interno do sistema
        'Origem 1 - sem serial 
        'Origem 2 - sem serial e sem banco de dados

        'Sem serial valido -->  sair sem mexer no BD ou apenas permitir backup e restauração
        'Sem BD --> permitir criar novo BD ou instalar BD

        Dim mnuSerialitem As ToolStripItem
        Dim itemMnu As ToolStripMenuItem
        Dim strMnu As String

        'Desabilitar cadastrariJurídicos/Físicos
        'Habilitar tstSair

        For Each mnuSerialitem In Me.tstMain.Items
            mnuSerialitem.Enabled = False
        Next
        Me.tstMain.Items("tstSair").Enabled = True

        ' The loop variable is typed ToolStripMenuItem, so a top-level item of another type in
        ' mnuMain would throw InvalidCastException.
        For Each itemMnu In Me.mnuMain.Items
            strMnu = itemMnu.Name

            Select Case strMnu
                Case "mnuCopia"
                    ' Only origem 2 is passed in this form. It enables the copy menu and its third
                    ' entry, while entry 0 is disabled in every case by the line after this
                    ' Select.
                    Select Case origem
                        Case 1
                            itemMnu.Enabled = False
                        Case 2
                            itemMnu.Enabled = True
                            itemMnu.DropDownItems(2).Enabled = True
                    End Select
                    itemMnu.DropDownItems(0).Enabled = False
                Case "mnuCadastrar"
                    itemMnu.Enabled = False
                    ' The menu is disabled first. Origem 1 re-enables it with entry 8 on and
                    ' entries 0, 2, 4 and 6 off, and origem 2 leaves it disabled.
                    Select Case origem
                        Case 1
                            itemMnu.Enabled = True
                            itemMnu.DropDownItems(0).Enabled = False
                            itemMnu.DropDownItems(2).Enabled = False
                            itemMnu.DropDownItems(4).Enabled = False
                            itemMnu.DropDownItems(6).Enabled = False
                            itemMnu.DropDownItems(8).Enabled = True
                        Case 2

                    End Select
                Case "mnuItem"
                    itemMnu.Enabled = False
                Case "mnuConfigurar"
                    itemMnu.Enabled = False
                Case "mnuSerial"
                    itemMnu.Enabled = True
                Case "mnuRede"
                    itemMnu.Enabled = True
                Case "mnuAjuda"
                    itemMnu.Enabled = True
            End Select

        Next

        'Desabilitar os botões picture box
        Me.picLivro.Enabled = False
        Me.picGerenciar.Enabled = False
        Me.picRelatorio.Enabled = False
        Me.picEvento.Enabled = False

    End Sub
    Private Sub picRelatorio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picRelatorio.Click
        frmRelatorio.ShowDialog()
    End Sub

    Private Sub tstInventario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstInventario.Click
        frmInventario.ShowDialog()
    End Sub

    Private Sub tstBens_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstBens.Click
        frmItemEstoque.ShowDialog()
    End Sub

    Private Sub mnuCadastarItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCadastarItem.Click
        frmItemEstoque.ShowDialog()
    End Sub

    Private Sub picEvento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picEvento.Click
        frmEvento.Show()
    End Sub

    Private Sub mnuCadastrarFornecedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCadastrarFornecedor.Click
        frmFornecedor.ShowDialog()
    End Sub

    Private Sub mnuCadastrarUnidade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCadastrarUnidade.Click
        frmUnidade.ShowDialog()
    End Sub

    ''' <summary>
    ''' Client builds show the network menu, hide the configuration and copy menus, and disable the
    ''' item menu rather than hiding it.
    ''' </summary>
    Private Sub IniciarMainMenu_Client()
        Dim itemMnu As ToolStripMenuItem
        Dim strMnu As String

        For Each itemMnu In Me.mnuMain.Items
            strMnu = itemMnu.Name

            Select Case strMnu
                Case "mnuRede"
                    itemMnu.Visible = True
                Case "mnuConfigurar"
                    itemMnu.Visible = False
                Case "mnuCopia"
                    itemMnu.Visible = False
                Case "mnuItem"
                    itemMnu.Enabled = False
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Backup and security buttons are hidden in the client build, matching the hidden copy menu.
    ''' </summary>
    Private Sub IniciarTstMain_Client()
        Me.tstBackup.Visible = False
        Me.tstSegurança.Visible = False
    End Sub

    ''' <summary>
    ''' Returns the network connection test's result unchanged; the computer name read first does
    ''' not affect the outcome.
    ''' </summary>
    Public Function Conectar_ao_Servidor_BancoDeDados() As Boolean
        Dim strComputador As String = String.Empty
        Dim resp As Boolean

        Try
            strComputador = My.Computer.Name
        Catch ex As Exception
        End Try

        resp = Conectar_Rede_BancoDados()
        If Not resp Then
            Return False
        Else
            Return True
        End If
    End Function

    Public Function Conectar_Rede_BancoDados() As Boolean
        Dim resp As Boolean

        ' Without an available network, False is returned before any database connection is tried.
        If Not My.Computer.Network.IsAvailable Then
            MsgBox("NÃO há conexão com a rede!Verifique por favor.")
            Return False
        End If

        resp = DatabaseFirebird_Server()
        If Not resp Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Tests the server connection by opening and then closing myConexaoF. Finally closes it on
    ''' both success and failure, so callers get only a yes or no and the connection is left closed.
    ''' </summary>
    Private Function DatabaseFirebird_Server() As Boolean
        Dim resp As Boolean
        Dim strServidor As String = strEnderecoServer

        Try
            ' strConexaoF is rebuilt from the original string on every call, so repeated tests do
            ' not append the server address twice.
            strConexaoF = strConexaoServer_Original
            strConexaoF &= strEnderecoServer
            myConexaoF.ConnectionString = strConexaoF
            myConexaoF.Open()
            MsgBox("Conectado ao Servidor e banco de dados!", MsgBoxStyle.Information, "Conexão OK...")
            resp = True
        Catch ex As Exception
            MsgBox("Sem acesso ao banco de dados. O sistema retornou: " & ex.Message & vbCrLf & vbCrLf & _
                   "Veja o menu Uso em Rede para mais detalhes.", MsgBoxStyle.Information, "Sem acesso...")
            resp = False
        Finally
            myConexaoF.Close()
        End Try

        Return resp
    End Function

End Class
