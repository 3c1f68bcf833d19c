Option Compare Text
Imports FirebirdSql.Data.FirebirdClient
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Text
Imports System.Security.Cryptography
Imports System.IO
Imports Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Net.NetworkInformation


''' <summary>
''' Every Public field here is program-wide state. The loaders refill the shared DataSets in place,
''' and the licence routines set the serial, installation-number and counter fields. The order of
''' calls therefore decides what later code sees.
''' </summary>
Module ModuloIgreja


    ''' <summary>
    ''' When True, ValidarSerial_Anual_Simplificado accepts only serials whose server/client flag is
    ''' "C". When False, both "S" and "C" pass.
    ''' </summary>
    Public versaoClient As Boolean = False
    ''' <summary>
    ''' strVersao is concatenated into passPhrase, so it is part of the TripleDES key material.
    ''' Changing it makes serialKey.txt content encrypted under the old value fail to decrypt, and
    ''' DescriptografarString then returns an empty string.
    ''' </summary>
    Public strVersao As String = "v.2 2022"

    ''' <summary>
    ''' Placeholder name used while no serial is accepted. Several validator failure paths also copy
    ''' it into strNumeroSerial.
    ''' </summary>
    Public strNomeEmpresaStandard As String = "e-Igreja - em Teste"
    Public strPrograma As String = "Teste"
    Public strProgramaNumero As String = "00"
    ''' <summary>
    ''' Expiry date parsed from the second '*'-separated field of the decrypted serial. When
    ''' Date.TryParse fails it receives Date.MinValue, which makes every later expiry comparison
    ''' fail.
    ''' </summary>
    Public diaExpira As Date

    ''' <summary>
    ''' Its UTF-8 bytes are hashed with MD5 to give the 16-byte TripleDES key. CriptografarString
    ''' and DescriptografarString both derive the key from it, so both must see the same value.
    ''' </summary>
    Public passPhrase As String = "srmn..." & strVersao
    ''' <summary>
    ''' Depending on the path, this holds the raw Base64 line, a hex-decoded "LC" serial, or a
    ''' placeholder or message written after a failure.
    ''' </summary>
    Public strNumeroSerial As String
    ''' <summary>
    ''' Set by the serial validators and read by Verificar_PermitirOperacao_*. True means the
    ''' licence is checked by date only; False means operations are counted against the click
    ''' allowance.
    ''' </summary>
    Public serialValido As Boolean
    ''' <summary>
    ''' Indexed by the two-digit program number in the serial's code field: "03" selects
    ''' LivroCaixaRF and "08" selects eIgreja. A number of 10 or more raises
    ''' IndexOutOfRangeException, which the validators catch.
    ''' </summary>
    Public arrPrograma() As String = {"Teste", "EstoqueCupom", "AgendaFiado", "LivroCaixaRF", "CadastroMax", "ApostaMax", "e-Recibo", "LivroCaixaME", "eIgreja", "sem uso"}
    ''' <summary>
    ''' Third character of the serial's code field. ValidarSerial_Anual_Simplificado accepts only
    ''' "S" or "C" here.
    ''' </summary>
    Public strServidorCliente As String
    Public rptPath As String
    ''' <summary>
    ''' Allowance of counted operations without a valid serial. A counter strictly greater than this
    ''' value blocks the operation. Failure paths set the counter to this value plus one to force
    ''' that blocked state.
    ''' </summary>
    Public cliquesPermitidos As Int32 = 50
    ''' <summary>
    ''' Text form of the click counter. It is loaded from and saved to newigr.dll (or older files)
    ''' and parsed with Int32.TryParse when checked.
    ''' </summary>
    Public strCliquesPermitidos As String
    '=======================================================
    Public strConfigFile As String = "igConfig.txt"
    ''' <summary>
    ''' Nine "key = value" lines assembled by Write_configTXT before they are written to
    ''' strConfigFile.
    ''' </summary>
    Private arrConfig() As String
    ''' <summary>
    ''' The fields marked startup are loaded from livrorfConfig.xml by Ler_livroRFConfigXML and
    ''' saved as text by Write_configTXT. The initial values here are what remains when neither file
    ''' supplies a value.
    ''' </summary>
    Public strEnderecoServer As String = String.Empty 'startup
    Public strMinMax As String = "Normal" 'startup
    Public xOrigem As Integer = 0 'startup
    Public yOrigem As Integer = 0 'startup
    Public wSize As Integer = 1020 'startup
    Public hSize As Integer = 730 'startup

    Public prnPrinter As String = "Fiscal" 'startup
    Public prnFonte As Integer = 6 'startup
    Public prnLarguraPapel As Integer = 80 'startup
    '=======================================================
    Public IdEventoSelecionado As Integer
    Public intIdItem As Integer
    Public intTempoCobertura As Integer
    Public dSetItem As New DataSet
    Public dSetUnidade As New DataSet
    Public dSetFornecedor As New DataSet
    Public dSetIVU_UmItem As New DataSet
    Public dSetMovimento As New DataSet
    Public dSetItemValorUnitario As New DataSet
    Public dSetEvento As New DataSet
    Public dSetParticipante As New DataSet

    Public strLucroBrutoVersao As String
    Public strMovimentoVersao As String
    Public strMovExcluidoVersao As String
    Public strEstoqueAnteriorVersao As String
    Public strItemValorUnitarioVersao As String = "ItemValorUnitario"
    Public strSumEntVersao As String
    Public strSumSaiVersao As String

    Public intIdMov As Integer
    Public strNomePessoa As String
    Public strCpfPessoa As String
    '====================================================================
    Public intLicenca As Integer = 0
    Public intAnoLivro As Integer
    Public strLivroVersao As String
    Public strEntradaSaidaVersao As String
    Public strSaldoVersao As String
    Public strSaldoAnteriorVersao As String


    Public sConnString As String
    Public myConexao As OleDbConnection
    Public objAdaptador As OleDbDataAdapter
    ''' <summary>
    ''' Firebird server connection string (ServerType=0) with pooling enabled. It ends in
    ''' "Database=", so a database path must be appended before it is used.
    ''' </summary>
    Public strConexaoServer_Original As String = "User=SYSDBA;Password=masterkey;Datasource=localhost;Port=3050;Dialect=3;Charset=NONE;Role=;Connection lifetime=15;Pooling=true;MinPoolSize=0;MaxPoolSize=50;Packet Size=8192;ServerType=0;Database="
    ''' <summary>
    ''' Built by DatabaseFirebird_Embedded. Preencher_dSetTipo, Preencher_dSetPessoa and
    ''' VerificarSeExisteCpf reassign it to myConexaoF before opening the connection.
    ''' </summary>
    Public strConexaoA As String
    Public strConexaoF As String
    Public myConexaoA As OleDbConnection
    ''' <summary>
    ''' One Firebird connection shared by every database method in this module. Each method opens it
    ''' and closes it in Finally, so the calls run one after another, never nested.
    ''' </summary>
    Public myConexaoF As New FbConnection

    Public objAdaptadorA As OleDbDataAdapter
    ''' <summary>
    ''' Shared adapter. Each fill method replaces its SelectCommand before calling Fill, so a
    ''' command set by one method does not carry over to the next.
    ''' </summary>
    Public objAdaptadorF As New FbDataAdapter

    Public dSetInventario As New DataSet
    Public dSetInventarioMov As New DataSet
    Public dSetOwner As New DataSet
    Public dSetPessoa As New DataSet
    Public dSetListagem As New DataSet

    Public dSetPessoa_Flow_E As New DataSet
    Public dSetPessoa_Flow_S As New DataSet
    Public dSetPessoa_Gerenciar As New DataSet
    Public dSetES_Gerenciar As New DataSet
    Public dSetMovimento_UmDizimista As New DataSet
    Public dSetTipo As New DataSet
    Public dSetSacado As New DataSet
    Public dSetEmitente As New DataSet
    Public dSetRecibo As New DataSet
    Public apenasInsHistorico As Boolean
    Public apenasInsPessoa As Boolean
    Public intIdPessoa As Integer
    Public intIdPessoa_paraRecibo As Integer
    Public intIdTipo As Integer

    Public dSetLivro As New DataSet
    Public dSetLivroMes As New DataSet
    Public dSetLivroAnterior As New DataSet
    Public dSetES As New DataSet
    Public dSetESAnterior As New DataSet
    Public dSetEntrada As New DataSet
    Public dSetSaida As New DataSet
    Public dSetHistorico As New DataSet
    Public dSetHistoricoE As New DataSet
    Public dSetHistoricoS As New DataSet
    Public dSetSumES As New DataSet
    Public dSetSaldo As New DataSet
    Public dSetSaldoAnterior As New DataSet
    Public dSetLastDay As New DataSet
    Public dSetResumoE As New DataSet
    Public dSetResumoS As New DataSet
    Public dSetRelatorio As New DataSet
    Public dSetRelatorio2 As New DataSet
    Public dSetRelatorio3 As New DataSet
    Public dSetDialog As New DataSet
    Public dSetConfig As New DataSet
    Public dSetAno As New DataSet
    Public dSetMes As New DataSet
    Public dSetDia As New DataSet
    Public dSetGenerator As New DataSet
    Public dSetTrigger As New DataSet
    Public dSetReciboEntrada As New DataSet
    Public dSetReciboSaida As New DataSet
    Public dSetTotais As New DataSet

    ''' <summary>
    ''' Days per month in a non-leap year, with index 0 for January; February is fixed at 28.
    ''' </summary>
    Public arrDiasDoMes As Integer() = {31, 28, 31, 30, 31, 30, 31, 31, 30, 31, 30, 31}
    ''' <summary>
    ''' Portuguese month names, with index 0 for January.
    ''' </summary>
    Public arrNomeMes() As String = {"Janeiro", "Fevereiro", "Março", "Abril", "Maio", "Junho", "Julho", "Agosto", "Setembro", "Outubro", "Novembro", "Dezembro"}
    ''' <summary>
    ''' Yearly "Saldo####" table names, normally filled by GetTablesLivro and sorted ascending.
    ''' GetLivroYYYYMaisRecenteComSaldo treats index 0 as the oldest year and the last index as the
    ''' newest.
    ''' </summary>
    Public arrLivroVersao As New ArrayList
    Public livroVazio As Boolean
    Public novaEntrada As Boolean
    Public novaSaida As Boolean
    Public anoValido As Boolean
    Public cliqueGridLivro As Boolean
    Public nonNumberEntered As Boolean
    Public refazerSaldos As Boolean
    Public limparLivro As Boolean
    Public saveMsg As Boolean
    Public existeGen As Boolean
    Public existeTrig As Boolean

    Public indexGridLivro As Integer
    Public intIdLivro As Long
    Public idLivroSaldoInicial As Long
    Public diaSelGridLivro As Date
    Public saldoSelecionado As Decimal
    Public SaldoAnteriorSel As Decimal
    Public decSaldoAnterior As Decimal
    Public dteDiaAnterior As Date
    Public intIdLastDay As Long
    Public indexAnoMultiLivro As Integer
    Public anoSelecionado As Integer
    Public mesSelecionado As Integer
    Public anoParaExcluir As Integer

    Public dteInicialLivro As Date
    Public dteFinalLivro As Date
    Public dblSaldoInicial As Double
    Public dblSaldoFinal As Double

    Public strNomeEmpresa As String
    Public strEndEmpresa As String
    Public strCnpjEmpresa As String
    Public strTelEmpresa As String
    Public strCidadeEmpresa As String

    ''' <summary>
    ''' Default company texts shown until the church's own details are registered.
    ''' </summary>
    Public strNomeEmpresaOriginal As String = "Igreja - menu Cadastrar/Igreja"
    Public strEndEmpresaOriginal As String = "Igreja-menu Cadastrar/Igreja"
    Public strCpfEmpresaOriginal As String = "999.999.999-99"
    '###############################################
    Public xOrigemOriginal As Integer = 0
    ''' <summary>
    ''' Default window geometry written into livrorfConfig.xml when Ler_livroRFConfigXML has to
    ''' rebuild that file.
    ''' </summary>
    Public yOrigemOriginal As Integer = 0
    Public wSizeOriginal As Integer = 1020
    Public hSizeOriginal As Integer = 730
    '###############################################


    Public strSaldoAnterior As String
    Public strSaldoFinalAnual As String

    Public reportIndex As Integer

    Public saldoAtual As Decimal
    Public saldoAnterior As Decimal

    ''' <summary>
    ''' The declared bound 2 gives three elements, indexes 0 to 2.
    ''' </summary>
    Public arrSenha(2) As Integer

    Public senhaMasterOk As Boolean
    ''' <summary>
    ''' Password that LerSenha2 returns whenever autor.dll is unreadable, empty or undecodable.
    ''' LerCriarSenha2 writes it when the file does not exist yet.
    ''' </summary>
    Public strSenhaMaster As String = "e-igrejamaster1"
    ''' <summary>
    ''' "LC"-prefixed fallback serial. VerificarAuthorDll writes it to author.dll when the stored
    ''' serial fails its prefix check or the file is missing.
    ''' </summary>
    Public strSerialStandard As String = "LC12345678"
    ''' <summary>
    ''' Six-digit fallback used when writing a freshly generated installation number to disk fails.
    ''' </summary>
    Public strNumInstalacaoStandard As String = "123456"
    Public strNumeroInstalacaoAuthor As String

    ''' <summary>
    ''' Six-digit installation number loaded or generated by the *thorDll and newigr readers.
    ''' VerificarAuthorDll compares its stored number against this one, so this must be set first.
    ''' </summary>
    Public strNumeroInstalacaoRFthor As String
    Public MsgCorrompido As String = "Operação NÃO realizada!" + vbCrLf + "O Serial de ativação parece corrompido ou inválido" + vbCrLf + "Por favor, veja no menu Serial/Obter Serial como proceder."

    ''' <summary>
    ''' Prefixed to the exception text when VerificarRFthorDll or VerificarRFXthorDll cannot write
    ''' its file.
    ''' </summary>
    Public MsgRFthor As String = "Erro ao configurar o programa (access denied-frmLoad-BU)."

    ''' <summary>
    ''' Prefixed to the exception text when a VerificarAuthorDll variant cannot write author.dll.
    ''' </summary>
    Public MsgAuthor As String = "Erro ao configurar o programa (access denied-frmLoad-AU)."

    Public MsgSerial As String = "Erro ao configurar o programa (access denied-Serial Input)."

    Public MsgAtualizado As String = "LivroCaixa atualizado com sucesso!"
    Public MsgLivro As String = "LivroCaixa..."
    ''' <summary>
    ''' Ten distinct two-character codes. CriptografarNumero replaces each decimal digit d with
    ''' arrCifra(d), and DescriptografarNumero looks each pair up to recover d. The entries must
    ''' therefore stay unique and exactly two characters long.
    ''' </summary>
    Public arrCifra() As String = {"3h", "f0", "E3", "f1", "fA", "EA", "3E", "0A", "1E", "E1"}
    ''' <summary>
    ''' Array bounds are inclusive, so arrRecibo holds 6 elements and arrParametros holds 11.
    ''' </summary>
    Public arrRecibo(5) As String
    Public arrParametros(10) As String

    Public anoAincluir As Integer
    Public razaoDetalhes As Boolean

    ''' <summary>
    ''' Checks that eigreja.fdb is in the application folder and, if so, points myConexaoF at it
    ''' with an embedded-server string (ServerType=1, pooling off). It does not open the connection.
    ''' When the file is missing it shows a critical message and returns False, leaving the
    ''' connection string unchanged.
    ''' </summary>
    Function DatabaseFirebird_Embedded() As Boolean
        Dim strAppPath As String = Application.StartupPath
        Dim strDatabasePath As String = strAppPath + "\eigreja.fdb"
        Dim fiDatabase As New FileInfo(strDatabasePath)
        If fiDatabase.Exists Then
            strConexaoF = "User=SYSDBA;Password=masterkey;Datasource=localhost;Port=3050;Dialect=3;Charset=NONE;Role=;Connection lifetime=15;Pooling=false;MinPoolSize=0;MaxPoolSize=50;Packet Size=8192;ServerType=1;Database="
            strConexaoF += Application.StartupPath + "/eigreja.fdb"
            myConexaoF.ConnectionString = strConexaoF
            Return True
        Else
            MsgBox("O Banco de dados -eigreja.fdb- Não foi localizado na pasta de instalação!" + vbCrLf + "Use o menu Banco de Dados/Restaurar para recuperar seus dados a partir de um backup válido." + vbCrLf + "Ou reinstale o programa.", MsgBoxStyle.Critical, "Banco de dados ausente...")
            Return False
        End If
    End Function

    ''' <summary>
    ''' Keeps a click counter in rfxthor.dll in the application folder, stored as one line of
    ''' hex-encoded ASCII. A missing file, a read error, or a line that does not decode to an
    ''' integer flags the file, which is then recreated holding "0". Returns False only when writing
    ''' that new file fails.
    ''' </summary>
    Function VerificarRFXthorDll() As Boolean
        Dim result = False
        Dim txtFile As String = Application.StartupPath
        txtFile += "\rfxthor.dll"
        Dim fiRFthor As New FileInfo(txtFile)
        If fiRFthor.Exists Then
            Try
                Dim srRfthor As New StreamReader(txtFile, Encoding.Default, False)
                Try
                    ' On an empty file ReadLine returns Nothing, and Len(Nothing) is 0. The decode
                    ' loop then yields an empty string and Int32.Parse throws, which marks the
                    ' file for rewriting.
                    strCliquesPermitidos = srRfthor.ReadLine   'número de cliques
                Catch ex As Exception
                    result = True
                End Try
                Try
                    'convertendo hex2asc
                    Dim ascString As String = String.Empty
                    Dim inda As Integer
                    ' Each pair of hex digits is one character code: "3035" decodes to "05". An
                    ' odd trailing digit is read as a one-digit hex value.
                    For inda = 1 To Len(strCliquesPermitidos) Step 2
                        ascString = ascString + Chr(CInt("&H" & Mid(strCliquesPermitidos, inda, 2)))
                    Next
                    strCliquesPermitidos = ascString
                    ' The parse only checks that the decoded text is numeric; strCliquesPermitidos
                    ' keeps the decoded text itself.
                    Dim numeroCliques As Integer = Int32.Parse(strCliquesPermitidos)
                Catch ex As Exception
                    result = True 'se diferente, entao seta instalação no 'Else excluir e criar txt.
                Finally
                    srRfthor.Close()
                End Try
            Catch ex As Exception
                result = True 'erro de leitura do arquivo txt. Então deleta e cria.
            End Try
        End If
        ' Reached for a missing file or any failure flagged above. FileMode.Create truncates an
        ' existing file.
        If Not fiRFthor.Exists Or result Then
            Dim fsStream As New FileStream(txtFile, FileMode.Create, FileAccess.Write)
            Dim swWriter As New StreamWriter(fsStream)

            strCliquesPermitidos = "0"

            Dim hexString As String = String.Empty
            Dim inda As Integer
            ' Asc gives the character code and Hex its hexadecimal text, so "0" becomes "30".
            ' Characters with codes below 16 would give a single digit and break the two-digit
            ' pairing the reader relies on.
            For inda = 1 To Len(strCliquesPermitidos)
                hexString = hexString + Hex(Asc(Mid(strCliquesPermitidos, inda, 1)))
            Next
            Try
                swWriter.WriteLine(hexString)
                swWriter.Close()
            Catch ex As Exception
                ' A write failure sets the counter one past cliquesPermitidos, so the unlicensed
                ' click allowance counts as exhausted.
                Dim x As Integer = Convert.ToInt32(cliquesPermitidos)
                strCliquesPermitidos = Convert.ToString(x + 1)
                MsgBox(MsgRFthor + "O sistema retornou: -VerificarRFxDl- " + ex.Message, MsgBoxStyle.Information, "Erro...")
                Return False
            Finally
                ' StreamWriter.Close also closes fsStream. Calling it again here after the Try
                ' already closed it has no further effect.
                swWriter.Close()
            End Try
        End If
        Return True
    End Function

    ''' <summary>
    ''' Loads the installation number from rfthor.dll in the application folder, stored as one
    ''' hex-encoded line. The value is accepted only if it decodes to six characters that
    ''' Int32.Parse accepts. Otherwise, or when the file is missing or unreadable, a new number is
    ''' generated from the clock and written back. The result is left in strNumeroInstalacaoRFthor
    ''' for the later checks.
    ''' </summary>
    Function VerificarRFthorDll() As Boolean
        Dim result = False
        Dim txtFile As String = Application.StartupPath
        txtFile += "\rfthor.dll"
        Dim fiRFthor As New FileInfo(txtFile)
        If fiRFthor.Exists Then
            Try
                Dim srRfthor As New StreamReader(txtFile, Encoding.Default, False)
                Try
                    strNumeroInstalacaoRFthor = srRfthor.ReadLine   'número de instalação

                    'convertendo hex2asc
                    Dim ascString As String = String.Empty
                    Dim inda As Integer
                    For inda = 1 To Len(strNumeroInstalacaoRFthor) Step 2
                        ascString = ascString + Chr(CInt("&H" & Mid(strNumeroInstalacaoRFthor, inda, 2)))
                    Next
                    strNumeroInstalacaoRFthor = ascString
                    ' A six-character value that is not numeric makes Int32.Parse throw, and the
                    ' Catch below turns that into a rewrite.
                    If strNumeroInstalacaoRFthor.Length = 6 Then
                        Dim numeroInstalacao As Integer = Int32.Parse(strNumeroInstalacaoRFthor) 'converte número de instalação em asc32
                    Else
                        result = True
                    End If
                Catch ex As Exception
                    result = True 'se diferente, entao seta instalação no 'Else excluir e criar txt.
                Finally
                    srRfthor.Close()
                End Try
            Catch ex As Exception
                result = True 'erro de leitura do arquivo txt. Então deleta e cria.
            End Try
        End If
        ' FileMode.Create replaces any existing content. The generated number below is therefore
        ' the only content once the write succeeds.
        If Not fiRFthor.Exists Or result Then
            Dim fsStream As New FileStream(txtFile, FileMode.Create, FileAccess.Write)
            Dim swWriter As New StreamWriter(fsStream)
            ' This value is overwritten a few lines below by the generated number.
            strNumeroInstalacaoRFthor = Now.ToString
            ' Generated number = two digits of Year+Second, then Month+Minute, then Day+Hour, each
            ' padded with "0#". For example, sums 2067, 33 and 25 give "673325". Month+Minute is
            ' at most 71 and Day+Hour at most 54, so the result always has six digits.
            Dim intx As Integer = Now.Day + Now.Hour
            Dim intm As Integer = Now.Month + Now.Minute
            Dim inty As Integer = Now.Year + Now.Second
            Dim strIntY As String = Convert.ToString(inty)
            ' Substring(2, 2) keeps the third and fourth digits of the four-digit sum, so 2067
            ' gives "67".
            strIntY = strIntY.Substring(2, 2)
            strNumeroInstalacaoRFthor = strIntY
            strNumeroInstalacaoRFthor += Format(intm, "0#")
            strNumeroInstalacaoRFthor += Format(intx, "0#")

            Dim hexString As String = String.Empty
            Dim inda As Integer
            For inda = 1 To Len(strNumeroInstalacaoRFthor)
                hexString = hexString + Hex(Asc(Mid(strNumeroInstalacaoRFthor, inda, 1)))
            Next

            Try
                swWriter.WriteLine(hexString)
                swWriter.Close()
            Catch ex As Exception
                strNumeroInstalacaoRFthor = strNumInstalacaoStandard
                MsgBox(MsgRFthor + "O sistema retornou: -VerifButhDl- " + ex.Message, MsgBoxStyle.Information, "Erro...")
                Return False
            Finally
                swWriter.Close()
            End Try
        End If
        Return True
    End Function

    ''' <summary>
    ''' Combined variant that keeps both the installation number and the click counter in RFthor.dll
    ''' under the user's ApplicationData folder, one hex-encoded line each. If either line fails to
    ''' decode, the file is rewritten with a newly generated number and a counter of "0".
    ''' </summary>
    Function exclOLD_VerificarRFthorDll() As Boolean
        Dim result = False
        Dim txtFile As String = System.IO.Path.GetFullPath(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData))
        txtFile += "\RFthor.dll"
        Dim fiRFthor As New FileInfo(txtFile)
        If fiRFthor.Exists Then
            Try
                Dim srRfthor As New StreamReader(txtFile, Encoding.Default, False)

                Try
                    strNumeroInstalacaoRFthor = srRfthor.ReadLine   'número de instalação
                    ' A missing second line leaves strCliquesPermitidos as Nothing. Its decode
                    ' then produces an empty string, Int32.Parse throws, and the file is
                    ' regenerated.
                    strCliquesPermitidos = srRfthor.ReadLine   'número de cliques
                    'convertendo hex2asc
                    Dim ascString As String = String.Empty
                    Dim inda As Integer
                    For inda = 1 To Len(strNumeroInstalacaoRFthor) Step 2
                        ascString = ascString + Chr(CInt("&H" & Mid(strNumeroInstalacaoRFthor, inda, 2)))
                    Next
                    strNumeroInstalacaoRFthor = ascString
                    If strNumeroInstalacaoRFthor.Length = 6 Then
                        Dim numeroInstalacao As Integer = Int32.Parse(strNumeroInstalacaoRFthor) 'converte número de instalação em asc32
                    Else
                        result = True
                    End If
                Catch ex As Exception
                    result = True 'se diferente, entao seta instalação no 'Else excluir e criar txt.
                Finally
                End Try

                Try
                    'convertendo hex2asc
                    Dim ascString As String = String.Empty
                    Dim inda As Integer
                    For inda = 1 To Len(strCliquesPermitidos) Step 2
                        ascString = ascString + Chr(CInt("&H" & Mid(strCliquesPermitidos, inda, 2)))
                    Next
                    strCliquesPermitidos = ascString
                    Dim numeroCliques As Integer = Int32.Parse(strCliquesPermitidos)
                Catch ex As Exception
                    result = True 'se diferente, entao seta instalação no 'Else excluir e criar txt.
                Finally
                    srRfthor.Close()
                End Try
            Catch ex As Exception
                result = True 'erro de leitura do arquivo txt. Então deleta e cria.
            End Try
        End If
        If Not fiRFthor.Exists Or result Then
            Dim fsStream As New FileStream(txtFile, FileMode.Create, FileAccess.Write)
            Dim swWriter As New StreamWriter(fsStream)
            strNumeroInstalacaoRFthor = Now.ToString
            Dim intx As Integer = Now.Day + Now.Hour
            Dim intm As Integer = Now.Month + Now.Minute
            Dim inty As Integer = Now.Year + Now.Second
            Dim strIntY As String = Convert.ToString(inty)
            strIntY = strIntY.Substring(2, 2)
            strNumeroInstalacaoRFthor = strIntY
            strNumeroInstalacaoRFthor += Format(intm, "0#")
            strNumeroInstalacaoRFthor += Format(intx, "0#")

            Dim hexString As String = String.Empty
            Dim inda As Integer
            For inda = 1 To Len(strNumeroInstalacaoRFthor)
                hexString = hexString + Hex(Asc(Mid(strNumeroInstalacaoRFthor, inda, 1)))
            Next

            strCliquesPermitidos = "0"

            Dim hexString2 As String = String.Empty
            Dim indb As Integer
            For indb = 1 To Len(strCliquesPermitidos)
                hexString2 = hexString2 + Hex(Asc(Mid(strCliquesPermitidos, indb, 1)))
            Next
            Try
                swWriter.WriteLine(hexString)
                swWriter.WriteLine(hexString2)
                swWriter.Close()
            Catch ex As Exception
                ' On a write failure both values fall back: the standard installation number, and
                ' a counter one past the allowance.
                strNumeroInstalacaoRFthor = strNumInstalacaoStandard
                Dim x As Integer = Convert.ToInt32(cliquesPermitidos)
                strCliquesPermitidos = Convert.ToString(x + 1)
                MsgBox(MsgRFthor + "O sistema retornou: " + ex.Message, MsgBoxStyle.Information, "Erro...")
                Return False
            Finally
                swWriter.Close()
            End Try
        End If
        Return True
    End Function

    ''' <summary>
    ''' Reads author.dll from the application folder: line one is the serial and line two the
    ''' installation number, both hex-encoded ASCII. The serial must decode to text starting with
    ''' "LC", and the number must be six numeric characters equal to strNumeroInstalacaoRFthor. A
    ''' failed check, missing file or read error rewrites the file, pairing the current serial with
    ''' the RFthor number, so VerificarRFthorDll must run first. Returns False only when that write
    ''' fails.
    ''' </summary>
    Function VerificarAuthorDll() As Boolean
        Dim result = False
        ' Presetting the standard serial means a missing file is recreated with strSerialStandard.
        strNumeroSerial = strSerialStandard
        Dim txtFile As String = Application.StartupPath
        txtFile += "\author.dll"
        Dim fiAuthor As New FileInfo(txtFile)
        If fiAuthor.Exists Then
            If fiAuthor.Exists Then
                Try
                    Dim srAuthor As New StreamReader(txtFile, Encoding.Default, False)
                    Try
                        strNumeroSerial = srAuthor.ReadLine
                        strNumeroInstalacaoAuthor = srAuthor.ReadLine
                        'convertendo hex2asc serial
                        Dim ascString As String = String.Empty
                        Dim inda As Integer
                        For inda = 1 To Len(strNumeroSerial) Step 2
                            ascString = ascString + Chr(CInt("&H" & Mid(strNumeroSerial, inda, 2)))
                        Next
                        strNumeroSerial = ascString

                        ' Like "LC*" ignores case under Option Compare Text. An accepted serial is
                        ' kept; a rejected one is replaced by the standard serial before the
                        ' rewrite.
                        If strNumeroSerial Like "LC*" Then

                        Else
                            'retorna para o serial
                            strNumeroSerial = strSerialStandard
                            result = True
                        End If
                        'convertendo hex2asc do Nro da Instalação
                        Dim ascString2 As String = String.Empty
                        Dim indb As Integer
                        For indb = 1 To Len(strNumeroInstalacaoAuthor) Step 2
                            ascString2 = ascString2 + Chr(CInt("&H" & Mid(strNumeroInstalacaoAuthor, indb, 2)))
                        Next
                        strNumeroInstalacaoAuthor = ascString2
                        If strNumeroInstalacaoAuthor.Length = 6 Then
                            Dim numeroInstalacao As Integer = Int32.Parse(strNumeroInstalacaoAuthor) 'converte em asc32
                            ' A different number means the file belongs to another installation.
                            ' The rewrite below binds the serial just read to the current RFthor
                            ' number.
                            If strNumeroInstalacaoAuthor <> strNumeroInstalacaoRFthor Then
                                result = True
                            End If
                        Else
                            result = True 'Error - strNumeroInstalacaoAuthor.Length<>6
                        End If
                    Catch ex As Exception
                        result = True 'se diferente, entao seta instalação no 'Else excluir e criar txt.
                    Finally
                        srAuthor.Close()
                    End Try
                Catch ex As Exception
                    result = True 'erro de leitura do arquivo txt. Então deleta e cria.
                End Try
            End If
        End If
        If Not fiAuthor.Exists Or result Then
            Dim fsStream As New FileStream(txtFile, FileMode.Create, FileAccess.Write)
            Dim swWriter As New StreamWriter(fsStream)
            ' The rewrite always stores strNumeroInstalacaoRFthor as line two, so after this
            ' method succeeds both files carry the same installation number.
            strNumeroInstalacaoAuthor = strNumeroInstalacaoRFthor

            Dim hexString As String = String.Empty
            Dim inda As Integer
            For inda = 1 To Len(strNumeroSerial)
                hexString = hexString + Hex(Asc(Mid(strNumeroSerial, inda, 1)))
            Next
            Dim hexString2 As String = String.Empty
            Dim indb As Integer
            For indb = 1 To Len(strNumeroInstalacaoAuthor)
                hexString2 = hexString2 + Hex(Asc(Mid(strNumeroInstalacaoAuthor, indb, 1)))
            Next

            Try
                swWriter.WriteLine(hexString)
                swWriter.WriteLine(hexString2)
            Catch ex As Exception
                strNumeroSerial = strSerialStandard
                strNumeroInstalacaoAuthor = strNumeroInstalacaoRFthor
                MsgBox(MsgAuthor + "O sistema retornou: " + ex.Message, MsgBoxStyle.Information, "Erro...")
                Return False
            Finally
                swWriter.Close()
            End Try
        End If
        Return True
    End Function

    ''' <summary>
    ''' Same reading, checks and rewrite rules as VerificarAuthorDll for author.dll in the
    ''' application folder.
    ''' </summary>
    Function VerificarAuthorDll_Old_set2015() As Boolean
        Dim result = False
        strNumeroSerial = strSerialStandard
        Dim txtFile As String = Application.StartupPath
        txtFile += "\author.dll"
        Dim fiAuthor As New FileInfo(txtFile)
        If fiAuthor.Exists Then
            If fiAuthor.Exists Then
                Try
                    Dim srAuthor As New StreamReader(txtFile, Encoding.Default, False)
                    Try
                        strNumeroSerial = srAuthor.ReadLine
                        strNumeroInstalacaoAuthor = srAuthor.ReadLine
                        'convertendo hex2asc serial
                        Dim ascString As String = String.Empty
                        Dim inda As Integer
                        For inda = 1 To Len(strNumeroSerial) Step 2
                            ascString = ascString + Chr(CInt("&H" & Mid(strNumeroSerial, inda, 2)))
                        Next
                        strNumeroSerial = ascString

                        If strNumeroSerial Like "LC*" Then

                        Else
                            'retorna para o serial
                            strNumeroSerial = strSerialStandard
                            result = True
                        End If
                        'convertendo hex2asc do Nro da Instalação
                        Dim ascString2 As String = String.Empty
                        Dim indb As Integer
                        For indb = 1 To Len(strNumeroInstalacaoAuthor) Step 2
                            ascString2 = ascString2 + Chr(CInt("&H" & Mid(strNumeroInstalacaoAuthor, indb, 2)))
                        Next
                        strNumeroInstalacaoAuthor = ascString2
                        If strNumeroInstalacaoAuthor.Length = 6 Then
                            Dim numeroInstalacao As Integer = Int32.Parse(strNumeroInstalacaoAuthor) 'converte em asc32
                            If strNumeroInstalacaoAuthor <> strNumeroInstalacaoRFthor Then
                                result = True
                            End If
                        Else
                            result = True 'Error - strNumeroInstalacaoAuthor.Length<>6
                        End If
                    Catch ex As Exception
                        result = True 'se diferente, entao seta instalação no 'Else excluir e criar txt.
                    Finally
                        srAuthor.Close()
                    End Try
                Catch ex As Exception
                    result = True 'erro de leitura do arquivo txt. Então deleta e cria.
                End Try
            End If
        End If
        If Not fiAuthor.Exists Or result Then
            Dim fsStream As New FileStream(txtFile, FileMode.Create, FileAccess.Write)
            Dim swWriter As New StreamWriter(fsStream)
            strNumeroInstalacaoAuthor = strNumeroInstalacaoRFthor

            Dim hexString As String = String.Empty
            Dim inda As Integer
            For inda = 1 To Len(strNumeroSerial)
                hexString = hexString + Hex(Asc(Mid(strNumeroSerial, inda, 1)))
            Next
            Dim hexString2 As String = String.Empty
            Dim indb As Integer
            For indb = 1 To Len(strNumeroInstalacaoAuthor)
                hexString2 = hexString2 + Hex(Asc(Mid(strNumeroInstalacaoAuthor, indb, 1)))
            Next

            Try
                swWriter.WriteLine(hexString)
                swWriter.WriteLine(hexString2)
            Catch ex As Exception
                strNumeroSerial = strSerialStandard
                strNumeroInstalacaoAuthor = strNumeroInstalacaoRFthor
                MsgBox(MsgAuthor + "O sistema retornou: " + ex.Message, MsgBoxStyle.Information, "Erro...")
                Return False
            Finally
                swWriter.Close()
            End Try
        End If
        Return True
    End Function

    ''' <summary>
    ''' Variant in which only the serial line is hex-encoded; the installation number on line two is
    ''' read and written as plain digits. This version does not preset strNumeroSerial, so a missing
    ''' file is rewritten with whatever that global already holds.
    ''' </summary>
    Function exclOLD_VerificarAuthorDll() As Boolean
        Dim result = False
        Dim txtFile As String = Application.StartupPath
        txtFile += "\author.dll"
        Dim fiAuthor As New FileInfo(txtFile)
        If fiAuthor.Exists Then
            If fiAuthor.Exists Then
                Try
                    Dim srAuthor As New StreamReader(txtFile, Encoding.Default, False)
                    Try
                        strNumeroSerial = srAuthor.ReadLine
                        strNumeroInstalacaoAuthor = srAuthor.ReadLine
                        'convertendo hex2asc serial
                        Dim ascString As String = String.Empty
                        Dim inda As Integer
                        For inda = 1 To Len(strNumeroSerial) Step 2
                            ascString = ascString + Chr(CInt("&H" & Mid(strNumeroSerial, inda, 2)))
                        Next
                        strNumeroSerial = ascString

                        If strNumeroSerial Like "LC*" Then

                        Else
                            'retorna para o serial
                            strNumeroSerial = strSerialStandard
                            result = True
                        End If

                        If strNumeroInstalacaoAuthor.Length = 6 Then
                            Dim numeroInstalacao As Integer = Int32.Parse(strNumeroInstalacaoAuthor) 'converte em asc32
                            If strNumeroInstalacaoAuthor <> strNumeroInstalacaoRFthor Then
                                result = True
                            End If
                        Else
                            result = True 'Error - strNumeroInstalacaoAuthor.Length<>6
                        End If
                    Catch ex As Exception
                        result = True 'se diferente, entao seta instalação no 'Else excluir e criar txt.
                    Finally
                        srAuthor.Close()
                    End Try
                Catch ex As Exception
                    result = True 'erro de leitura do arquivo txt. Então deleta e cria.
                End Try
            End If
        End If
        If Not fiAuthor.Exists Or result Then
            Dim fsStream As New FileStream(txtFile, FileMode.Create, FileAccess.Write)
            Dim swWriter As New StreamWriter(fsStream)
            strNumeroInstalacaoAuthor = strNumeroInstalacaoRFthor

            Dim hexString As String = String.Empty
            Dim inda As Integer
            For inda = 1 To Len(strNumeroSerial)
                hexString = hexString + Hex(Asc(Mid(strNumeroSerial, inda, 1)))
            Next

            Try
                swWriter.WriteLine(hexString)
                ' Line two is written undecoded, matching how this variant reads it back.
                swWriter.WriteLine(strNumeroInstalacaoAuthor)
            Catch ex As Exception
                strNumeroSerial = strSerialStandard
                strNumeroInstalacaoAuthor = strNumeroInstalacaoRFthor
                MsgBox(MsgAuthor + "O sistema retornou: " + ex.Message, MsgBoxStyle.Information, "Erro...")
                Return False
            Finally
                swWriter.Close()
            End Try
        End If
        Return True
    End Function

    ''' <summary>
    ''' Interprets strNumeroSerial in one of two layouts, chosen by its third character. With "X"
    ''' there, the remaining text is hex for an expiry value. Otherwise the serial must start with
    ''' "LC", and the hex after it, minus the fixed key, must be a multiple of the installation
    ''' number.
    ''' </summary>
    Function ValidaSerialLivroCaixaRF_semUso() As Boolean
        Dim aserial = strNumeroSerial
        Dim strKey = "&H73726D6E"
        ' Option Strict is off, so assigning a string with the "&H" prefix to a Long parses it as
        ' hexadecimal.
        Dim lngKey As Long = strKey

        ' Substring(2, 1) is the third character. A serial shorter than three characters throws
        ' ArgumentOutOfRangeException here.
        Dim resto6 As String = aserial.Substring(2, 1)
        If resto6 = "X" Then
            'constante de vencimento
            Dim asserial2 As String = aserial.Substring(3, aserial.Length - 3)
            asserial2 = "&H" & asserial2
            Dim lngVec As Long = asserial2

            'isola ano, mes e dia.

            lngVec = lngVec - lngKey
            Dim intdtLengh As Integer
            Dim strdt As String
            strdt = lngVec.ToString 'até dezembro de 2015 gerou: 8038040
            intdtLengh = strdt.Length
            Dim strano As String = strdt.Substring(intdtLengh - 4, 4)
            'mes
            strano = strdt.Substring(intdtLengh - 6, 2) + "/" + strano
            'dia
            If intdtLengh = 7 Then
                strano = strdt.Substring(0, 1) + "/" + strano
                strano = "0" + strano
            Else
                strano = strdt.Substring(0, 2) + "/" + strano
            End If
            Dim dtSerial As Date
            ' Date.TryParse uses the current culture's day/month order. If parsing fails, dtSerial
            ' stays Date.MinValue and the serial counts as expired.
            Date.TryParse(strano, dtSerial)
            If dtSerial.Date >= Now.Date Then
                Return True 'vence hoje ou depois.
            Else
                Return False 'já venceu
            End If
        Else
            Dim auxs2 As String = aserial.Substring(0, 2)
            If auxs2 <> "LC" Then Return False
            Dim intLen As Integer = aserial.Length
            Dim auxstr = aserial.Substring(2)
            Dim strVec = "&H" & auxstr
            Dim lngVec As Long
            ' A non-hex remainder makes the conversion throw. A fixed fallback value is then used
            ' and still goes through the divisibility test below.
            Try
                lngVec = strVec
            Catch ex As Exception
                lngVec = 12345678
            End Try
            'validando serial

            lngVec = lngVec - lngKey

            ' Int32.Parse throws for a non-numeric installation number, and a zero divisor makes
            ' Mod throw DivideByZeroException. Neither exception is caught in this method.
            Dim intMod As Integer = Int32.Parse(strNumeroInstalacaoRFthor)
            ' The serial passes only when there is no remainder. With installation number 123456,
            ' a key-adjusted value of 246912 passes and 246913 fails.
            Dim ModSerie = lngVec Mod intMod
            If ModSerie <> 0 Then
                Return False

            End If
            Return True
        End If
    End Function

    ''' <summary>
    ''' Same "LC" divisibility test as the second branch of ValidaSerialLivroCaixaRF_semUso, but
    ''' without a fallback. A non-hex serial therefore throws from the Long conversion.
    ''' </summary>
    Function exclOLD_ValidaKeyME_MegaMax() As Boolean

        Dim aserial = strNumeroSerial

        Dim auxs2 As String = aserial.Substring(0, 2)
        If auxs2 <> "LC" Then Return False
        Dim pcLen As Integer = aserial.Length
        Dim auxstr = aserial.Substring(2)
        Dim strVec = "&H" & auxstr
        Dim lngVec As Long = strVec
        Dim strKey = "&H73726D6E"
        Dim lngKey As Long = strKey
        lngVec = lngVec - lngKey
        Dim intMod As Integer = Int32.Parse(strNumeroInstalacaoRFthor)
        Dim ModSerie = lngVec Mod intMod
        If ModSerie <> 0 Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Removes every non-digit from strValor and appends Digito once, so ("4", "12.3") gives
    ''' "1234". PadRight to the current length plus one adds exactly one copy of Digito.
    ''' </summary>
    Function InsereDigito(ByVal Digito As Char, ByVal strValor As String) As String

        '   Variável temporária

        Dim strTemp As String = strValor
        Dim strResultado As String = RetiraFormatacao(strTemp)
        Dim Tamanho As Integer = strResultado.Length

        strResultado = strResultado.PadRight(Tamanho + 1, Digito)

        Return strResultado


    End Function

    ''' <summary>Switches a CPF/CNPJ box between the two masks, keeping the digits typed so far.</summary>
    Sub TrocarMascaraCpfCnpj(ByVal txt As MaskedTextBox, ByVal cpf As Boolean)
        ' With ExcludePromptAndLiterals, Text returns only the typed digits. They can then be
        ' re-entered under the new mask without its separators being read as input.
        txt.TextMaskFormat = MaskFormat.ExcludePromptAndLiterals
        Dim strTexto As String = txt.Text
        ' The CPF mask holds 11 digits and the CNPJ mask 14. IIf evaluates both strings but
        ' returns the CPF mask when cpf is True.
        txt.Mask = IIf(cpf, "000,000,000-00", "00,000,000/0000-00")
        ' Switching back to IncludePromptAndLiterals before assigning Text places the saved digits
        ' into the new mask's positions.
        txt.TextMaskFormat = MaskFormat.IncludePromptAndLiterals
        txt.Text = strTexto
    End Sub

    ''' <summary>
    ''' Keeps only the characters Int32.Parse accepts; for a single character that means the digits
    ''' 0 to 9. "123.456.789-00" gives "12345678900". Every other character throws inside the Try
    ''' and is skipped, and an empty input returns an empty string.
    ''' </summary>
    Function RetiraFormatacao(ByVal Valor As String) As String

        Dim strTemp As String = ""
        Dim ind As Integer

        For ind = 0 To Valor.Length - 1

            Dim c As Char = Convert.ToChar(Valor.Substring(ind, 1))

            Try
                Dim teste As Integer = Int32.Parse(c)
                strTemp = strTemp & c
            Catch ex As Exception

            End Try

        Next
        Return strTemp
    End Function

    ''' <summary>
    ''' Key code 13 is Enter. Sending "{TAB}" moves focus to the next control as a Tab press would.
    ''' The key variable passed ByRef is not changed.
    ''' </summary>
    Public Sub EnterKey(ByRef intTecla As Short)
        ' Se a tecla pressionada for ENTER então simula o tab --------------

        If intTecla = 13 Then
            System.Windows.Forms.SendKeys.Send("{TAB}")
        Else
        End If
    End Sub

    ''' <summary>
    ''' Runs the licence chain in order. VerificarRFthorDll sets the installation number, and
    ''' VerificarAuthorDll loads the serial and rebinds it to that number if needed. The "LC"
    ''' serial, minus the fixed key, must then divide evenly by that number. Any step failing
    ''' returns False.
    ''' </summary>
    Function ValidaKeyMEOLD() As Boolean 'LivroCaixaRF 2014
        Dim RF As Boolean = VerificarRFthorDll()
        If RF = False Then
            Return False
        End If
        Dim aut As Boolean = VerificarAuthorDll()
        If aut = False Then
            Return False
        End If
        If strNumeroInstalacaoAuthor <> strNumeroInstalacaoRFthor Then
            Return False
        End If

        Dim aserial = strNumeroSerial

        Dim auxs2 As String = aserial.Substring(0, 2)
        If auxs2 <> "LC" Then Return False
        Dim pcLen As Integer = aserial.Length
        Dim auxstr = aserial.Substring(2)
        Dim strVec = "&H" & auxstr
        Dim lngVec As Long = strVec
        Dim strKey = "&H73726D6E"
        Dim lngKey As Long = strKey
        lngVec = lngVec - lngKey
        Dim intMod As Integer = Int32.Parse(strNumeroInstalacaoRFthor)
        Dim ModSerie = lngVec Mod intMod
        If ModSerie <> 0 Then
            Return False
        End If
        Return True

    End Function

    ''' <summary>
    ''' Loads every row of the current year's book (strLivroVersao) that has an entrada or saida,
    ''' ordered by day, into dSetSumES. The first and last rows give the date range, returned as
    ''' {day, month, year, day, month, year} and also stored in dteInicialLivro and dteFinalLivro.
    ''' Their balance goes to dblSaldoInicial and dblSaldoFinal. All six entries stay 0 when the
    ''' query fails or finds no rows.
    ''' </summary>
    Function GetDiaMovimentoInicialFinal() As Array
        Dim arrDtMov(5) As Integer
        arrDtMov.SetValue(0, 0) 'day inical
        arrDtMov.SetValue(0, 1) 'month inicial
        arrDtMov.SetValue(0, 2) 'year inicial
        arrDtMov.SetValue(0, 3) 'day final
        arrDtMov.SetValue(0, 4) 'month final
        arrDtMov.SetValue(0, 5) 'year final

        'ao fechar este form ou salvar alguma coisa no livro, apaga o dSetSumES
        If dSetSumES.Tables.Count > 0 Then dSetSumES.Tables.Clear()

        dblSaldoInicial = 0
        dblSaldoFinal = 0
        Try
            myConexaoF.Open()
            Dim strDtMovInicialFinal As String = String.Empty
            strDtMovInicialFinal = "SELECT * FROM "
            strDtMovInicialFinal += strLivroVersao
            strDtMovInicialFinal += " WHERE entrada>0 OR saida>0 ORDER BY Dia"
            Dim CmdDtMov As New FbCommand(strDtMovInicialFinal, myConexaoF)
            objAdaptadorF.SelectCommand = CmdDtMov
            objAdaptadorF.Fill(dSetSumES, "sumES")
        Catch ex As Exception
            ' The Finally still closes the connection before this early return.
            Return arrDtMov
        Finally
            myConexaoF.Close()
        End Try

        If dSetSumES.Tables(0).Rows.Count <= 0 Then
            Return arrDtMov
        Else
            Dim intUltimo As Integer = dSetSumES.Tables(0).Rows.Count
            ' Columns are read by position: 0 is the row id, 1 the day and 5 the balance. Changing
            ' the table's column order changes what is read here.
            idLivroSaldoInicial = dSetSumES.Tables(0).Rows(0).Item(0)
            Try
                ' A NULL balance makes the Double conversion throw. The message is shown, but the
                ' dates are still read and returned.
                dblSaldoInicial = dSetSumES.Tables(0).Rows(0).Item(5)
                dblSaldoFinal = dSetSumES.Tables(0).Rows(intUltimo - 1).Item(5)
            Catch ex As Exception
                MsgBox("Banco de dados com problemas. Use o menu Refazer Livro para corrigir falhas ou Restaure um backup válido.", MsgBoxStyle.Information, "Banco de dados com problemas...")
            End Try
            dteInicialLivro = dSetSumES.Tables(0).Rows(0).Item(1)
            dteFinalLivro = dSetSumES.Tables(0).Rows(intUltimo - 1).Item(1)
            Dim intDayInicial = Convert.ToInt32(dteInicialLivro.Day)
            Dim intMesInicial = Convert.ToInt32(dteInicialLivro.Month)
            Dim intYearInicial = Convert.ToInt32(dteInicialLivro.Year)
            Dim intDayFinal = Convert.ToInt32(dteFinalLivro.Day)
            Dim intMesFinal = Convert.ToInt32(dteFinalLivro.Month)
            Dim intYearFinal = Convert.ToInt32(dteFinalLivro.Year)
            arrDtMov.SetValue(intDayInicial, 0) 'day inical
            arrDtMov.SetValue(intMesInicial, 1) 'month inicial
            arrDtMov.SetValue(intYearInicial, 2) 'year inicial
            arrDtMov.SetValue(intDayFinal, 3) 'day final
            arrDtMov.SetValue(intMesFinal, 4) 'month final
            arrDtMov.SetValue(intYearFinal, 5) 'year final
            Return arrDtMov
        End If
    End Function

    ''' <summary>
    ''' If autor.dll is missing, creates it holding a fixed default password in hex-encoded ASCII
    ''' and returns that password in plain text, even when the write fails. If the file exists,
    ''' returns what LerSenha2 reads from it.
    ''' </summary>
    Function VerificarSenhaExiste() As String
        Dim txtFile As String = Application.StartupPath
        txtFile += "\autor.dll"
        Dim fiAuthor As New FileInfo(txtFile)
        If Not fiAuthor.Exists Then
            Dim fsStream As New FileStream(txtFile, FileMode.Create, FileAccess.Write)
            Dim swWriter As New StreamWriter(fsStream)

            Try
                'convertendo asc2hex
                Dim asserial = "livrocaixamaster1"

                Dim hexString As String = String.Empty
                Dim inda As Integer
                For inda = 1 To Len(asserial)
                    hexString = hexString + Hex(Asc(Mid(asserial, inda, 1)))
                Next

                swWriter.WriteLine(hexString)
                Return "livrocaixamaster1"

            Catch ex As Exception
                Return "livrocaixamaster1"


            Finally
                swWriter.Close()

            End Try

        Else
            Dim KeyText As String = LerSenha2()
            Return KeyText

        End If

    End Function

    ''' <summary>
    ''' Hex-decodes the first line of autor.dll and returns it. If the file cannot be opened it
    ''' returns strSenhaMaster. If decoding throws it deletes the file (ignoring delete errors) and
    ''' also returns strSenhaMaster.
    ''' </summary>
    Function LerSenha_OLD() As String

        Dim txtFile As String = Application.StartupPath
        txtFile += "\autor.dll"
        Dim fiAuthor As New FileInfo(txtFile)
        Dim encString As String = ""
        Dim arquivoDefeito As Boolean
        Try
            Dim srAuthor As New StreamReader(txtFile, Encoding.Default, False)
            Dim serial As String = ""
            Try
                'convertendo hex2asc serial
                serial = srAuthor.ReadLine
                serial = Trim(serial)

                Dim ascString As String = String.Empty
                Dim inda As Integer
                For inda = 1 To Len(serial) Step 2
                    ascString = ascString + Chr(CInt("&H" & Mid(serial, inda, 2)))
                Next
                encString = ascString
                Return encString
            Catch ex As Exception
                arquivoDefeito = True
            Finally
                srAuthor.Close()
            End Try

        Catch ex As Exception
            Return strSenhaMaster 'Senha Master Original
        End Try
        If arquivoDefeito Then
            Try
                My.Computer.FileSystem.DeleteFile(txtFile)
            Catch ex As Exception

            End Try
        End If
        Return strSenhaMaster 'senha master original

    End Function

    ''' <summary>
    ''' Accepts a password whose trimmed length is 6 to 17 characters inclusive; otherwise it shows
    ''' a message and returns False. For example, "  abc12 " trims to 5 characters and is rejected.
    ''' </summary>
    Function CriticarSenha(ByVal senha As String) As Boolean
        Dim intLen As Integer = Trim(senha).Length

        If intLen > 17 Or intLen < 6 Then
            MsgBox("A senha deve ter de 6 a 17 caracteres.", MsgBoxStyle.Information, "Senha inválida...")
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Produces the same hex-of-character-codes form that autor.dll stores, so a typed password can
    ''' be compared with the file line as text. "abc" gives "616263".
    ''' </summary>
    Function CodificarSenha(ByVal senha As String) As String
        'convertendo asc2hex
        Dim txtEnc As String = String.Empty
        Dim inda As Integer
        For inda = 1 To senha.Length
            txtEnc = txtEnc + Hex(Asc(Mid(senha, inda, 1)))
        Next
        Return txtEnc
    End Function

    ''' <summary>
    ''' Compares hexSenha, which must already be encoded by CodificarSenha, with the trimmed first
    ''' line of autor.dll. Under Option Compare Text the comparison ignores case. A mismatch shows a
    ''' message; a missing or unreadable file returns False silently.
    ''' </summary>
    Function ValidaSenha_OLD(ByRef hexSenha As String) As Boolean
        Dim txtFile As String = Application.StartupPath
        txtFile += "\autor.dll"
        Dim fiAuthor As New FileInfo(txtFile)
        If Not fiAuthor.Exists Then
            Return False
        End If
        Dim encString As String = String.Empty
        Try
            Dim srAuthor As New StreamReader(txtFile, Encoding.Default, False)
            Try
                encString = srAuthor.ReadLine
                encString = Trim(encString)
                If encString = hexSenha Then
                    Return True
                Else
                    MsgBox("Senha inválida.", MsgBoxStyle.Information, "Senha...")
                    Return False
                End If
            Catch ex As Exception
                Return False
            Finally
                srAuthor.Close()
            End Try
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Reloads dSetSaldo from the balance table named in strSaldoVersao, ordered by day, into table
    ''' "saldoLivro". On a query error it shows a critical message and returns False, leaving
    ''' dSetSaldo without tables.
    ''' </summary>
    Function PreencherDSetSaldo() As Boolean

        ' Clearing first keeps Fill from adding rows to a table left over from another year.
        If dSetSaldo.Tables.Count > 0 Then dSetSaldo.Tables.Clear()

        Try
            myConexaoF.Open()
            Dim strPeriodo As String = String.Empty
            strPeriodo = "SELECT * FROM "
            strPeriodo += strSaldoVersao
            strPeriodo += " ORDER BY DiaSaldoAtual"
            Dim CmdSaldo As New FbCommand(strPeriodo, myConexaoF)
            objAdaptadorF.SelectCommand = CmdSaldo
            objAdaptadorF.Fill(dSetSaldo, "saldoLivro")
        Catch ex As Exception
            MsgBox("Banco de dados com problemas. Negado acesso." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO ao acessar banco de dados")
            Return False
        Finally
            myConexaoF.Close()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Creates the yearly movement table EntradaSaida&lt;ano&gt; with its primary key, plus
    ''' generator GEN_ and a before-insert trigger TRI_ that fill IdES when an insert leaves it null
    ''' or zero. For ano 2030 the objects are EntradaSaida2030, PK_IDES2030, GEN_EntradaSaida2030
    ''' and TRI_EntradaSaida2030. All statements run in one transaction; any failure, such as an
    ''' existing table, rolls everything back and returns False.
    ''' </summary>
    Function CriarTableEntradaSaidaFB(ByVal ano As Integer) As Boolean
        Dim strAno = Convert.ToString(ano)
        Dim strSQL As String
        Dim strGEN As String
        Dim strTRI As String
        Dim strNomeTableES As String = "EntradaSaida" + strAno
        ' Sets existeGen and existeTrig from the names cached by
        ' PreencherdSetGenerator_dSetTrigger, so that cache must be current. Otherwise an existing
        ' generator or trigger is created again, that statement fails, and the whole transaction
        ' rolls back.
        ExisteGenTrig_2(strNomeTableES)
        strSQL = String.Empty
        strSQL = "CREATE TABLE "
        strSQL += strNomeTableES
        strSQL += " (IDES integer NOT NULL,  IDSALDO integer NOT NULL,  HISTORICOES varchar(50),  HISTORICOCOMPLEMENTAR varchar(255),  VALORES numeric(15,2),  ES char(1), IDPESSOA integer, IDHISTORICO integer, QUANTIDADE integer,  CONSTRAINT "
        strSQL = strSQL + " PK_IDES" + strAno
        strSQL += " PRIMARY KEY (IDES));"

        Dim CmdSQL As New FbCommand(strSQL, myConexaoF)
        strGEN = String.Empty
        strGEN = "CREATE GENERATOR GEN_"
        strGEN += strNomeTableES

        Dim CmdGEN As New FbCommand(strGEN, myConexaoF)
        strTRI = String.Empty
        strTRI = "CREATE TRIGGER TRI_"
        strTRI += strNomeTableES
        strTRI += " FOR "
        strTRI += strNomeTableES
        strTRI += " ACTIVE BEFORE INSERT POSITION 0 AS "
        strTRI += " BEGIN "
        strTRI += "  If ((New.IdES Is null) Or (New.IdES = 0)) Then "
        strTRI += " begin "
        strTRI += " New.IdES = gen_id( "
        strTRI += " GEN_"
        strTRI += strNomeTableES
        strTRI += ", 1 ); "
        strTRI += " End End"

        Dim CmdTRI As New FbCommand(strTRI, myConexaoF)

        ' Open and BeginTransaction are outside the Try, so a connection failure propagates to the
        ' caller instead of returning False.
        myConexaoF.Open()
        Dim tr As FbTransaction = myConexaoF.BeginTransaction()
        CmdSQL.Transaction = tr
        CmdGEN.Transaction = tr
        CmdTRI.Transaction = tr

        Try
            CmdSQL.ExecuteNonQuery()
            ' When the generator already exists it is not recreated, so the new table's ids
            ' continue from that generator's current value.
            If Not existeGen Then CmdGEN.ExecuteNonQuery()
            If Not existeTrig Then CmdTRI.ExecuteNonQuery()
            tr.Commit()
        Catch ex As Exception
            tr.Rollback()
            Return False
        Finally
            myConexaoF.Close()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Same pattern as CriarTableEntradaSaidaFB for SaldoAnterior&lt;ano&gt; (id, day and balance),
    ''' with key PK_IDSALDOANTERIOR&lt;ano&gt; and a trigger that fills IdSaldoAnterior.
    ''' </summary>
    Function CriarTableSaldoAnteriorFB(ByVal ano As Integer) As Boolean
        Dim strAno = Convert.ToString(ano)
        Dim strSQL As String
        Dim strGEN As String
        Dim strTRI As String
        Dim strNomeTableES As String = "SaldoAnterior" + strAno
        ExisteGenTrig_2(strNomeTableES)
        strSQL = String.Empty
        strSQL = "CREATE TABLE "
        strSQL += strNomeTableES
        strSQL += " (IDSALDOANTERIOR integer NOT NULL, DIASALDOANTERIOR date, SALDOANTERIOR numeric(15,2),  CONSTRAINT "
        strSQL = strSQL + " PK_IDSALDOANTERIOR" + strAno
        strSQL += " PRIMARY KEY (IDSALDOANTERIOR));"

        Dim CmdSQL As New FbCommand(strSQL, myConexaoF)
        strGEN = String.Empty
        strGEN = "CREATE GENERATOR GEN_"
        strGEN += strNomeTableES

        Dim CmdGEN As New FbCommand(strGEN, myConexaoF)
        strTRI = String.Empty
        strTRI = "CREATE TRIGGER TRI_"
        strTRI += strNomeTableES
        strTRI += " FOR "
        strTRI += strNomeTableES
        strTRI += " ACTIVE BEFORE INSERT POSITION 0 AS "
        strTRI += " BEGIN "
        strTRI += "  If ((New.IdSaldoAnterior Is null) Or (New.IdSaldoAnterior = 0)) Then "
        strTRI += " begin "
        strTRI += " New.IdSaldoAnterior = gen_id( "
        strTRI += " GEN_"
        strTRI += strNomeTableES
        strTRI += ", 1 ); "
        strTRI += " End End"

        Dim CmdTRI As New FbCommand(strTRI, myConexaoF)

        myConexaoF.Open()
        Dim tr As FbTransaction = myConexaoF.BeginTransaction()
        CmdSQL.Transaction = tr
        CmdGEN.Transaction = tr
        CmdTRI.Transaction = tr

        Try
            CmdSQL.ExecuteNonQuery()
            If Not existeGen Then CmdGEN.ExecuteNonQuery()
            If Not existeTrig Then CmdTRI.ExecuteNonQuery()
            tr.Commit()
        Catch ex As Exception
            tr.Rollback()
            Return False
        Finally
            myConexaoF.Close()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Same pattern for Saldo&lt;ano&gt; (id, day, balance and a 25-character history) with key
    ''' PK_IDSALDO&lt;ano&gt;. GetTablesLivro later finds these tables through the "Saldo####" name
    ''' pattern.
    ''' </summary>
    Function CriarTableSaldoFB(ByVal ano As Integer) As Boolean
        Dim strAno = Convert.ToString(ano)
        Dim strSQL As String
        Dim strGEN As String
        Dim strTRI As String
        Dim strNomeTableSaldo As String = "Saldo" + strAno
        ExisteGenTrig_2(strNomeTableSaldo)
        strSQL = String.Empty
        strSQL = "CREATE TABLE "
        strSQL += strNomeTableSaldo
        strSQL += " (IDSALDO integer NOT NULL, DIASALDOATUAL date, SALDOATUAL numeric(15,2), HISTORICO varchar(25),  CONSTRAINT "
        strSQL = strSQL + " PK_IDSALDO" + strAno
        strSQL += " PRIMARY KEY (IDSALDO));"

        Dim CmdSQL As New FbCommand(strSQL, myConexaoF)
        strGEN = String.Empty
        strGEN = "CREATE GENERATOR GEN_"
        strGEN += strNomeTableSaldo

        Dim CmdGEN As New FbCommand(strGEN, myConexaoF)
        strTRI = String.Empty
        strTRI = "CREATE TRIGGER TRI_"
        strTRI += strNomeTableSaldo
        strTRI += " FOR "
        strTRI += strNomeTableSaldo
        strTRI += " ACTIVE BEFORE INSERT POSITION 0 AS "
        strTRI += " BEGIN "
        strTRI += "  If ((New.IdSaldo Is null) Or (New.IdSaldo = 0)) Then "
        strTRI += " begin "
        strTRI += " New.IdSaldo = gen_id( "
        strTRI += " GEN_"
        strTRI += strNomeTableSaldo
        strTRI += ", 1 ); "
        strTRI += " End End"

        Dim CmdTRI As New FbCommand(strTRI, myConexaoF)

        myConexaoF.Open()
        Dim tr As FbTransaction = myConexaoF.BeginTransaction()
        CmdSQL.Transaction = tr
        CmdGEN.Transaction = tr
        CmdTRI.Transaction = tr

        Try
            CmdSQL.ExecuteNonQuery()
            If Not existeGen Then CmdGEN.ExecuteNonQuery()
            If Not existeTrig Then CmdTRI.ExecuteNonQuery()
            tr.Commit()
        Catch ex As Exception
            tr.Rollback()
            Return False
        Finally
            myConexaoF.Close()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Earlier form of ExisteGenTrig_2. It returns early only when neither cache has a table;
    ''' otherwise it scans Tables(0) of both datasets.
    ''' </summary>
    Sub ExisteGenTrigOLD(ByVal nomeTabela As String)
        existeGen = False
        existeTrig = False
        If dSetGenerator.Tables.Count > 0 Then
        ElseIf dSetTrigger.Tables.Count > 0 Then
        Else
            Exit Sub
        End If
        If Not existeGen Then
            For intGEN As Integer = 0 To dSetGenerator.Tables(0).Rows.Count - 1
                Dim stgGen As String = Trim(Convert.ToString(dSetGenerator.Tables(0).Rows(intGEN).Item(0)))
                If stgGen = "GEN_" + nomeTabela Then
                    existeGen = True
                    Exit For
                End If
            Next
        End If
        If Not existeTrig Then
            For intTRI As Integer = 0 To dSetTrigger.Tables(0).Rows.Count - 1
                Dim stgTrig As String = Trim(Convert.ToString(dSetTrigger.Tables(0).Rows(intTRI).Item(0)))
                If stgTrig = "TRI_" + nomeTabela Then
                    existeTrig = True
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Resets both flags, then sets each to True if the cache holds "GEN_" or "TRI_" plus
    ''' nomeTabela. Names are trimmed because Firebird's system name columns are space-padded.
    ''' Option Compare Text makes the match case-insensitive, so a stored "GEN_SALDO2030" matches
    ''' "GEN_Saldo2030". With an empty cache both flags stay False.
    ''' </summary>
    Sub ExisteGenTrig_2(ByVal nomeTabela As String)
        existeGen = False
        existeTrig = False
        If dSetGenerator.Tables.Count > 0 Then
            For intGEN As Integer = 0 To dSetGenerator.Tables(0).Rows.Count - 1
                Dim stgGen As String = Trim(Convert.ToString(dSetGenerator.Tables(0).Rows(intGEN).Item(0)))
                If stgGen = "GEN_" + nomeTabela Then
                    existeGen = True
                    Exit For
                End If
            Next
        End If
        If dSetTrigger.Tables.Count > 0 Then
            For intTRI As Integer = 0 To dSetTrigger.Tables(0).Rows.Count - 1
                Dim stgTrig As String = Trim(Convert.ToString(dSetTrigger.Tables(0).Rows(intTRI).Item(0)))
                If stgTrig = "TRI_" + nomeTabela Then
                    existeTrig = True
                    Exit For
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Refreshes the caches that ExisteGenTrig_2 scans: non-system generator names go into
    ''' dSetGenerator, and full rows of non-system triggers go into dSetTrigger, whose first column
    ''' is compared as the name. Query errors are swallowed and leave that cache empty. The Criar*
    ''' methods then try to create the object even if it exists.
    ''' </summary>
    Sub PreencherdSetGenerator_dSetTrigger()
        If dSetGenerator.Tables.Count > 0 Then dSetGenerator.Tables.Clear()
        If dSetTrigger.Tables.Count > 0 Then dSetTrigger.Tables.Clear()
        Dim strGEN As String = String.Empty
        strGEN = "SELECT RDB$GENERATOR_NAME FROM RDB$GENERATORS WHERE RDB$SYSTEM_FLAG=0"
        Try
            myConexaoF.Open()
            Dim CmdGEN As New FbCommand(strGEN, myConexaoF)
            objAdaptadorF.SelectCommand = CmdGEN
            objAdaptadorF.Fill(dSetGenerator, "generator")
            If dSetGenerator.Tables.Count > 0 Then
            End If
        Catch ex As Exception

        Finally
            myConexaoF.Close()
        End Try
        Dim strTRI As String = String.Empty
        strTRI = "SELECT * FROM RDB$TRIGGERS WHERE RDB$SYSTEM_FLAG=0"
        Try
            myConexaoF.Open()
            Dim CmdTRI As New FbCommand(strTRI, myConexaoF)
            objAdaptadorF.SelectCommand = CmdTRI
            objAdaptadorF.Fill(dSetTrigger, "trigger")
            If dSetTrigger.Tables.Count > 0 Then
            End If
        Catch ex As Exception

        Finally
            myConexaoF.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Inserts one row into the given SaldoAnterior table from dteDiaAnterior and decSaldoAnterior,
    ''' which the caller sets beforehand; the row id comes from the table's trigger. The table name
    ''' is concatenated into the SQL text, and errors are shown but not rethrown.
    ''' </summary>
    Sub InsertLinha_table_SaldoAnterior(ByVal tabela As String)


        Dim strInsert As String = "INSERT INTO "
        strInsert += tabela
        strInsert += " (DiaSaldoAnterior, SaldoAnterior ) VALUES (@Dia, @Saldo)"

        Dim cmdInsert As New FbCommand(strInsert, myConexaoF)

        cmdInsert.Parameters.Add("@Dia", FbDbType.Date).Value = dteDiaAnterior
        Dim dblSaldoAnterior As Double = Convert.ToDouble(decSaldoAnterior)
        ' The middle branch runs only when decSaldoAnterior is not exactly 1 but converts to the
        ' Double 1.0, as a Decimal with more digits than a Double keeps would. In that case NULL
        ' is stored. Every other value, 1 included, is stored as the Decimal.
        If decSaldoAnterior = 1 Then
            cmdInsert.Parameters.Add("@Saldo", FbDbType.Numeric).Value = 1D
        ElseIf dblSaldoAnterior = 1 Then
            cmdInsert.Parameters.Add("@Saldo", FbDbType.Numeric).Value = DBNull.Value
        Else
            cmdInsert.Parameters.Add("@Saldo", FbDbType.Numeric).Value = decSaldoAnterior
        End If

        Try
            myConexaoF.Open()
            Dim r As Integer = 0
            r = cmdInsert.ExecuteNonQuery

        Catch ex As Exception
            MsgBox("ERRO ao gravar o saldo anterior. O sistema retornou: " & vbCrLf & ex.Message, MsgBoxStyle.Information, "Erro...")
        Finally
            myConexaoF.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the password stored in autor.dll by hex-decoding its trimmed first line. It returns
    ''' strSenhaMaster instead when the file cannot be opened, when the line is empty (Trim turns a
    ''' missing line into ""), or when decoding throws. In the last case the file is also deleted,
    ''' so LerCriarSenha2 recreates it later.
    ''' </summary>
    Function LerSenha2() As String
        'modo2
        Dim txtFile As String = Application.StartupPath
        txtFile += "\autor.dll"
        Dim fiAuthor As New FileInfo(txtFile)
        Dim EncString As String = ""
        Dim arquivoDefeito As Boolean
        Try
            Dim srAuthor As New StreamReader(txtFile, Encoding.Default, False)
            Dim serial As String = ""
            Try
                'convertendo hex2asc serial
                serial = srAuthor.ReadLine
                serial = Trim(serial)
                If serial = String.Empty Then Return strSenhaMaster

                Dim ascString As String = String.Empty
                Dim inda As Integer
                For inda = 1 To Len(serial) Step 2
                    ascString = ascString + Chr(CInt("&H" & Mid(serial, inda, 2)))
                Next
                EncString = ascString
                Return EncString
            Catch ex As Exception
                arquivoDefeito = True
            Finally
                srAuthor.Close()
            End Try
        Catch ex As Exception
            Return strSenhaMaster 'Senha Master Original
        End Try
        If arquivoDefeito Then
            Try
                My.Computer.FileSystem.DeleteFile(txtFile)
            Catch ex As Exception

            End Try
        End If
        Return strSenhaMaster 'senha master original
    End Function

    ''' <summary>
    ''' Compares the caller's hex text (CodificarSenha output) with the trimmed first line of
    ''' autor.dll; the match ignores case under Option Compare Text. A mismatch shows "Senha
    ''' inválida". A missing or unreadable file returns False without a message.
    ''' </summary>
    Function ValidaSenha2(ByRef hexSenha As String) As Boolean
        Dim txtFile As String = Application.StartupPath
        txtFile += "\autor.dll"
        Dim fiAuthor As New FileInfo(txtFile)
        If Not fiAuthor.Exists Then
            Return False
        End If
        Dim encString As String = String.Empty
        Try
            Dim srAuthor As New StreamReader(txtFile, Encoding.Default, False)
            Try
                encString = srAuthor.ReadLine
                encString = Trim(encString)
                If encString = hexSenha Then
                    Return True
                Else
                    MsgBox("Senha inválida.", MsgBoxStyle.Information, "Senha...")
                    Return False
                End If
            Catch ex As Exception
                Return False
            Finally
                srAuthor.Close()
            End Try
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the current password. A missing autor.dll is created holding strSenhaMaster, which
    ''' is returned even if CriarArquivoSenha2 reports a failed write. An existing file is read
    ''' through LerSenha2.
    ''' </summary>
    Function LerCriarSenha2() As String
        'modo2
        Dim txtFile As String = Application.StartupPath
        txtFile += "\autor.dll"
        Dim fiAuthor As New FileInfo(txtFile)

        Dim senhaLocal As String = String.Empty

        If Not fiAuthor.Exists Then
            'criar arquivo.dll com a senha padrão
            CriarArquivoSenha2(strSenhaMaster)
            Return strSenhaMaster

        Else
            senhaLocal = LerSenha2()
            Return senhaLocal
        End If
    End Function

    ''' <summary>
    ''' Overwrites autor.dll with the hex form of strSenha, the same encoding CodificarSenha
    ''' produces, so LerSenha2 can decode it and ValidaSenha2 can compare against it. Opening the
    ''' file is outside the Try, so an access error propagates instead of returning False.
    ''' </summary>
    Function CriarArquivoSenha2(ByVal strSenha As String) As Boolean
        'convertendo asc2hex
        Dim hexString As String = String.Empty
        Dim inda As Integer
        For inda = 1 To Len(strSenha)
            hexString = hexString + Hex(Asc(Mid(strSenha, inda, 1)))
        Next
        Dim txtFile As String = Application.StartupPath
        txtFile += "\autor.dll"
        Dim fiAuthor As New FileInfo(txtFile)
        Dim fsStream As New FileStream(txtFile, FileMode.Create, FileAccess.Write)
        Dim swWriter As New StreamWriter(fsStream)
        Try
            swWriter.WriteLine(hexString)
        Catch ex As Exception
            Return False
        Finally
            swWriter.Close()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Loads the installation number and click counter from newigr.dll in the user's
    ''' ApplicationData folder, each line encoded by CriptografarNumero. A missing file, or any
    ''' exception while reading or decoding (a missing second line included), regenerates the number
    ''' from the clock and writes a counter of "1". Returns False only when that write fails.
    ''' </summary>
    Function VerificarNewIgrDll() As Boolean
        Dim result As Boolean = False
        Dim txtFile As String = System.IO.Path.GetFullPath(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData))

        txtFile += "\newigr.dll"
        Dim fiRFthor As New FileInfo(txtFile)
        If fiRFthor.Exists Then
            Try
                Dim srRfthor As New StreamReader(txtFile, Encoding.Default, False)

                Try
                    strNumeroInstalacaoRFthor = srRfthor.ReadLine   'número de instalação
                    strCliquesPermitidos = srRfthor.ReadLine   'número de cliques

                    strNumeroInstalacaoRFthor = DescriptografarNumero(strNumeroInstalacaoRFthor)
                    strCliquesPermitidos = DescriptografarNumero(strCliquesPermitidos)


                    ' A number that decodes to a length other than six is kept as read; only an
                    ' exception leads to regeneration.
                    If strNumeroInstalacaoRFthor.Length = 6 Then
                        Dim numeroInstalacao As Integer = Int32.Parse(strNumeroInstalacaoRFthor) 'converte número de instalação em asc32
                    Else
                    End If
                Catch ex As Exception
                    result = True 'se diferente, entao seta instalação no 'Else excluir e criar txt.
                Finally
                    srRfthor.Close()
                End Try

            Catch ex As Exception
                result = True 'erro de leitura do arquivo txt. Então deleta e cria.
            End Try
        End If
        If Not fiRFthor.Exists Or result Then
            Dim fsStream As New FileStream(txtFile, FileMode.Create, FileAccess.Write)
            Dim swWriter As New StreamWriter(fsStream)
            strNumeroInstalacaoRFthor = Now.ToString
            Dim intx As Integer = Now.Day + Now.Hour
            Dim intm As Integer = Now.Month + Now.Minute
            Dim inty As Integer = Now.Year + Now.Second
            Dim strIntY As String = Convert.ToString(inty)
            strIntY = strIntY.Substring(2, 2)
            strNumeroInstalacaoRFthor = strIntY
            strNumeroInstalacaoRFthor += Format(intm, "0#")
            strNumeroInstalacaoRFthor += Format(intx, "0#")
            Dim rfC As String = String.Empty
            rfC = CriptografarNumero(strNumeroInstalacaoRFthor)
            ' A newly written file starts its counter at "1".
            strCliquesPermitidos = "1"
            Dim cliquesC As String = String.Empty
            cliquesC = CriptografarNumero(strCliquesPermitidos)
            Try
                swWriter.WriteLine(rfC)
                swWriter.WriteLine(cliquesC)
                swWriter.Close()
            Catch ex As Exception
                strNumeroInstalacaoRFthor = strNumInstalacaoStandard
                ' cliquesPermitidos + 1 is integer addition, so an allowance of 50 gives "51" and
                ' further counted operations are refused.
                strCliquesPermitidos = Convert.ToString(cliquesPermitidos + 1)
                MsgBox("Erro ao configurar o programa(Instalação-Clique)." + vbCrLf + "O sistema retornou: " + ex.Message, MsgBoxStyle.Information, "Erro...")
                Return False
            Finally
                swWriter.Close()
            End Try
        End If
        Return True
    End Function

    ''' <summary>
    ''' Same logic as VerificarNewIgrDll, applied to nrfthor.dll in the ApplicationData folder.
    ''' </summary>
    Function VerificarNRFthorDll() As Boolean
        Dim result As Boolean = False
        Dim txtFile As String = System.IO.Path.GetFullPath(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData))

        txtFile += "\nrfthor.dll"
        Dim fiRFthor As New FileInfo(txtFile)
        If fiRFthor.Exists Then
            Try
                Dim srRfthor As New StreamReader(txtFile, Encoding.Default, False)

                Try
                    strNumeroInstalacaoRFthor = srRfthor.ReadLine   'número de instalação
                    strCliquesPermitidos = srRfthor.ReadLine   'número de cliques

                    strNumeroInstalacaoRFthor = DescriptografarNumero(strNumeroInstalacaoRFthor)
                    strCliquesPermitidos = DescriptografarNumero(strCliquesPermitidos)


                    If strNumeroInstalacaoRFthor.Length = 6 Then
                        Dim numeroInstalacao As Integer = Int32.Parse(strNumeroInstalacaoRFthor) 'converte número de instalação em asc32
                    Else
                    End If
                Catch ex As Exception
                    result = True 'se diferente, entao seta instalação no 'Else excluir e criar txt.
                Finally
                    srRfthor.Close()
                End Try

            Catch ex As Exception
                result = True 'erro de leitura do arquivo txt. Então deleta e cria.
            End Try
        End If
        If Not fiRFthor.Exists Or result Then
            Dim fsStream As New FileStream(txtFile, FileMode.Create, FileAccess.Write)
            Dim swWriter As New StreamWriter(fsStream)
            strNumeroInstalacaoRFthor = Now.ToString
            Dim intx As Integer = Now.Day + Now.Hour
            Dim intm As Integer = Now.Month + Now.Minute
            Dim inty As Integer = Now.Year + Now.Second
            Dim strIntY As String = Convert.ToString(inty)
            strIntY = strIntY.Substring(2, 2)
            strNumeroInstalacaoRFthor = strIntY
            strNumeroInstalacaoRFthor += Format(intm, "0#")
            strNumeroInstalacaoRFthor += Format(intx, "0#")
            Dim rfC As String = String.Empty
            rfC = CriptografarNumero(strNumeroInstalacaoRFthor)
            strCliquesPermitidos = "1"
            Dim cliquesC As String = String.Empty
            cliquesC = CriptografarNumero(strCliquesPermitidos)
            Try
                swWriter.WriteLine(rfC)
                swWriter.WriteLine(cliquesC)
                swWriter.Close()
            Catch ex As Exception
                strNumeroInstalacaoRFthor = strNumInstalacaoStandard
                strCliquesPermitidos = Convert.ToString(cliquesPermitidos + 1)
                MsgBox("Erro ao configurar o programa(Instalação-Clique)." + vbCrLf + "O sistema retornou: " + ex.Message, MsgBoxStyle.Information, "Erro...")
                Return False
            Finally
                swWriter.Close()
            End Try
        End If
        Return True
    End Function

    ''' <summary>
    ''' Reverses CriptografarNumero. It drops the random pad at each end, maps each remaining pair
    ''' to its index d in arrCifra, rebuilds the hex code "3d", and hex-decodes the result. A pad,
    ''' the entries at indexes 1, 2 and 3, then another pad give "313233", which decodes to "123".
    ''' Pairs not found are skipped. Input shorter than four characters, or Nothing, throws.
    ''' </summary>
    Function DescriptografarNumero(strCifra As String) As String
        'limpa strCifra
        strCifra = strCifra.Substring(2, strCifra.Length - 4)
        Dim strNum As String = String.Empty
        Dim strDois As String
        Dim ind As Integer
        For ind = 0 To strCifra.Length - 1 Step 2
            strDois = strCifra.Substring(ind, 2)
            For ip = 0 To 9
                If arrCifra(ip) = strDois Then
                    ' "3" & ip rebuilds the hex code of the digit's ASCII character, which lies
                    ' between 30 and 39.
                    strNum += "3" & ip
                    Exit For
                End If
            Next
        Next
        'convertendo hex2asc
        Dim ascString As String = String.Empty
        Dim inda As Integer
        For inda = 1 To Len(strNum) Step 2
            ascString = ascString + Chr(CInt("&H" & Mid(strNum, inda, 2)))
        Next
        Return ascString
    End Function

    ''' <summary>
    ''' Encodes a string of decimal digits. Each character becomes two hex digits (digit d gives
    ''' "3d"), the second of which selects arrCifra(d). A random arrCifra entry is then added at
    ''' both ends. "123" becomes pad + arrCifra(1) + arrCifra(2) + arrCifra(3) + pad, so output
    ''' varies per call but decodes the same. Other characters either throw in Convert.ToInt32 or
    ''' decode as a different digit.
    ''' </summary>
    Function CriptografarNumero(strNumInstalacao As String) As String
        Dim hexString As String = String.Empty
        Dim inda As Integer
        For inda = 1 To Len(strNumInstalacao)
            hexString = hexString + Hex(Asc(Mid(strNumInstalacao, inda, 1)))
        Next
        'hexString contem o Nro criptografado numericamente com hex -2 digitos
        Dim stg As String = String.Empty
        Dim ch As Integer
        For ch = 0 To hexString.Length - 1 Step 2

            Dim xdois As String = hexString.Substring(ch + 1, 1)
            Dim doisc As Integer = Convert.ToInt32(xdois)
            stg = stg + arrCifra(doisc)
        Next
        'acrescenta um par aleatório no início e no fim
        Static rnd As New Random()
        Dim indCh As Integer = 0
        indCh = rnd.Next(0, 10)
        stg = arrCifra(indCh) + stg
        indCh = rnd.Next(0, 10)
        stg += arrCifra(indCh)

        Return stg
    End Function

    ''' <summary>
    ''' Reloads dSetTipo from table tipo ordered by name, resetting the connection string first.
    ''' Errors are shown and leave the dataset without tables.
    ''' </summary>
    Sub Preencher_dSetTipo()
        If dSetTipo.Tables.Count > 0 Then dSetTipo.Tables.Clear()
        myConexaoF.ConnectionString = strConexaoF
        Try
            myConexaoF.Open()
            Dim strPeriodo As String = String.Empty
            strPeriodo = "SELECT * FROM tipo ORDER BY NomeTipo"
            Dim CmdTipo As New FbCommand(strPeriodo, myConexaoF)
            objAdaptadorF.SelectCommand = CmdTipo
            objAdaptadorF.Fill(dSetTipo, "tipo")
        Catch ex As Exception
            MsgBox("Banco de dados apresentando erro parcial: table Tipo." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO ao acessar banco de dados")
        Finally
            myConexaoF.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the module's dSetPessoa from table Pessoa ordered by NomePessoa. Errors are shown
    ''' and leave it without tables.
    ''' </summary>
    Sub Preencher_dSetPessoa()
        If dSetPessoa.Tables.Count > 0 Then dSetPessoa.Tables.Clear()
        myConexaoF.ConnectionString = strConexaoF
        Try
            myConexaoF.Open()
            Dim strPeriodo As String = String.Empty
            strPeriodo = "SELECT * FROM Pessoa ORDER BY NomePessoa"
            Dim CmdPessoa As New FbCommand(strPeriodo, myConexaoF)
            objAdaptadorF.SelectCommand = CmdPessoa
            objAdaptadorF.Fill(dSetPessoa, "pessoa")
        Catch ex As Exception
            MsgBox("Erro no Banco de dados: Preencher-dSetPessoa." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO...")
        Finally
            myConexaoF.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Loads all Pessoa rows into a local dataset that hides the module's dSetPessoa, and compares
    ''' column 5 as text with cpfApesquisar. On the first match it returns -1 if that row is the
    ''' person being edited (intIdPessoa). Otherwise it shows the owner's name from column 2 and
    ''' returns the id from column 0. Errors, no rows and no match also return -1.
    ''' </summary>
    Function VerificarSeExisteCpf(ByVal cpfApesquisar As String) As Integer
        Dim dSetPessoa As New DataSet
        myConexaoF.ConnectionString = strConexaoF
        Try
            myConexaoF.Open()
            Dim strCpfPessoa As String = String.Empty
            strCpfPessoa = "SELECT * FROM Pessoa ORDER BY CpfCnpj"
            Dim cmd As New FbCommand(strCpfPessoa, myConexaoF)
            objAdaptadorF.SelectCommand = cmd
            objAdaptadorF.Fill(dSetPessoa, "cpfPessoa")
        Catch ex As Exception
            MsgBox("Sem acesso ao banco de dados. O sistema retornou: " & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO...")
            Return -1
        Finally
            myConexaoF.Close()
        End Try
        If dSetPessoa.Tables.Count <= 0 Then
            Return -1
        Else
            If dSetPessoa.Tables(0).Rows.Count <= 0 Then
                Return -1
            Else
                For ind = 0 To dSetPessoa.Tables(0).Rows.Count - 1
                    ' The text comparison includes formatting, so "123.456.789-00" does not match
                    ' "12345678900".
                    If cpfApesquisar = dSetPessoa.Tables(0).Rows(ind).Item(5).ToString Then
                        Dim iduser As Integer = Convert.ToInt32(dSetPessoa.Tables(0).Rows(ind).Item(0))
                        If iduser = intIdPessoa Then Return -1
                        Dim nomeUser As String = dSetPessoa.Tables(0).Rows(ind).Item(2).ToString
                        MsgBox("O CPF/CNPJ já está cadastrado, sob o nome: " & vbCrLf & nomeUser, MsgBoxStyle.Information, "CPF/CNPJ já existe...")
                        Return iduser
                    End If
                Next
                Return -1
            End If
        End If
    End Function

    ''' <summary>
    ''' Loads window and printer settings from livrorfConfig.xml into the startup fields, reading
    ''' row 0 of the first table by column position 0 to 8. If the file is missing or any read
    ''' fails, it rebuilds the file with the current server address and default geometry and printer
    ''' values. The globals are not reset then, so values assigned before the failure stay in
    ''' effect.
    ''' </summary>
    Sub Ler_livroRFConfigXML()
        Dim arquivoDefeito As Boolean
        Dim txtFile As String = Application.StartupPath
        txtFile += "\livrorfConfig.xml"
        Dim fiConfig As New FileInfo(txtFile)
        If dSetConfig.Tables.Count > 0 Then dSetConfig.Tables.Clear()
        If Not fiConfig.Exists Then
            arquivoDefeito = True
        Else
            Try
                dSetConfig.ReadXml(txtFile)
                strEnderecoServer = dSetConfig.Tables(0).Rows(0).Item(0).ToString
                strMinMax = dSetConfig.Tables(0).Rows(0).Item(1).ToString
                ' TryParse writes 0 on failure, so an empty or non-numeric entry sets the field to
                ' 0 rather than keeping its default.
                Int32.TryParse(dSetConfig.Tables(0).Rows(0).Item(2).ToString, xOrigem)
                Int32.TryParse(dSetConfig.Tables(0).Rows(0).Item(3).ToString, yOrigem)
                Int32.TryParse(dSetConfig.Tables(0).Rows(0).Item(4).ToString, wSize)
                Int32.TryParse(dSetConfig.Tables(0).Rows(0).Item(5).ToString, hSize)
                prnPrinter = dSetConfig.Tables(0).Rows(0).Item(6).ToString
                Int32.TryParse(dSetConfig.Tables(0).Rows(0).Item(7).ToString, prnFonte)
                Int32.TryParse(dSetConfig.Tables(0).Rows(0).Item(8).ToString, prnLarguraPapel)

            Catch ex As Exception
                arquivoDefeito = True
            End Try
        End If

        If arquivoDefeito Then
            If dSetConfig.Tables.Count > 0 Then dSetConfig.Tables.Clear()
            Dim dtConfig = New DataTable
            dSetConfig.Tables.Add(dtConfig)
            Dim pServerAddress As DataColumn = dtConfig.Columns.Add("ServerAddress", Type.GetType("System.String"))
            Dim pMinMax As DataColumn = dtConfig.Columns.Add("MinMax", Type.GetType("System.String"))
            Dim pxOrigem As DataColumn = dtConfig.Columns.Add("xOrigem", Type.GetType("System.Int32"))
            Dim pyOrigem As DataColumn = dtConfig.Columns.Add("yOrigem", Type.GetType("System.Int32"))
            Dim pwSize As DataColumn = dtConfig.Columns.Add("wSize", Type.GetType("System.Int32"))
            Dim phSize As DataColumn = dtConfig.Columns.Add("hSize", Type.GetType("System.Int32"))
            Dim pprnPrinter As DataColumn = dtConfig.Columns.Add("prnPrinter", Type.GetType("System.String"))
            Dim pprnFonte As DataColumn = dtConfig.Columns.Add("prnFonte", Type.GetType("System.Int32"))
            Dim pprnLarguraPapel As DataColumn = dtConfig.Columns.Add("prnLarguraPapel", Type.GetType("System.Int32"))

            ' NewRow creates the row and Rows.Add attaches it. Tables(0) below is this same
            ' dtConfig, so the values land in that row.
            Dim row As DataRow = dtConfig.NewRow()
            dtConfig.Rows.Add(row)
            dSetConfig.Tables(0).Rows(0).Item(0) = strEnderecoServer
            dSetConfig.Tables(0).Rows(0).Item(1) = "Normal"
            dSetConfig.Tables(0).Rows(0).Item(2) = xOrigemOriginal
            dSetConfig.Tables(0).Rows(0).Item(3) = yOrigemOriginal
            dSetConfig.Tables(0).Rows(0).Item(4) = wSizeOriginal
            dSetConfig.Tables(0).Rows(0).Item(5) = hSizeOriginal
            dSetConfig.Tables(0).Rows(0).Item(6) = "Fiscal"
            dSetConfig.Tables(0).Rows(0).Item(7) = 6
            dSetConfig.Tables(0).Rows(0).Item(8) = 80
            dSetConfig.WriteXml(txtFile)
        End If


    End Sub

    ''' <summary>
    ''' Reads serialKey.txt, decrypts it, and splits the text on '*' into name, date and code, e.g.
    ''' "Nome*&lt;data&gt;*03S". The code must have three characters: two select arrPrograma and the
    ''' third goes to strServidorCliente. serialValido becomes True only for LivroCaixaRF, but any
    ''' three-character code returns True, so callers must check serialValido. An empty serial, an
    ''' undecryptable one or a bad code length sets the counter past the allowance.
    ''' </summary>
    Function ValidarSerial_LivroRFAnual_OKOK() As Boolean

        '####################
        strNomeEmpresa = strNomeEmpresaStandard
        Dim serialKey As String = String.Empty
        serialKey = LerCriarSerialKey()
        If serialKey = String.Empty Then
            strNumeroSerial = strNomeEmpresaStandard
            serialValido = False
            strCliquesPermitidos = Convert.ToString(cliquesPermitidos + 1)
            Return False
        End If
        strNumeroSerial = serialKey
        serialKey = DescriptografarString(serialKey)

        If serialKey = String.Empty Then
            strNumeroSerial = strNomeEmpresaStandard
            serialValido = False
            strCliquesPermitidos = Convert.ToString(cliquesPermitidos + 1)
            Return False
        End If
        '####################
        Dim serial = serialKey
        Dim arrSer = serial.ToCharArray()
        Dim strNome As String = String.Empty
        Dim strDia As String = String.Empty
        Dim strCode As String = String.Empty
        Dim iCh As Integer = 0
        ' Each '*' moves to the next field: "A*B*CDE" gives name "A", date "B" and code "CDE". A
        ' fourth or later field is ignored.
        For Each letra As Char In arrSer
            If letra = "*" Then
                iCh = iCh + 1
            Else
                Select Case iCh
                    Case 0
                        strNome += letra
                    Case 1
                        strDia += letra

                    Case 2
                        strCode += letra
                End Select
            End If
        Next
        strNomeEmpresa = strNome
        Date.TryParse(strDia, diaExpira)
        If strCode.Length <> 3 Then
            MsgBox("Serial inválido - ServerClient-len<>3", MsgBoxStyle.Information, "Erro...")
            serialValido = False
            strCliquesPermitidos = Convert.ToString(cliquesPermitidos + 1)
            Return False
        End If
        strServidorCliente = strCode.Substring(2, 1)
        Dim strPN As String = strCode.Substring(0, 2)
        Dim intPN As Integer
        Try
            intPN = 0
            ' TryParse leaves intPN at 0 for non-numeric text, which selects "Teste". A number
            ' above 9 throws IndexOutOfRangeException, and the Catch also falls back to "Teste".
            Int32.TryParse(strPN, intPN)
            strPrograma = arrPrograma(intPN).ToString
        Catch ex As Exception
            strPrograma = "Teste"
            strPrograma = "Teste"
            strProgramaNumero = "00"
        End Try
        If strPrograma = "LivroCaixaRF" Then
            serialValido = True
        Else
            serialValido = False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Variant that shows frmShare2 and writes a diagnostic into strNumeroSerial on each kind of
    ''' failure. It requires the flag to be "S" or "C" and accepts only LivroCaixaRF with diaExpira
    ''' not before now. On success it shows frmEntrarSerial.lblValidado and enables
    ''' frmMainFlow.mnuRestaurarBD.
    ''' </summary>
    Function ValidarSerial_LivroRFAnual_OLD() As Boolean
        serialValido = False
        Dim intcq As Integer = -1
        ' TryParse sets intcq to 0 when the text does not parse, so the -1 test below holds only
        ' when the counter text is itself "-1".
        Int32.TryParse(strCliquesPermitidos, intcq)
        If intcq = -1 Then intcq = cliquesPermitidos - 10
        strNomeEmpresa = strNomeEmpresaStandard
        Dim serialKey As String = LerCriarSerialKey()

        Dim ind As Integer
        ' Each pass ends in Exit For or Return, except when the program is neither "Teste" nor
        ' "LivroCaixaRF". The next pass then tries to decrypt the already decrypted text, which
        ' contains '*', fails Base64 decoding, and exits through the empty-serial branch.
        For ind = 0 To 5
            If serialKey = String.Empty Then
                frmShare2.ShowDialog()
                strNumeroSerial = "Serial lido - empty - Read error."
                Exit For
            End If
            strNumeroSerial = serialKey
            serialKey = DescriptografarString(serialKey)

            If serialKey = String.Empty Then
                frmShare2.ShowDialog()
                strNumeroSerial = "Serial read empty - NOT 64 or ERROR."
                Exit For
            End If
            '####################
            Dim serial = serialKey
            Dim arrSer = serial.ToCharArray()
            Dim strNome As String = String.Empty
            Dim strDia As String = String.Empty
            Dim strCode As String = String.Empty
            Dim iCh As Integer = 0
            For Each letra As Char In arrSer
                If letra = "*" Then
                    iCh = iCh + 1
                Else
                    Select Case iCh
                        Case 0
                            strNome += letra
                        Case 1
                            strDia += letra
                        Case 2
                            strCode += letra
                    End Select
                End If
            Next
            strNomeEmpresa = strNome
            Date.TryParse(strDia, diaExpira)
            '##################################
            If strCode.Length <> 3 Then
                frmShare2.ShowDialog()
                strNumeroSerial = "Serial inválido - ServerClient-len<>3"
                Exit For
            End If
            strServidorCliente = strCode.Substring(2, 1)
            If strServidorCliente = "S" Then
            ElseIf strServidorCliente = "C" Then
            Else
                frmShare2.ShowDialog()
                strNumeroSerial = "Serial inválido - ServerClient:NOT C/S"
                Exit For
            End If
            Dim strPN As String = strCode.Substring(0, 2)
            Dim intPN As Integer
            Try
                intPN = 0
                Int32.TryParse(strPN, intPN)
                strPrograma = arrPrograma(intPN).ToString
            Catch ex As Exception
                strPrograma = "Teste"

            End Try

            If strPrograma = "Teste" Then
                frmShare2.ShowDialog()
                Exit For
            End If

            If strPrograma = "LivroCaixaRF" Then
                ' diaExpira parsed from a date-only field holds midnight. On its own expiry day it
                ' is already earlier than Now, so the serial is refused from that day on.
                If diaExpira >= Now Then
                    frmEntrarSerial.lblValidado.Visible = True
                    frmMainFlow.mnuRestaurarBD.Enabled = True
                    serialValido = True
                    Return True
                Else
                    If intcq <= cliquesPermitidos Then
                    Else
                    End If
                    serialValido = False
                    Return False
                End If
            End If
        Next
        serialValido = False
        If intcq > cliquesPermitidos Then
        Else
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns the trimmed first line of serialKey.txt in the application folder, or "" when the
    ''' line is missing or unreadable. A missing file is created empty and "" returned, so the
    ''' validators treat both cases as no serial. Opening the reader is outside the Try, so a locked
    ''' file throws to the caller.
    ''' </summary>
    Function LerCriarSerialKey() As String
        Dim SerialKey As String = String.Empty
        Dim txtFile As String = Application.StartupPath + "\serialKey.txt"
        Dim fiSerial As New FileInfo(txtFile)
        If fiSerial.Exists Then
            Dim srSerial As New StreamReader(txtFile, Encoding.Default, False)
            Try
                SerialKey = srSerial.ReadLine
                SerialKey = Trim(SerialKey) 'tirando lixo.
                Return SerialKey
            Catch ex As Exception
                Dim erro As String = String.Empty
                Return erro
            Finally
                srSerial.Close()
            End Try
        Else
        End If
        'arquivo ausente: cria vazio
        CriarSobreescrever_serialKeyTXT(String.Empty)
        Return String.Empty
    End Function

    ''' <summary>
    ''' Overwrites serialKey.txt with serialKey on one line; FileMode.Create truncates the old
    ''' content. An empty argument leaves a file holding only a line break. Returns False after a
    ''' message when writing fails.
    ''' </summary>
    Function CriarSobreescrever_serialKeyTXT(ByVal serialKey As String) As Boolean
        Dim txtFile As String = Application.StartupPath + "\serialKey.txt"
        Dim fiSerial As New FileInfo(txtFile)

        Dim fsStream As New FileStream(txtFile, FileMode.Create, FileAccess.Write)
        Dim swWriter As New StreamWriter(fsStream)

        Try
            swWriter.WriteLine(serialKey)
        Catch ex As Exception
            MsgBox("Erro ao gravar o serial. O sistema retornou: " + ex.ToString, MsgBoxStyle.Information, "Erro...")
            Return False
        Finally
            swWriter.Close()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Encrypts Message as UTF-8 with TripleDES (ECB mode, PKCS7 padding), keyed by the MD5 hash of
    ''' passPhrase, and returns Base64 text. DescriptografarString reverses it with the same
    ''' settings. Returns "" if encryption throws.
    ''' </summary>
    Function CriptografarString(ByVal Message As String) As String

        Dim Results As Byte()
        Dim UTF8 As New System.Text.UTF8Encoding

        Dim HashProvider As New MD5CryptoServiceProvider
        Dim TDESKey As Byte() = HashProvider.ComputeHash(UTF8.GetBytes(passPhrase))

        Dim TDESAlgorithm As New TripleDESCryptoServiceProvider
        TDESAlgorithm.Key = TDESKey
        TDESAlgorithm.Mode = CipherMode.ECB
        TDESAlgorithm.Padding = PaddingMode.PKCS7

        Dim DataToEncrypt As Byte() = UTF8.GetBytes(Message)

        Try
            Dim Encryptor As ICryptoTransform = TDESAlgorithm.CreateEncryptor
            Results = Encryptor.TransformFinalBlock(DataToEncrypt, 0, DataToEncrypt.Length)
        Catch ex As Exception
            Return String.Empty
        Finally
            TDESAlgorithm.Clear()
            HashProvider.Clear()
        End Try
        ' Reached only after a successful transform, so Results is always set here.
        Return Convert.ToBase64String(Results)

    End Function

    ''' <summary>
    ''' Returns the UTF-8 plaintext for Base64 text produced by CriptografarString. It returns ""
    ''' when Message is not Base64 or decryption throws, as usually happens when the padding check
    ''' fails under a different passPhrase. The validators test for this empty result to reject a
    ''' serial.
    ''' </summary>
    Function DescriptografarString(ByVal Message As String) As String

        Dim Results As Byte()
        Try

            ' This first decode only tests the format; the bytes are decoded again inside the next
            ' Try.
            Dim teste64 As Byte() = Convert.FromBase64String(Message)
        Catch ex As Exception
            Return String.Empty
        End Try

        Dim UTF8 As New System.Text.UTF8Encoding
        Dim HashProvider As New MD5CryptoServiceProvider
        Dim TDESKey As Byte() = HashProvider.ComputeHash(UTF8.GetBytes(passPhrase))
        Dim TDESAlgorithm As New TripleDESCryptoServiceProvider
        TDESAlgorithm.Key = TDESKey
        TDESAlgorithm.Mode = CipherMode.ECB
        TDESAlgorithm.Padding = PaddingMode.PKCS7


        Try
            Dim DataToDecrypt As Byte() = Convert.FromBase64String(Message)
            Dim Decryptor As ICryptoTransform = TDESAlgorithm.CreateDecryptor
            Results = Decryptor.TransformFinalBlock(DataToDecrypt, 0, DataToDecrypt.Length)

        Catch ex As Exception
            Return String.Empty
        Finally
            TDESAlgorithm.Clear()
            HashProvider.Clear()
        End Try
        Return UTF8.GetString(Results)
    End Function

    ''' <summary>
    ''' Reloads dSetOwner from table Owner. Returning True inside the Try still runs Finally, which
    ''' closes the connection. Returns False after a message on error.
    ''' </summary>
    Function Preencher_dSetOwner() As Boolean
        If dSetOwner.Tables.Count > 0 Then dSetOwner.Tables.Clear()
        Try
            myConexaoF.Open()
            Dim strPeriodo As String = String.Empty
            strPeriodo = "SELECT * FROM Owner"
            Dim CmdOwner As New FbCommand(strPeriodo, myConexaoF)
            objAdaptadorF.SelectCommand = CmdOwner
            objAdaptadorF.Fill(dSetOwner, "Owner")
            Return True
        Catch ex As Exception
            MsgBox("Sem acesso ao banco de dados. O sistema retornou : " + vbCrLf + ex.Message, MsgBoxStyle.Information, "Erro...")
            Return False
        Finally
            myConexaoF.Close()
        End Try
    End Function



    ''' <summary>
    ''' Writes the startup settings as nine "key = value" lines to strConfigFile in the application
    ''' folder, replacing the file. Width and height come before the origin here, unlike the column
    ''' order in livrorfConfig.xml.
    ''' </summary>
    Sub Write_configTXT()
        ' New String(8) {} creates nine elements, indexes 0 to 8, one per setting.
        arrConfig = New String(8) {}
        arrConfig.SetValue("ServerAddress = " + strEnderecoServer, 0)
        arrConfig.SetValue("MinMax = " + strMinMax, 1)
        arrConfig.SetValue("wSize = " + wSize.ToString, 2)
        arrConfig.SetValue("hSize = " + hSize.ToString, 3)
        arrConfig.SetValue("xOrigem = " + xOrigem.ToString, 4)
        arrConfig.SetValue("yOrigem = " + yOrigem.ToString, 5)
        arrConfig.SetValue("prnPrinter = " + prnPrinter, 6)
        arrConfig.SetValue("Tamanho da Fonte = " + prnFonte.ToString, 7)
        arrConfig.SetValue("Largura do Papel = " + prnLarguraPapel.ToString, 8)

        Dim strFileName As String = Application.StartupPath + "\" + strConfigFile

        System.IO.File.WriteAllLines(strFileName, arrConfig)
    End Sub

    ''' <summary>
    ''' Serial check without an expiry field. The decrypted text splits on '*' into a name and a
    ''' three-character code, e.g. "Nome*08S". Only program number "08" (eIgreja in arrPrograma)
    ''' sets serialValido and returns True. Every other outcome resets the program to "Teste" and
    ''' puts the menu hint into strNumeroSerial.
    ''' </summary>
    Function ValidarSerial_SemLimite_OKOK() As Boolean

        strNomeEmpresa = strNomeEmpresaStandard
        Dim serialKey As String = String.Empty
        serialKey = LerCriarSerialKey()
        If serialKey = String.Empty Then
            serialValido = False
            strNumeroSerial = "Veja o menu Serial/Obter Serial"
            Return False
        End If
        strNumeroSerial = serialKey
        serialKey = DescriptografarString(serialKey)

        If serialKey = String.Empty Then
            serialValido = False
            strNumeroSerial = "Veja o menu Serial/Obter Serial"
            Return False
        End If
        '####################
        Dim serial = serialKey
        Dim arrSer = serial.ToCharArray()
        Dim strNome As String = String.Empty
        Dim strCode As String = String.Empty
        Dim iCh As Integer = 0
        For Each letra As Char In arrSer
            If letra = "*" Then
                iCh = iCh + 1
            Else
                Select Case iCh
                    Case 0
                        strNome += letra
                    Case 1
                        strCode += letra
                End Select
            End If
        Next
        strNomeEmpresa = strNome
        If strCode.Length <> 3 Then
            MsgBox("Serial inválido - ServerClient-len<>3", MsgBoxStyle.Information, "Erro...")
            serialValido = False
            strNumeroSerial = "Veja o menu Serial/Obter Serial"
            strPrograma = "Teste"
            strPrograma = "Teste"
            strProgramaNumero = "00"

            Return False
        End If
        '##################################
        strServidorCliente = strCode.Substring(2, 1)
        Dim strPrgNum As String = strCode.Substring(0, 2)
        ' The program number is compared as text before it is parsed, so exactly "08" is required.
        If strPrgNum = "08" Then
            serialValido = True
            Dim intPN As Integer = 0
            Int32.TryParse(strPrgNum, intPN)
            strPrograma = arrPrograma(intPN).ToString
            Return True
        Else
            serialValido = False
            strNumeroSerial = "Veja o menu Serial/Obter Serial"
            strPrograma = "Teste"
            strPrograma = "Teste"
            strProgramaNumero = "00"
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns the IdTipo of person IdPessoaX via ExecuteScalar. No row (Nothing), a NULL value or
    ''' any database error gives -1. The cursor is reset to the default in Finally.
    ''' </summary>
    Function Get_IdTipo_em_tablePessoa(ByVal IdPessoaX As Integer) As Integer
        Dim strSQLpes As String = "SELECT IdTipo FROM Pessoa WHERE IdPessoa = @IdPessoa"
        Dim ComandSetPes As New FbCommand(strSQLpes, myConexaoF)
        ComandSetPes.Parameters.Add("@IdPessoa", FbDbType.Integer).Value = IdPessoaX
        Try
            myConexaoF.Open()
            Dim newId As Integer
            Dim objNewId As Object = ComandSetPes.ExecuteScalar()
            If objNewId Is Nothing OrElse objNewId Is DBNull.Value Then
                Return -1
            Else
                newId = Convert.ToInt32(objNewId)
                Return newId
            End If
        Catch ex As Exception
            Return -1
        Finally
            myConexaoF.Close()
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' Reloads dSetES from the movement table named in strEntradaSaidaVersao, ordered by IdSaldo,
    ''' into table "InOut". Errors are shown and leave it without tables.
    ''' </summary>
    Sub PreencherDSetES()
        If dSetES.Tables.Count > 0 Then dSetES.Tables.Clear()
        Try
            myConexaoF.Open()
            Dim strPreencheDSetES As String = String.Empty
            strPreencheDSetES = "SELECT * FROM "
            strPreencheDSetES += strEntradaSaidaVersao
            strPreencheDSetES += " ORDER BY IdSaldo"
            Dim CmdES As New FbCommand(strPreencheDSetES, myConexaoF)
            objAdaptadorF.SelectCommand = CmdES
            objAdaptadorF.Fill(dSetES, "InOut")
        Catch ex As Exception
            MsgBox("Banco de dados com problemas." & vbCrLf & "O sistema retornou -PreencherDSetES: " & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO...")
        Finally
            myConexaoF.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the Historico rows whose ESHistorico is "F", ordered by name. Unlike the other loaders
    ''' it calls DataSet.Clear, which empties rows but keeps the "historicoS" table for Fill to
    ''' refill.
    ''' </summary>
    Sub Preencher_dSetHistoricoS()
        If dSetHistoricoS.Tables.Count > 0 Then dSetHistoricoS.Clear()
        Try
            myConexaoF.Open()
            Dim strPeriodo As String = String.Empty
            strPeriodo = "SELECT * FROM Historico  WHERE ESHistorico=@ES ORDER BY NomeHistorico"
            Dim CmdHistorico As New FbCommand(strPeriodo, myConexaoF)
            CmdHistorico.Parameters.Add("@ES", FbDbType.Char).Value = "F"

            objAdaptadorF.SelectCommand = CmdHistorico
            objAdaptadorF.Fill(dSetHistoricoS, "historicoS")
        Catch ex As Exception
            MsgBox("Banco de dados com problemas." & vbCrLf & "O sistema retornou -Preencher-dSetHistoricoS: " & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO...")
        Finally
            myConexaoF.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same as Preencher_dSetHistoricoS for rows whose ESHistorico is "T", loaded into
    ''' dSetHistoricoE.
    ''' </summary>
    Sub Preencher_dSetHistoricoE()
        If dSetHistoricoE.Tables.Count > 0 Then dSetHistoricoE.Clear()
        Try
            myConexaoF.Open()
            Dim strPeriodo As String = String.Empty
            strPeriodo = "SELECT * FROM Historico  WHERE ESHistorico=@ES ORDER BY NomeHistorico"
            Dim CmdHistoricoE As New FbCommand(strPeriodo, myConexaoF)
            CmdHistoricoE.Parameters.Add("@ES", FbDbType.Char).Value = "T"

            objAdaptadorF.SelectCommand = CmdHistoricoE
            objAdaptadorF.Fill(dSetHistoricoE, "historicoE")
        Catch ex As Exception
            MsgBox("Banco de dados com problemas." & vbCrLf & "O sistema retornou -Preencher-dSetHistoricoE: " & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO...")
        Finally
            myConexaoF.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Lists tables through GetSchema, where restriction index 3 is the table type, and keeps names
    ''' matching "Saldo####": "Saldo" plus exactly four digits. Under Option Compare Text the match
    ''' ignores case, so "SALDO2030" is kept and "SALDOANTERIOR2030" is not. The list is sorted
    ''' ascending, oldest year first, and is empty when the schema query fails.
    ''' </summary>
    Function GetTablesLivro() As ArrayList
        Dim dt As DataTable = Nothing
        Dim arrLivro = New ArrayList
        arrLivro.Clear()
        Try
            myConexaoF.Open()
            Dim restrictions() As String = New String(3) {}
            restrictions(3) = "Table"
            dt = myConexaoF.GetSchema("Tables", restrictions)
        Catch ex As Exception
            MsgBox(ex.Message)
            Return arrLivro
        Finally
            myConexaoF.Close()
        End Try
        Dim result As String
        For ind = 0 To dt.Rows.Count - 1
            ' Column 2 of each schema row is the table name.
            result = dt.Rows(ind)(2).ToString
            If result Like "Saldo####" Then arrLivro.Add(result)
        Next
        arrLivro.Sort()
        Return arrLivro
    End Function

    ''' <summary>
    ''' Clears the address, phone, CNPJ and city fields, then fills them from columns 2 to 5 of the
    ''' first Owner row. They stay empty when loading fails or there are no rows. strNomeEmpresa is
    ''' not touched.
    ''' </summary>
    Sub PreencherEmpresa()
        strEndEmpresa = String.Empty
        strTelEmpresa = String.Empty
        strCnpjEmpresa = String.Empty
        strCidadeEmpresa = String.Empty
        Dim boolOwnerOk As Boolean = Preencher_dSetOwner()
        If Not boolOwnerOk Then
        Else
            If dSetOwner.Tables.Count <= 0 Then
                Exit Sub
            Else
                If dSetOwner.Tables(0).Rows.Count <= 0 Then
                    Exit Sub
                Else
                    strEndEmpresa = Convert.ToString(dSetOwner.Tables(0).Rows(0).Item(2))
                    strTelEmpresa = Convert.ToString(dSetOwner.Tables(0).Rows(0).Item(3))
                    strCnpjEmpresa = Convert.ToString(dSetOwner.Tables(0).Rows(0).Item(4))
                    strCidadeEmpresa = dSetOwner.Tables(0).Rows(0).Item(5).ToString
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Walks arrLivroVersao from newest to oldest, pointing the year globals at each year. It
    ''' returns the largest IdSaldo of the first EntradaSaida table that has a row, leaving the
    ''' globals on that year. If no year has entries, the globals reset to the oldest year and -1 is
    ''' returned. A query error returns -1 with the globals on the failing year. arrLivroVersao must
    ''' not be empty.
    ''' </summary>
    Function GetLivroYYYYMaisRecenteComSaldo() As Integer
        Dim dSetLocal As New DataSet
        Dim seriesLivro As String = arrLivroVersao(0).ToString
        Dim intCount As Integer = arrLivroVersao.Count
        For it = intCount - 1 To 0 Step -1
            'loop on count-1 caindo até 0.
            If dSetLocal.Tables.Count > 0 Then dSetLocal.Tables.Clear()
            strLivroVersao = arrLivroVersao(it).ToString
            strSaldoVersao = arrLivroVersao(it).ToString
            ' Substring(5, 4) takes the four characters after "Saldo": "SALDO2030" gives "2030".
            ' The names must therefore keep that five-letter prefix.
            strEntradaSaidaVersao = "EntradaSaida" + strLivroVersao.Substring(5, 4)
            strSaldoAnteriorVersao = "SaldoAnterior" + strLivroVersao.Substring(5, 4)
            Try
                myConexaoF.Open()
                Dim strPeriodo As String = String.Empty
                ' First(1) with descending order returns only the largest IdSaldo.
                strPeriodo = "SELECT First(1) IdSaldo FROM "
                strPeriodo += strEntradaSaidaVersao
                strPeriodo += " ORDER BY IdSaldo DESC"
                Dim CmdSaldo As New FbCommand(strPeriodo, myConexaoF)
                objAdaptadorF.SelectCommand = CmdSaldo
                objAdaptadorF.Fill(dSetLocal, "idSaldo")
            Catch ex As Exception
                MsgBox("Banco de dados com problemas." + vbCrLf + ex.Message, MsgBoxStyle.Critical, "ERRO ao acessar banco de dados")
                Return -1
            Finally
                myConexaoF.Close()
            End Try
            If dSetLocal.Tables.Count > 0 Then
                If dSetLocal.Tables(0).Rows.Count > 0 Then
                    Dim idSaldoV As Integer = Convert.ToInt32(dSetLocal.Tables(0).Rows(0)(0))
                    If idSaldoV >= 0 Then
                        Return idSaldoV
                    End If
                Else
                End If
            End If
        Next
        strLivroVersao = "Saldo" + seriesLivro.Substring(5, 4)
        strSaldoVersao = "Saldo" + seriesLivro.Substring(5, 4)
        strEntradaSaidaVersao = "EntradaSaida" + seriesLivro.Substring(5, 4)
        strSaldoAnteriorVersao = "SaldoAnterior" + seriesLivro.Substring(5, 4)
        Return -1
    End Function

    ''' <summary>
    ''' Writes an amount in Portuguese words: cents come from the fractional part, the integer part
    ''' is spelled by getInteger, and exactly one gives "Hum Real". For 1234.56 the cents are 56 and
    ''' the integer 1234, giving "Mil, Duzentos e Trinta e Quatro Reais e Cinquenta e Seis
    ''' Centavos". Zero returns "Zero Reais"; any exception returns "".
    ''' </summary>
    Function NumeroToExtenso(ByVal number As Decimal) As String
        Try
            If number = 0 Then Return "Zero Reais"
            Dim strCentavos As Integer = Convert.ToInt32(Decimal.Round((number - Int(number)) * 100, MidpointRounding.ToEven))
            Dim fRealDecimal As Decimal = number - Decimal.Truncate(number)
            ' Convert.ToInt32 rounds half to even, so 10.555 gives 55.5 and then 56. This result
            ' replaces the one computed just above.
            strCentavos = Convert.ToInt32(fRealDecimal * 100)
            Dim auxTruncate As Decimal = number
            number = Int(number)
            number = Math.Truncate(auxTruncate)
            If strCentavos > 0 Then
                If number = 1 Then
                    Return "Hum Real e " & getDecimal(Convert.ToByte(strCentavos)) & "Centavos"
                ElseIf number = 0 Then
                    ' Below one real only the cents are spelled: 0.05 gives "Cinco Centavos".
                    Return getDecimal(Convert.ToByte(strCentavos)) & "Centavos"
                End If
                Return RTrim(getInteger(number)) & " Reais e " & getDecimal(Convert.ToByte(strCentavos)) & "Centavos"
            Else
                If number = 1 Then Return "Hum Real"
                Return getInteger(number) & " Reais"
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Spells 1 to 99 for the cents; 0 and values above 99 give "". Each result ends with a space
    ''' so "Centavos" can be appended directly. For example, 21 gives "Vinte e Um" followed by
    ''' trailing spaces.
    ''' </summary>
    Public Function getDecimal(ByVal number As Byte) As String
        Try
            Select Case number
                Case 0
                    Return ""
                Case 1 To 19
                    Dim arr() As String = {"Um", "Dois", "Três", "Quatro", "Cinco", "Seis", "Sete", "Oito", "Nove", "Dez", "Onze", "Doze", "Treze", "Quatorze", "Quinze", "Dezesseis", "Dezessete", "Dezoito", "Dezenove"}
                    Return arr(number - 1) & " "
                Case 20 To 99
                    Dim arr() As String = {"Vinte", "Trinta", "Quarenta", "Cinquenta", "Sessenta", "Setenta", "Oitenta", "Noventa"}
                    If number Mod 10 = 0 Then
                        ' number \ 10 - 2 maps the tens digit to the table: 20 gives index 0
                        ' ("Vinte") and 90 gives index 7 ("Noventa").
                        Return arr(number \ 10 - 2) & " "
                    Else

                        Return arr(number \ 10 - 2) & " e " & getDecimal(Convert.ToByte(number Mod 10)) & " "
                    End If
                Case Else
                    Return ""
            End Select
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Recursively spells a whole number by splitting it at billions, millions, thousands and
    ''' hundreds. Parts are joined with " e " when the remainder is 100 or less and ", " otherwise.
    ''' For 2500 the remainder is 500, so the result is getInteger(2) &amp; "Mil, " &amp;
    ''' getInteger(500), which is "Dois Mil, Quinhentos". Negative numbers get a leading "-".
    ''' </summary>
    Public Function getInteger(ByVal number As Decimal) As String
        Try

            ' Int drops the fraction, so only whole values reach the cases below.
            number = Int(number)
            Select Case number
                Case Is < 0
                    Return "-" & getInteger(-number)
                Case 0
                    Return ""
                Case 1 To 19
                    Dim arr() As String = {"Um", "Dois", "Três", "Quatro", "Cinco", "Seis", "Sete", "Oito", "Nove", "Dez", "Onze", "Doze", "Treze", "Quatorze", "Quinze", "Dezesseis", "Dezessete", "Dezoito", "Dezenove"}
                    Return arr(number - 1) & " "
                Case 20 To 99
                    Dim arr() As String = {"Vinte", "Trinta", "Quarenta", "Cinquenta", "Sessenta", "Setenta", "Oitenta", "Noventa"}
                    If number Mod 10 = 0 Then
                        Return arr(CInt(number) \ 10 - 2)
                    Else
                        Return arr(CInt(number) \ 10 - 2) & " e " & getInteger(number Mod 10)
                    End If
                Case 100
                    Return "Cem"
                Case 101 To 999
                    Dim arr() As String = {"Cento", "Duzentos", "Trezentos", "Quatrocentos", "Quinhentos", "Seiscentos", "Setecentos", "Oitocentos", "Novecentos"}
                    If number Mod 100 = 0 Then
                        ' Exact hundreds use the table word, so 300 gives "Trezentos". 100 has its
                        ' own case because "Cento" is used only when more follows.
                        Return arr(CInt(number) \ 100 - 1) & " "
                    Else
                        Return arr(CInt(number) \ 100 - 1) & " e " & getInteger(number Mod 100)
                    End If
                ' 1000 to 1999 are spelled with "Mil" and no "Um", as in "Mil e Cinco" for 1005.
                Case 1000 To 1999
                    Dim temp As Decimal = number Mod 1000
                    If temp = 0 Then
                        Return "Mil"
                    ElseIf temp <= 100 Then
                        Return "Mil e " & getInteger(number Mod 1000)
                    Else
                        Return "Mil, " & getInteger(number Mod 1000)
                    End If
                Case 2000 To 999999
                    Dim temp As Decimal = number Mod 1000
                    If temp = 0 Then
                        Return getInteger(CInt(number) \ 1000) & " Mil"
                    ElseIf temp <= 100 Then
                        Return getInteger(CInt(number) \ 1000) & "Mil e " & getInteger(number Mod 1000)
                    Else
                        Return getInteger(CInt(number) \ 1000) & "Mil, " & getInteger(number Mod 1000)
                    End If
                Case 1000000 To 1999999
                    Dim temp As Decimal = number Mod 1000000
                    If temp = 0 Then
                        Return "Hum Milhão"
                    ElseIf temp <= 100 Then
                        Return getInteger(CInt(number) \ 1000000) & "Milhão e " & getInteger(number Mod 1000000)
                    Else
                        Return getInteger(CInt(number) \ 1000000) & "Milhão, " & getInteger(number Mod 1000000)
                    End If
                Case 2000000 To 999999999
                    Dim temp As Decimal = number Mod 1000000
                    If temp = 0 Then
                        Return getInteger(CInt(number) \ 1000000) & " Milhões"
                    ElseIf temp <= 100 Then
                        Return getInteger(CInt(number) \ 1000000) & "Milhões e " & getInteger(number Mod 1000000)
                    Else
                        Return getInteger(CInt(number) \ 1000000) & "Milhões, " & getInteger(number Mod 1000000)
                    End If
                Case 1000000000 To 1999999999
                    Dim temp As Decimal = number Mod 1000000000
                    If temp = 0 Then
                        Return "Hum Bilhão"
                    ElseIf temp <= 100 Then
                        Return getInteger(CInt(number) \ 1000000000) & "Bilhão e " & getInteger(number Mod 1000000000)
                    Else
                        Return getInteger(CInt(number) \ 1000000000) & "Bilhão, " & getInteger(number Mod 1000000000)
                    End If
                ' CInt overflows for values above Int32.MaxValue. The Catch then returns "" for
                ' the whole amount.
                Case Else
                    Dim temp As Decimal = number Mod 1000000000
                    If temp = 0 Then
                        Return getInteger(CInt(number) \ 1000000000) & " Bilhões"
                    ElseIf temp <= 100 Then
                        Return getInteger(CInt(number) \ 1000000000) & "Bilhões e " & getInteger(number Mod 1000000000)
                    Else
                        Return getInteger(CInt(number) \ 1000000000) & "Bilhões, " & getInteger(number Mod 1000000000)
                    End If
            End Select
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Replaces dSetRelatorio's tables with one empty "tableRecibo" whose five columns are all
    ''' strings, so values must be formatted before rows are added.
    ''' </summary>
    Sub Criar_dSetRelatorioRecibo()
        If dSetRelatorio.Tables.Count > 0 Then dSetRelatorio.Tables.Clear()
        dSetRelatorio.Tables.Add("tableRecibo")
        Dim pDia As DataColumn = dSetRelatorio.Tables(0).Columns.Add("Dia", Type.GetType("System.String"))
        Dim pHisES As DataColumn = dSetRelatorio.Tables(0).Columns.Add("HistoricoES", Type.GetType("System.String"))
        Dim pHisComplementar As DataColumn = dSetRelatorio.Tables(0).Columns.Add("HistoricoComplementar", Type.GetType("System.String"))
        Dim pEnt As DataColumn = dSetRelatorio.Tables(0).Columns.Add("Entrada", Type.GetType("System.String"))
        Dim pSai As DataColumn = dSetRelatorio.Tables(0).Columns.Add("Saida", Type.GetType("System.String"))
    End Sub

    ''' <summary>
    ''' Encodes both values with CriptografarNumero and overwrites newigr.dll in ApplicationData,
    ''' installation number first, as ReadNewigrDll expects. The encoding runs before the Try, so a
    ''' non-digit value can throw to the caller.
    ''' </summary>
    Function WriteNewigrDll(ByVal strNumeroInstalacao As String, ByVal strCliques As String) As Boolean
        Dim numeroInstalacao = CriptografarNumero(strNumeroInstalacao)
        Dim cliques = CriptografarNumero(strCliques)
        Dim txtFile As String = System.IO.Path.GetFullPath(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData))
        txtFile += "\newigr.dll"
        Dim fsStream As New FileStream(txtFile, FileMode.Create, FileAccess.Write)
        Dim swWriter As New StreamWriter(fsStream)

        Try
            swWriter.WriteLine(numeroInstalacao)
            swWriter.WriteLine(cliques)

        Catch ex As Exception
            Return False
        Finally
            swWriter.Close()
            fsStream.Close()
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Loads and decodes both lines of newigr.dll into strNumeroInstalacaoRFthor and
    ''' strCliquesPermitidos. Returns False when the file is missing or decoding throws; by then one
    ''' of the globals may already have been overwritten.
    ''' </summary>
    Function ReadNewigrDll() As Boolean
        Dim txtFile As String = System.IO.Path.GetFullPath(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData))
        txtFile += "\newigr.dll"
        Dim fiNewIgrDll As New FileInfo(txtFile)
        If Not fiNewIgrDll.Exists Then
            Return False
        Else
            Dim sIgr As New StreamReader(txtFile, Encoding.Default, False)
            Try
                strNumeroInstalacaoRFthor = sIgr.ReadLine   'número de instalação
                strCliquesPermitidos = sIgr.ReadLine   'número de cliques

                strNumeroInstalacaoRFthor = DescriptografarNumero(strNumeroInstalacaoRFthor)
                strCliquesPermitidos = DescriptografarNumero(strCliquesPermitidos)
                Return True
            Catch ex As Exception
                Return False
            Finally
                sIgr.Close()
            End Try
        End If
    End Function

    ''' <summary>
    ''' Adds one to the stored counter and writes it back with the same installation number,
    ''' re-encoded with new random pads. A counter that does not parse becomes cliquesPermitidos + 1
    ''' and is still written. Without a readable file the counter is set the same way, but nothing
    ''' is written. For example, "50" becomes "51", and with an allowance of 50 the next counted
    ''' operation is refused.
    ''' </summary>
    Sub AddClique_NewigrDll()
        Dim newigrFile As String = System.IO.Path.GetFullPath(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData))
        newigrFile += "\newigr.dll"
        Dim nigExiste As Boolean = ReadNewigrDll()
        If Not nigExiste Then
            strCliquesPermitidos = Convert.ToString(cliquesPermitidos + 1)
        Else
            Dim clique As Integer = cliquesPermitidos
            Try
                clique = Convert.ToInt32(strCliquesPermitidos) 'existe clique em nigr?
                clique = clique + 1
                strCliquesPermitidos = clique.ToString
            Catch ex As Exception
                strCliquesPermitidos = Convert.ToString(cliquesPermitidos + 1)
            End Try
            WriteNewigrDll(strNumeroInstalacaoRFthor, strCliquesPermitidos)
        End If
    End Sub

    ''' <summary>
    ''' Reloads dSetInventario from table inventario. On error it shows the message and, having no
    ''' Return on that path, yields False.
    ''' </summary>
    Function Preencher_dSetInventario() As Boolean
        If dSetInventario.Tables.Count > 0 Then dSetInventario.Tables.Clear()
        Try
            myConexaoF.Open()
            Dim strPeriodo As String = String.Empty
            strPeriodo = "SELECT * FROM inventario"
            Dim Cmd As New FbCommand(strPeriodo, myConexaoF)
            objAdaptadorF.SelectCommand = Cmd
            objAdaptadorF.Fill(dSetInventario, "inventario")
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myConexaoF.Close()
        End Try
    End Function

    ''' <summary>
    ''' Reloads dSetUnidade from table Unidade ordered by name, showing any error message.
    ''' </summary>
    Sub PreencherDsetUnidade()
        If dSetUnidade.Tables.Count > 0 Then dSetUnidade.Tables.Clear()
        Try
            myConexaoF.Open()
            Dim strPeriodo As String = String.Empty
            strPeriodo = "SELECT * from Unidade ORDER BY nomeUnidade"
            Dim CmdPessoaPlus As New FbCommand(strPeriodo, myConexaoF)
            objAdaptadorF.SelectCommand = CmdPessoaPlus
            objAdaptadorF.Fill(dSetUnidade, "unidade")
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myConexaoF.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reloads dSetFornecedor ordered by NomeFornecedor. Preencher_dSetFornecedor2 does the same
    ''' but reports success as a Boolean.
    ''' </summary>
    Sub Preencher_dSetFornecedor()
        If dSetFornecedor.Tables.Count > 0 Then dSetFornecedor.Tables.Clear()
        Try
            myConexaoF.Open()
            Dim strPeriodo As String = String.Empty
            strPeriodo = "SELECT * FROM Fornecedor ORDER BY NomeFornecedor"
            Dim CmdFornecedor As New FbCommand(strPeriodo, myConexaoF)
            objAdaptadorF.SelectCommand = CmdFornecedor
            objAdaptadorF.Fill(dSetFornecedor, "fornecedor")
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myConexaoF.Close()
        End Try
    End Sub

    Function Preencher_dSetFornecedor2() As Boolean
        If dSetFornecedor.Tables.Count > 0 Then dSetFornecedor.Tables.Clear()
        Try
            myConexaoF.Open()
            Dim strPeriodo As String = String.Empty
            strPeriodo = "SELECT * FROM Fornecedor ORDER BY NomeFornecedor"
            Dim CmdFornecedor As New FbCommand(strPeriodo, myConexaoF)
            objAdaptadorF.SelectCommand = CmdFornecedor
            objAdaptadorF.Fill(dSetFornecedor, "fornecedor")
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        Finally
            myConexaoF.Close()
        End Try
    End Function

    ''' <summary>
    ''' Reloads the item list ordered by NomeItem into table "itens". ExisteCodigoItem and
    ''' CalcularEstoqueMinimo read this dataset.
    ''' </summary>
    Sub PreencherDsetItem()
        If dSetItem.Tables.Count > 0 Then dSetItem.Tables.Clear()
        Try
            myConexaoF.Open()
            Dim strPeriodo As String = String.Empty
            strPeriodo = "SELECT * FROM item ORDER BY NomeItem"
            Dim CmdItem As New FbCommand(strPeriodo, myConexaoF)
            objAdaptadorF.SelectCommand = CmdItem
            objAdaptadorF.Fill(dSetItem, "itens")


        Catch ex As Exception
            MsgBox("Banco de dados com problemas-Preencher dSetItem." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO ao acessar banco de dados")
        Finally
            myConexaoF.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Reloads all Movimento rows ordered by IdMov. Errors are ignored and leave the dataset
    ''' without tables.
    ''' </summary>
    Sub Preencher_dSetMovimento()
        If dSetMovimento.Tables.Count > 0 Then dSetMovimento.Tables.Clear()
        Try
            myConexaoF.Open()
            Dim strPreencheDSetMovimento As String = String.Empty
            strPreencheDSetMovimento = "SELECT * FROM "
            strPreencheDSetMovimento += " Movimento "
            strPreencheDSetMovimento += " ORDER BY IdMov"
            Dim CmdMovimento As New FbCommand(strPreencheDSetMovimento, myConexaoF)
            objAdaptadorF.SelectCommand = CmdMovimento
            objAdaptadorF.Fill(dSetMovimento, "movimento")

        Catch ex As Exception
        Finally
            myConexaoF.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reloads every ItemValorUnitario row ordered by IdItem, ignoring errors.
    ''' ExisteIdItem_em_ItemValorUnitario later replaces this same dataset's content with a single
    ''' row.
    ''' </summary>
    Sub Preencher_dSetItemValorUnitario()
        If dSetItemValorUnitario.Tables.Count > 0 Then dSetItemValorUnitario.Tables.Clear()
        Try
            myConexaoF.Open()
            Dim strPreencheDSetItemValorUnitario As String = String.Empty
            strPreencheDSetItemValorUnitario = "SELECT * FROM "
            strPreencheDSetItemValorUnitario += " ItemValorUnitario "
            strPreencheDSetItemValorUnitario += " ORDER BY IdItem"
            Dim CmdItemValorUnitario As New FbCommand(strPreencheDSetItemValorUnitario, myConexaoF)
            objAdaptadorF.SelectCommand = CmdItemValorUnitario
            objAdaptadorF.Fill(dSetItemValorUnitario, "itemValoUnitario")
        Catch ex As Exception
        Finally
            myConexaoF.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the row index in dSetItem.Tables(0), not the item id, of the first item whose
    ''' trimmed column 1 equals CodItemX; the match ignores case. It returns -1 when the dataset is
    ''' unloaded or empty, the code is not found, or a read fails. The index is valid only until
    ''' dSetItem is reloaded.
    ''' </summary>
    Function ExisteCodigoItem(ByVal CodItemX As String) As Integer
        'retorna -1 se for inválido
        If dSetItem.Tables.Count <= 0 Then
            Return -1
        Else
            If dSetItem.Tables(0).Rows.Count <= 0 Then
                Return -1
            Else

                For ind = 0 To dSetItem.Tables(0).Rows.Count - 1
                    Try
                        Dim strCod As String = Trim(dSetItem.Tables(0).Rows(ind).Item(1).ToString)
                        If strCod = CodItemX Then Return ind
                    Catch ex As Exception
                        Return -1
                    End Try

                Next
                Return -1
            End If
        End If
    End Function

    ''' <summary>
    ''' Fetches the item's row with the highest IdVU. Returns True only when that row's entry price
    ''' (column 2) and exit price (column 3) equal VUentradaX and VUsaidaX. No stored price, a query
    ''' error or a difference returns False. The shared dSetItemValorUnitario is overwritten.
    ''' </summary>
    Function ExisteIdItem_em_ItemValorUnitario(ByVal IdItemX As Integer, ByVal VUentradaX As Decimal, ByVal VUsaidaX As Decimal) As Boolean

        If dSetItemValorUnitario.Tables.Count > 0 Then dSetItemValorUnitario.Tables.Clear()

        Try
            myConexaoF.Open()
            Dim strIVU As String = String.Empty
            strIVU = "SELECT * FROM  "
            strIVU += strItemValorUnitarioVersao
            strIVU += "  WHERE IdVU in (Select max(IdVU) AS idvuX from "
            strIVU += strItemValorUnitarioVersao
            strIVU += " WHERE IdItem = @parIdItem )"
            Dim cmdIVU As New FbCommand(strIVU, myConexaoF)
            cmdIVU.Parameters.Add("parIdItem", FbDbType.Integer).Value = IdItemX
            objAdaptadorF.SelectCommand = cmdIVU
            objAdaptadorF.Fill(dSetItemValorUnitario, "itemVU")
        Catch ex As Exception
        Finally
            myConexaoF.Close()
        End Try
        If dSetItemValorUnitario.Tables.Count > 0 Then

            If dSetItemValorUnitario.Tables(0).Rows.Count > 0 Then
                Dim VEX As Decimal = New Decimal
                Dim VSX As Decimal = New Decimal
                ' TryParse leaves 0 for NULL or unparsable text, so a row stored with empty prices
                ' matches a pair of zeros.
                Decimal.TryParse(dSetItemValorUnitario.Tables(0).Rows(0).Item(2).ToString, VEX)
                Decimal.TryParse(dSetItemValorUnitario.Tables(0).Rows(0).Item(3).ToString, VSX)
                If VUentradaX = VEX And VUsaidaX = VSX Then Return True Else Return False
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Reads TotalSumEnt for the item from the object named in strSumEntVersao. NULL gives 0, and a
    ''' missing row yields Nothing, which Convert.ToInt32 also turns into 0. Errors give 0 as well,
    ''' and the cursor is reset afterwards.
    ''' </summary>
    Function GetSumEntradas(ByVal IdDoItem As Integer) As Integer
        Dim dSetSum As New DataSet
        Try
            myConexaoF.Open()
            Dim strSum As String = "SELECT TotalSumEnt  FROM "
            strSum += strSumEntVersao
            strSum += " WHERE IdItem = @IdItem"
            Dim cmdSum As New FbCommand(strSum, myConexaoF)
            cmdSum.Parameters.Add("@IdItem", FbDbType.Integer).Value = IdDoItem
            Dim objValor As Object = cmdSum.ExecuteScalar()
            If DBNull.Value.Equals(objValor) Then
                Return 0
            Else
                Dim intTotalSum As Integer = Convert.ToInt32(objValor)
                Return intTotalSum
            End If
        Catch ex As Exception
            Return 0
        Finally
            myConexaoF.Close()
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' Same as GetSumEntradas, reading TotalSumSai from strSumSaiVersao.
    ''' </summary>
    Function GetSumSaidas(ByVal IdDoItem As Integer) As Integer
        Dim dSetSum As New DataSet
        Try
            myConexaoF.Open()
            Dim strSum As String = "SELECT TotalSumSai  FROM "
            strSum += strSumSaiVersao
            strSum += " WHERE IdItem = @IdItem"
            Dim cmdSum As New FbCommand(strSum, myConexaoF)
            cmdSum.Parameters.Add("@IdItem", FbDbType.Integer).Value = IdDoItem
            Dim objValor As Object = cmdSum.ExecuteScalar()
            If DBNull.Value.Equals(objValor) Then
                Return 0
            Else
                Dim intTotalSum As Integer = Convert.ToInt32(objValor)
                Return intTotalSum
            End If
        Catch ex As Exception
            Return 0
        Finally
            myConexaoF.Close()
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' Same pattern for column LucroBruto of the fixed LucroBruto object, returned as Double;
    ''' strLucroBrutoVersao is not consulted.
    ''' </summary>
    Function GetLucroBruto(ByVal IdDoItem As Integer) As Double
        Dim dSetSum As New DataSet
        Try
            myConexaoF.Open()
            Dim strSum As String = "SELECT LucroBruto  FROM "
            strSum += " LucroBruto "
            strSum += " WHERE IdItem = @IdItem"
            Dim cmdSum As New FbCommand(strSum, myConexaoF)
            cmdSum.Parameters.Add("@IdItem", FbDbType.Integer).Value = IdDoItem
            Dim objValor As Object = cmdSum.ExecuteScalar()
            If DBNull.Value.Equals(objValor) Then
                Return 0
            Else
                Dim dblTotalSum As Double = Convert.ToDouble(objValor)
                Return dblTotalSum
            End If
        Catch ex As Exception
            Return 0
        Finally
            myConexaoF.Close()
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' Returns the item's EstoqueAnterior from strEstoqueAnteriorVersao. NULL, a missing row
    ''' (Convert.ToInt32 of Nothing is 0) and errors all give 0.
    ''' </summary>
    Function GetEstoqueAnterior(ByVal IdDoItem As Integer) As Integer
        Dim strEstA As String = "SELECT EstoqueAnterior FROM "
        strEstA += strEstoqueAnteriorVersao
        strEstA += " WHERE IdItem = parIdItem"
        Try
            myConexaoF.Open()
            Dim cmdEstoqueAnterior As New FbCommand(strEstA, myConexaoF)
            cmdEstoqueAnterior.Parameters.Add("parIdItem", FbDbType.Integer).Value = IdDoItem
            Dim objNewId As Object = cmdEstoqueAnterior.ExecuteScalar()
            If objNewId Is DBNull.Value Then
                Return 0
            Else
                Dim newId As Integer = Convert.ToInt32(objNewId)
                Return newId
            End If
        Catch ex As Exception
            Return 0
        Finally
            myConexaoF.Close()
        End Try
    End Function

    ''' <summary>
    ''' Inserts a price row for the item with its entry and exit unit values and the movement day.
    ''' ExisteIdItem_em_ItemValorUnitario compares against the row with the highest IdVU. Errors are
    ''' shown, not returned.
    ''' </summary>
    Sub InsertTable_ItemValorUnitario(ByVal IdItemCurrent As Integer, ByVal valorUnitE As Double, ByVal valorUnitS As Double, ByVal diaMovimento As Date)

        Dim strTableName As String = strItemValorUnitarioVersao
        Dim strIns As String = "INSERT INTO "
        strIns += strTableName
        strIns += "  (IdItem, VUentrada, VUsaida, DiaVU) VALUES (@parIdItemCurrent, @parValorUnitE, @parValorunitS, @parDiaMovimento)"
        Dim cmdIns As New FbCommand(strIns, myConexaoF)
        cmdIns.Parameters.Add("parIdItemCurrent", FbDbType.Integer).Value = IdItemCurrent
        cmdIns.Parameters.Add("parValorUnitE", FbDbType.Numeric).Value = valorUnitE
        cmdIns.Parameters.Add("parValorUnitS", FbDbType.Numeric).Value = valorUnitS
        cmdIns.Parameters.Add("parDiaMovimento", FbDbType.Date).Value = diaMovimento
        Try
            myConexaoF.Open()
            Dim r As Integer
            r = cmdIns.ExecuteNonQuery
        Catch ex As Exception
            MsgBox("ERRO ao gravar o valor unitário. O sistema retornou: " & vbCrLf & ex.Message, MsgBoxStyle.Information, "Erro...")
        Finally
            myConexaoF.Close()
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Estimates minimum stock. Coverage days come from item column 8 (intTempoCobertura when zero
    ''' or less, 30 if the item is absent); a second value comes from column 9. Exit units from
    ''' column 14 of the exits summary are scaled to the coverage period. For month 6, 120 units
    ''' out, 45 days and column 9 = 10: (120 / 6) × 45 / 30 = 30, so (10 + 30) / 2 = 20. Without
    ''' exits, column 9's value is returned.
    ''' </summary>
    Function CalcularEstoqueMinimo(ByVal IdItemX As Integer) As Integer

        Dim estMin As Integer
        Dim mes As Integer = Now.Month
        Dim intDias As Integer = 30 'meses.
        Dim intTempCob As Integer = 0
        Dim intUnidSaida As Integer = 0
        'pegando tempo de cobertura/reposicao
        If dSetItem.Tables.Count = 0 Then PreencherDsetItem()
        For ite = 0 To dSetItem.Tables(0).Rows.Count - 1
            If IdItemX = Convert.ToInt32(dSetItem.Tables(0).Rows(ite).Item(0)) Then
                Int32.TryParse(dSetItem.Tables(0).Rows(ite).Item(8).ToString, intDias)
                If intDias <= 0 Then intDias = intTempoCobertura 'padrão
                Int32.TryParse(dSetItem.Tables(0).Rows(ite).Item(9).ToString, intTempCob)
                Exit For
            End If
        Next
        '13 lucro bruto, 14 saiu
        Dim setSaidas As New DataSet
        Try
            myConexaoF.Open()
            Dim strIUM As String = String.Empty
            strIUM = "SELECT *  FROM "
            strIUM += strSumSaiVersao
            strIUM += " WHERE IdItem = parIdItem"
            Dim cmdIMU As New FbCommand(strIUM, myConexaoF)
            cmdIMU.Parameters.Add("parIdItem", FbDbType.Integer).Value = IdItemX
            objAdaptadorF.SelectCommand = cmdIMU
            objAdaptadorF.Fill(setSaidas, "setTotal")
        Catch ex As Exception
            Return intTempCob
        Finally
            myConexaoF.Close()
        End Try
        If setSaidas.Tables.Count > 0 Then
            If setSaidas.Tables(0).Rows.Count > 0 Then
                Int32.TryParse(setSaidas.Tables(0).Rows(0).Item(14).ToString, intUnidSaida)
            Else
                Return intTempCob
            End If
        Else
            Return intTempCob
        End If

        If intUnidSaida <= 0 Then
            Return intTempCob
        End If

        ' The divisor is the current month number, 1 to 12. A result with a fraction is rounded
        ' when stored in the Integer.
        Dim resulMin As Double = (intUnidSaida / mes) * intDias / 30
        intUnidSaida = Convert.ToInt32(resulMin)
        If intTempCob = 0 Then
            estMin = intUnidSaida
            Return intUnidSaida
        Else
            estMin = intTempCob + intUnidSaida
            ' 1 is returned directly because 1 / 2 = 0.5 would round to 0 under banker's rounding.
            ' Other halves also round to even, so 41 / 2 = 20.5 gives 20.
            If estMin = 1 Then Return 1
            estMin = estMin / 2
            Return estMin
        End If

    End Function

    ''' <summary>
    ''' Reloads the participants of one event, ordered by name. On error it adds an empty
    ''' "Participante" table if none exists, so code reading Tables(0) still finds a table.
    ''' </summary>
    Sub Preencher_dSetParticipantes_porEvento(ByVal IdEventoX As Integer)
        If dSetParticipante.Tables.Count > 0 Then dSetParticipante.Tables.Clear()
        Try
            myConexaoF.Open()
            Dim strPeriodo As String = String.Empty
            strPeriodo = "SELECT * FROM Participante WHERE IdEvento = @IdEvento ORDER BY NomeParticipante"
            Dim CmdParticip As New FbCommand(strPeriodo, myConexaoF)
            CmdParticip.Parameters.Add("@IdEvento", FbDbType.Integer).Value = IdEventoX
            objAdaptadorF.SelectCommand = CmdParticip
            objAdaptadorF.Fill(dSetParticipante, "Participante")
        Catch ex As Exception
            MsgBox(ex.Message)
            If dSetParticipante.Tables.Count = 0 Then dSetParticipante.Tables.Add("Participante")
        Finally
            myConexaoF.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same parsing as ValidarSerial_LivroRFAnual_OKOK, but the program must be eIgreja, the click
    ''' counter is left alone, and strProgramaNumero is stored. Any three-character code returns
    ''' True; serialValido tells whether the program matched.
    ''' </summary>
    Function ValidarSerial_Anual_OLD() As Boolean

        '####################
        strNomeEmpresa = strNomeEmpresaStandard
        Dim serialKey As String = String.Empty
        serialKey = LerCriarSerialKey()
        If serialKey = String.Empty Then
            strNumeroSerial = strNomeEmpresaStandard
            serialValido = False
            Return False
        End If
        strNumeroSerial = serialKey
        serialKey = DescriptografarString(serialKey)

        If serialKey = String.Empty Then
            strNumeroSerial = strNomeEmpresaStandard
            serialValido = False
            Return False
        End If
        '####################
        Dim serial = serialKey
        Dim arrSer = serial.ToCharArray()
        Dim strNome As String = String.Empty
        Dim strDia As String = String.Empty
        Dim strCode As String = String.Empty

        Dim iCh As Integer = 0
        For Each letra As Char In arrSer
            If letra = "*" Then
                iCh = iCh + 1
            Else
                Select Case iCh
                    Case 0
                        strNome += letra
                    Case 1
                        strDia += letra
                    Case 2
                        strCode += letra
                End Select
            End If
        Next
        strNomeEmpresa = strNome
        Date.TryParse(strDia, diaExpira)
        If strCode.Length <> 3 Then
            serialValido = False
            Return False
        End If
        strServidorCliente = strCode.Substring(2, 1)
        strProgramaNumero = strCode.Substring(0, 2)
        Try
            Dim intPN As Integer = 0
            Int32.TryParse(strProgramaNumero, intPN)
            strPrograma = arrPrograma(intPN).ToString
        Catch ex As Exception
            strPrograma = "Teste"
            strProgramaNumero = "00"
        End Try
        If strPrograma = "eIgreja" Then
            serialValido = True
        Else
            serialValido = False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Decides whether an operation may run. With a valid serial, everything is allowed until
    ''' diaExpira is before today. Without one, only code 2 is checked: the counter must not exceed
    ''' cliquesPermitidos, and an allowed run adds a click via AddClique_NewigrDll. Codes 1, 3, 4
    ''' and any other value fall out of the Select without a Return, so the function yields False.
    ''' </summary>
    Function Verificar_PermitirOperacao_Anual_OLD(ByVal intOperacao As Integer) As Boolean
        Dim hoje = Now.ToShortDateString
        ' Round-tripping through ToShortDateString drops the time, so the serial is still accepted
        ' on its expiry day.
        Dim dtHoje As Date = Convert.ToDateTime(hoje)

        If serialValido Then
            If diaExpira >= dtHoje Then
                Return True
            Else
                MsgBox("Operação NÃO realizada." & vbCrLf & "Serial expirado." & vbCrLf & "Veja como renovar sua licença no menu Serial/Obter Serial.", MsgBoxStyle.Information, "Licença vencida...")
                Return False
            End If
        ElseIf Not serialValido Then
            Dim x As Integer = -1
            Select Case intOperacao
                Case 1   'abrir livro
                Case 2 'cadastrar
                    ' TryParse sets x to 0 when the counter text does not parse, so an unreadable
                    ' counter allows the operation. With an allowance of 50, "50" passes and
                    ' becomes "51", and "51" is refused.
                    Int32.TryParse(strCliquesPermitidos, x)
                    If x > cliquesPermitidos Then
                        MsgBox("Operação não realizada." & vbCrLf & "Entre com um serial válido." & vbCrLf & "Detalhes no menu Serial/Obter Serial.", MsgBoxStyle.Information, "Licença inválida...")
                        Windows.Forms.Cursor.Current = Cursors.Default
                        Return False
                    Else
                        AddClique_NewigrDll()
                        Return True
                    End If
                Case 3 'Lançar
                Case 4 'Sair
            End Select
        End If
    End Function

    ''' <summary>
    ''' Same rules as Verificar_PermitirOperacao_Anual_OLD, including the False result for codes
    ''' other than 2 when no serial is valid.
    ''' </summary>
    Function Verificar_PermitirOperacao_Anual_Simplificado(ByVal intOperacao As Integer) As Boolean
        Dim hoje = Now.ToShortDateString
        Dim dtHoje As Date = Convert.ToDateTime(hoje)

        If serialValido Then
            If diaExpira >= dtHoje Then
                Return True
            Else
                MsgBox("Operação NÃO realizada." & vbCrLf & "Serial expirado." & vbCrLf & "Veja como renovar sua licença no menu Serial/Obter Serial.", MsgBoxStyle.Information, "Licença vencida...")
                Return False
            End If
        ElseIf Not serialValido Then
            Dim x As Integer = -1
            Select Case intOperacao
                Case 1   'abrir livro
                Case 2 'cadastrar
                    Int32.TryParse(strCliquesPermitidos, x)
                    If x > cliquesPermitidos Then
                        MsgBox("Operação NÃO realizada." & vbCrLf & "Entre com um serial válido." & vbCrLf & "Detalhes no menu Serial/Obter Serial.", MsgBoxStyle.Information, "Licença inválida...")
                        Windows.Forms.Cursor.Current = Cursors.Default
                        Return False
                    Else
                        AddClique_NewigrDll()
                        Return True
                    End If
                Case 3 'Lançar
                Case 4 'Sair
            End Select
        End If
    End Function

    ''' <summary>
    ''' Resets the serial globals to trial values, parses serialKey.txt into local *Espera copies,
    ''' and commits them only if every check passes. A rejected serial therefore leaves no partial
    ''' values. The text must be name*date*code, e.g. "Nome Igreja*&lt;data&gt;*08S": a name over
    ''' three characters, a parseable date, and a code of two program digits plus "S" or "C" ("C"
    ''' only when versaoClient is True). The program must be eIgreja.
    ''' </summary>
    Function ValidarSerial_Anual_Simplificado() As Boolean
        strNumeroSerial = strNomeEmpresaStandard
        strNomeEmpresa = strNomeEmpresaStandard
        strServidorCliente = "S"
        strProgramaNumero = "00"
        strPrograma = "Teste"

        Dim dia As Date
        Dim bolDia As Boolean
        Dim itm As Integer
        Dim arrSer As Char()
        Dim serialKey As String = String.Empty
        Dim strEmpresa As String = String.Empty
        Dim strPrg As String = String.Empty
        Dim strCode As String = String.Empty
        Dim strSerialEspera As String = String.Empty

        Dim strEmpEspera As String = strNomeEmpresaStandard
        Dim strPrgNumEspera As String = "00"
        Dim strServCliEspera As String = String.Empty
        Dim strProgramaEspera As String = "eIgreja - em testes"

        serialKey = LerCriarSerialKey()
        If serialKey = String.Empty Then
            serialValido = False
            Return False
        End If
        strSerialEspera = serialKey
        serialKey = DescriptografarString(serialKey)
        If serialKey = String.Empty Then
            serialValido = False
            Return False
        End If
        '####################
        Dim serial = serialKey
        arrSer = serial.ToCharArray()
        strEmpresa = String.Empty
        strPrg = String.Empty
        strCode = String.Empty

        itm = 0
        For Each letra As Char In arrSer
            If letra = "*" Then
                itm = itm + 1
            Else
                Select Case itm
                    Case 0
                        strEmpresa += letra
                    Case 1
                        strPrg += letra
                    Case 2
                        strCode += letra
                End Select
            End If
        Next
        strEmpEspera = strEmpresa
        ' A name of three or fewer characters is taken to mean the text is not a serial: "ABC" is
        ' rejected, "ABCD" accepted.
        If strEmpEspera.Length <= 3 Then
            'tamanho da strEmpresa menor que 3. Logo, nao é serial
            serialValido = False
            Return False
        End If
        '#validou nome da empresa
        bolDia = Date.TryParse(strPrg, dia)
        If Not bolDia Then
            serialValido = False
            Return False
        End If

        If strCode.Length <> 3 Then
            serialValido = False
            Return False
        End If
        strServCliEspera = strCode.Substring(2, 1)
        If strServCliEspera = "S" Or strServCliEspera = "C" Then
            'ok
            If versaoClient Then
                If strServCliEspera <> "C" Then
                    serialValido = False
                    Return False
                End If
            End If
        Else
            serialValido = False
            Return False
        End If
        strPrgNumEspera = strCode.Substring(0, 2)
        Try
            itm = 0
            ' TryParse gives 0 for non-numeric digits, which selects "Teste" and fails the final
            ' check. A number above 9 throws and is caught below.
            Int32.TryParse(strPrgNumEspera, itm)
            strProgramaEspera = arrPrograma(itm).ToString
        Catch ex As Exception
            serialValido = False
            Return False
        End Try
        If strProgramaEspera = "eIgreja" Then
            'serial validado
            strNumeroSerial = Trim(strSerialEspera)
            strNomeEmpresa = Trim(strEmpEspera)
            diaExpira = dia
            strServidorCliente = strServCliEspera
            strProgramaNumero = Trim(strPrgNumEspera)
            strPrograma = Trim(strProgramaEspera)
            serialValido = True
            Return True
        Else
            serialValido = False
            Return False
        End If
    End Function

    ''' <summary>
    ''' Parses like ValidarSerial_Anual_OLD, but resets strNumeroSerial to the placeholder and
    ''' returns False on code-length and program-index failures. A well-formed serial for another
    ''' program still returns True, with serialValido False.
    ''' </summary>
    Function ValidarSerial_Anual_Simplificado_OLD() As Boolean

        '####################
        strNomeEmpresa = strNomeEmpresaStandard
        Dim serialKey As String = String.Empty
        serialKey = LerCriarSerialKey()
        If serialKey = String.Empty Then
            strNumeroSerial = strNomeEmpresaStandard
            serialValido = False
            Return False
        End If
        strNumeroSerial = serialKey
        serialKey = DescriptografarString(serialKey)

        If serialKey = String.Empty Then
            strNumeroSerial = strNomeEmpresaStandard
            serialValido = False
            Return False
        End If
        '####################
        Dim serial = serialKey
        Dim arrSer = serial.ToCharArray()
        Dim strNome As String = String.Empty
        Dim strDia As String = String.Empty
        Dim strCode As String = String.Empty

        Dim iCh As Integer = 0
        For Each letra As Char In arrSer
            If letra = "*" Then
                iCh = iCh + 1
            Else
                Select Case iCh
                    Case 0
                        strNome += letra
                    Case 1
                        strDia += letra
                    Case 2
                        strCode += letra
                End Select
            End If
        Next
        strNomeEmpresa = strNome
        Date.TryParse(strDia, diaExpira)
        If strCode.Length <> 3 Then
            strNumeroSerial = strNomeEmpresaStandard
            serialValido = False
            Return False
        End If
        strServidorCliente = strCode.Substring(2, 1)
        strProgramaNumero = strCode.Substring(0, 2)
        Try
            Dim intPN As Integer = 0
            Int32.TryParse(strProgramaNumero, intPN)
            strPrograma = arrPrograma(intPN).ToString
        Catch ex As Exception
            strNumeroSerial = strNomeEmpresaStandard
            serialValido = False
            Return False
        End Try
        If strPrograma = "eIgreja" Then
            serialValido = True
        Else
            serialValido = False
        End If
        Return True
    End Function

End Module
