Imports System.IO
Imports System.Reflection
Imports FirebirdSql.Data.FirebirdClient

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Test helpers: a fresh database per test and answers to the modal windows the program opens.</summary>
''' <summary>Base of the test classes: a fresh scratch database before each test.</summary>
Public MustInherit Class Teste
    Implements IDisposable
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts on its own copied database.
    ''' </summary>
    Protected Sub New()
        BancoNovo()
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Clearing the action means a later test's modal forms are closed instead of being passed
        ' to an old action.
        AcaoForm = Nothing
    End Sub
End Class

Public Module Ajuda
    ''' <summary>
    ''' Text of each message box shown, in order, for assertions.
    ''' </summary>
    Public ReadOnly Mensagens As New List(Of String)
    ''' <summary>
    ''' Answers are used in order for message boxes. When the queue is empty, Yes/No boxes get Yes
    ''' and the rest get OK.
    ''' </summary>
    Public ReadOnly Respostas As New Queue(Of DialogResult)
    ''' <summary>Called for each modal form that is not a message box; the test fills and closes it.</summary>
    Public AcaoForm As Action(Of Form)
    Private WithEvents tmr As Timer
    ''' <summary>
    ''' True while an AcaoForm call is queued or running, so the timer does not start a second one.
    ''' </summary>
    Private emAcao As Boolean

    ''' <summary>
    ''' Counts the databases made in this run, so each test gets a new file such as teste3.fdb.
    ''' </summary>
    Private numero As Integer

    ''' <summary>Points the program at a new copy of the database the build made and clears the
    ''' module's state.</summary>
    Public Sub BancoNovo()
        ' One timer serves the whole run. A Windows Forms timer ticks on the message loop, which a
        ' modal dialog keeps running, so it can answer dialogs while ShowDialog blocks the test.
        If tmr Is Nothing Then
            tmr = New Timer With {.Interval = 50}
            tmr.Start()
        End If
        numero += 1
        Dim banco As String = Path.Combine(Application.StartupPath, "teste" & numero & ".fdb")
        File.Copy(Path.Combine(Application.StartupPath, "modelo", "eigreja.fdb"), banco, True)
        DatabaseFirebird_Embedded()
        ' The database file name in the connection string is swapped for the copy, so
        ' "/eigreja.fdb" becomes, for example, "/teste1.fdb". This works only if the string
        ' contains that text.
        strConexaoF = strConexaoF.Replace("/eigreja.fdb", "/" & Path.GetFileName(banco))
        myConexaoF.ConnectionString = strConexaoF
        ' Clears every public DataSet field of ModuloIgreja, found by reflection, so no table
        ' filled by one test is seen by the next.
        For Each campo As FieldInfo In GetType(frmMainIni).Assembly.GetType("eIgreja.ModuloIgreja").GetFields()
            If campo.FieldType Is GetType(DataSet) Then CType(campo.GetValue(Nothing), DataSet).Tables.Clear()
        Next
        Mensagens.Clear()
        Respostas.Clear()
        AcaoForm = Nothing
        Dim ano As String = Now.Year.ToString
        strLivroVersao = "SALDO" & ano : strSaldoVersao = "SALDO" & ano
        strEntradaSaidaVersao = "EntradaSaida" & ano : strSaldoAnteriorVersao = "SaldoAnterior" & ano
        arrLivroVersao = GetTablesLivro()
        serialValido = False
        ' Each test begins in the trial state, with serialValido False and strCliquesPermitidos
        ' "1".
        WriteNewigrDll("123456", "1")
        strCliquesPermitidos = "1"
    End Sub

    ''' <summary>Registers a histórico de entrada, one de saída and a person; returns their ids.</summary>
    Public Function Cadastros() As Integer()
        Executar("INSERT INTO Historico (CodHistorico, NomeHistorico, ESHistorico) VALUES ('1.1', 'Dizimo', 'T')")
        Executar("INSERT INTO Historico (CodHistorico, NomeHistorico, ESHistorico) VALUES ('2.1', 'Energia', 'F')")
        Executar("INSERT INTO Pessoa (IdTipo, NomePessoa, CpfCnpj) VALUES (1, 'Maria', '')")
        ' Ids are read back rather than assumed. ExecuteScalar returns the first column of the
        ' first row, so this relies on these being the only históricos of each kind.
        Return {Convert.ToInt32(Executar("SELECT IdHistorico FROM Historico WHERE ESHistorico='T'")),
                Convert.ToInt32(Executar("SELECT IdHistorico FROM Historico WHERE ESHistorico='F'")),
                Convert.ToInt32(Executar("SELECT MAX(IdPessoa) FROM Pessoa"))}
    End Function

    ''' <summary>
    ''' Uses its own connection rather than myConexaoF. It returns the first column of the first
    ''' row, or Nothing when there are no rows.
    ''' </summary>
    Public Function Executar(ByVal sql As String) As Object
        Using c As New FbConnection(strConexaoF)
            c.Open()
            Using cmd As New FbCommand(sql, c)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    Public Function Tabela(ByVal sql As String) As DataTable
        Dim t As New DataTable
        Using c As New FbConnection(strConexaoF)
            Using a As New FbDataAdapter(sql, c)
                ' Fill opens and closes the closed connection itself.
                a.Fill(t)
            End Using
        End Using
        Return t
    End Function

    Private Sub tmr_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmr.Tick
        ' Copied to a list because closing a form changes Application.OpenForms during the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal OrElse Not f.Visible Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                ' Reads private fields of the runtime's MessageBoxForm by reflection: msgbox_text
                ' for the text and its MessageBoxButtons field for the buttons.
                Dim campos = f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic)
                Mensagens.Add(Convert.ToString(campos.First(Function(c) c.Name = "msgbox_text").GetValue(f)))
                Dim botoes As MessageBoxButtons = campos.First(Function(c) c.FieldType Is GetType(MessageBoxButtons)).GetValue(f)
                If Respostas.Count > 0 Then
                    f.DialogResult = Respostas.Dequeue()
                ElseIf botoes = MessageBoxButtons.YesNo OrElse botoes = MessageBoxButtons.YesNoCancel Then
                    f.DialogResult = DialogResult.Yes
                Else
                    f.DialogResult = DialogResult.OK
                End If
            ElseIf emAcao Then
                Continue For
            ElseIf AcaoForm IsNot Nothing Then
                ' Run after this tick returns, so message boxes the action opens are answered too.
                emAcao = True
                f.BeginInvoke(New Action(Sub()
                                             Try
                                                 AcaoForm(f)
                                             Finally
                                                 emAcao = False
                                             End Try
                                         End Sub))
            Else
                ' With no AcaoForm set, any other modal form is closed at once.
                f.Close()
            End If
            ' Only the first matching form is handled per tick. The rest wait for the next tick,
            ' 50 ms later.
            Return
        Next
    End Sub
End Module
