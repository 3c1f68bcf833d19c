Imports System.Reflection

Public Class CadastrosTests
    Inherits Teste

    ''' <summary>Raises the control's KeyPress handlers (Mono's MaskedTextBox never raises KeyPress itself).</summary>
    Private Shared Sub Digitar(ByVal c As Control, ByVal tecla As Char)
        ' Control keeps its KeyPress handlers in the component's EventHandlerList under one
        ' private static key object, and reading that field gives the key to look them up.
        Dim chave As Object = GetType(Control).GetField("KeyPressEvent", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
        ' Events is Component's non-public handler list for each instance, so it can only be
        ' reached through reflection.
        Dim eventos = CType(GetType(System.ComponentModel.Component).GetProperty("Events", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(c), System.ComponentModel.EventHandlerList)
        ' Invokes the combined handler delegate with the control as sender; when no handler is
        ' attached the lookup gives Nothing and nothing runs.
        eventos(chave)?.DynamicInvoke(c, New KeyPressEventArgs(tecla))
    End Sub

    <Fact>
    Public Sub Tipo_incluir_alterar_excluir_e_recusas()
        Using f As New frmTipo()
            f.Show()
            f.txtNomeTipo.Text = "Visitante"
            f.btnSalvar.PerformClick()
            Dim id As Integer = Convert.ToInt32(Executar("SELECT IdTipo FROM Tipo WHERE NomeTipo = 'Visitante'"))
            ' intIdTipo tells the form which type is current, so setting it to the new id turns
            ' the next save into a rename of that row.
            intIdTipo = id
            f.txtNomeTipo.Text = "Visitantes"
            f.btnSalvar.PerformClick()
            Assert.Equal(1, Convert.ToInt32(Executar("SELECT COUNT(*) FROM Tipo WHERE NomeTipo = 'Visitantes'")))

            ' Pointing at id 1 makes the delete stop at the denial message for the protected
            ' types.
            intIdTipo = 1
            f.btnExcluir.PerformClick()
            Assert.Contains("Negada Exclusão de Dizimistas e Igreja.", Mensagens)
            ' A person of the new type puts the type in use, so this delete is refused; after the
            ' person is removed the delete goes through and the count is back to 2.
            Executar("INSERT INTO Pessoa (IdTipo, NomePessoa) VALUES (" & id & ", 'Ana')")
            intIdTipo = id
            f.btnExcluir.PerformClick()
            Assert.Contains(Mensagens, Function(m) m.StartsWith("Não é possível excluir o Tipo selecionado!"))
            Executar("DELETE FROM Pessoa")
            intIdTipo = id
            f.btnExcluir.PerformClick()
            Assert.Equal(2, Convert.ToInt32(Executar("SELECT COUNT(*) FROM Tipo")))
        End Using
    End Sub

    <Fact>
    Public Sub Historico_de_entrada_e_de_saida_incluir_alterar_excluir()
        Using f As New frmHistorico()
            f.Show()
            ' The Entrada or Saída radio button decides the flag stored with a new history: 'T'
            ' for entrada and 'F' for saída, as the two asserts below check.
            f.rbEntrada.PerformClick()
            f.btnNovoHistorico.PerformClick()
            f.txtCodHistorico.Text = "1.1"
            f.txtHistorico.Text = "Oferta"
            f.btnSalvarHistorico.PerformClick()
            f.rbSaida.PerformClick()
            f.btnNovoHistorico.PerformClick()
            f.txtCodHistorico.Text = "2.1"
            f.txtHistorico.Text = "Agua"
            f.btnSalvarHistorico.PerformClick()
            Assert.Equal("T", Executar("SELECT ESHistorico FROM Historico WHERE NomeHistorico = 'Oferta'"))
            Assert.Equal("F", Executar("SELECT ESHistorico FROM Historico WHERE NomeHistorico = 'Agua'"))

            ' dgvHS lists the saída histories and dgvHE the entrada ones; choosing row 0 makes the
            ' next save or delete act on that history.
            f.dgvHS.CurrentCell = f.dgvHS.Rows(0).Cells(2)
            f.dgvHS.Rows(0).Selected = True
            f.txtHistorico.Text = "Agua e luz"
            f.btnSalvarHistorico.PerformClick()
            Assert.Equal("Agua e luz", Executar("SELECT NomeHistorico FROM Historico WHERE ESHistorico = 'F'"))

            f.dgvHS.CurrentCell = f.dgvHS.Rows(0).Cells(2)
            f.dgvHS.Rows(0).Selected = True
            f.btnExcluirHistorico.PerformClick()
            f.rbEntrada.PerformClick()
            f.dgvHE.CurrentCell = f.dgvHE.Rows(0).Cells(2)
            f.dgvHE.Rows(0).Selected = True
            f.btnExcluirHistorico.PerformClick()
            Assert.Equal(0, Convert.ToInt32(Executar("SELECT COUNT(*) FROM Historico")))

            'Entrada selecionada, depois Saída: o novo histórico é incluído, a entrada fica
            f.btnNovoHistorico.PerformClick()
            f.txtHistorico.Text = "Oferta"
            f.btnSalvarHistorico.PerformClick()
            f.dgvHE.CurrentCell = f.dgvHE.Rows(0).Cells(2)
            f.dgvHE.Rows(0).Selected = True
            f.rbSaida.PerformClick()
            f.txtHistorico.Text = "Gas"
            f.btnSalvarHistorico.PerformClick()
            Assert.Equal("T", Executar("SELECT ESHistorico FROM Historico WHERE NomeHistorico = 'Oferta'"))
            Assert.Equal("F", Executar("SELECT ESHistorico FROM Historico WHERE NomeHistorico = 'Gas'"))
        End Using
    End Sub

    <Fact>
    Public Sub Evento_e_participantes_incluir_alterar_listar_excluir()
        Using f As New frmEvento()
            f.Show()
            f.btnNovo.PerformClick()
            f.txtNomeEvento.Text = "Retiro"
            f.txtDiaEvento.Text = "10/01/" & Now.Year
            ' A keystroke in the name box, like the one in the date box below, is what lets Salvar
            ' act on this record.
            Digitar(f.txtNomeEvento, "o"c)
            f.btnSalvar.PerformClick()
            Dim id As Integer = Convert.ToInt32(Executar("SELECT IdEvento FROM Evento"))
            ' Saving leaves the new event's id in the shared IdEventoSelecionado.
            Assert.Equal(id, IdEventoSelecionado)

            'Só a data muda: a tecla na data habilita o Salvar
            f.btnSalvar.Enabled = False
            f.txtDiaEvento.Text = "12/01/" & Now.Year
            Digitar(f.txtDiaEvento, "2"c)
            Assert.True(f.btnSalvar.Enabled)
            f.btnSalvar.PerformClick()
            Assert.Equal(New Date(Now.Year, 1, 12), Executar("SELECT DiaEvento FROM Evento"))

            'Outro usuário inclui um participante (de outro evento) logo depois desta inclusão
            Dim outroUsuario As StateChangeEventHandler =
                Sub(s, ev)
                    ' Runs on every state change of the shared connection but inserts only once:
                    ' when the connection opens and the first participant already exists, a row
                    ' for event id + 1 is added.
                    If ev.CurrentState = ConnectionState.Open AndAlso Convert.ToInt32(Executar("SELECT COUNT(*) FROM Participante")) = 1 Then
                        Executar("INSERT INTO Participante (IdEvento, NomeParticipante) VALUES (" & (id + 1) & ", 'Outro')")
                    End If
                End Sub
            ' AcaoForm receives each window the event form opens; only the participant window is
            ' driven, and any other window is closed at once.
            AcaoForm = Sub(frm)
                           Dim p = TryCast(frm, frmEventoParticipantes)
                           If p Is Nothing Then frm.Close() : Return
                           p.btnNovo.PerformClick()
                           p.txtNomeParticipante.Text = "Carl"
                           p.txtEmailParticipante.Text = "c@x.org"
                           Digitar(p.txtNomeParticipante, "l"c)
                           ' The handler is attached only around the first save, so the other
                           ' event's row appears right after this insert, and the rename below
                           ' must still update this participant rather than that one.
                           AddHandler myConexaoF.StateChange, outroUsuario
                           p.btnSalvar.PerformClick()
                           RemoveHandler myConexaoF.StateChange, outroUsuario
                           p.txtNomeParticipante.Text = "Carlos"
                           Digitar(p.txtNomeParticipante, "s"c)
                           p.btnSalvar.PerformClick()
                           p.btnSalvar.Enabled = False
                           p.Close()
                       End Sub
            ' The control offers no public way to raise Click here, so its protected OnClick is
            ' invoked through reflection to open the participant window.
            GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.picEditarParticipante, {EventArgs.Empty})
            Assert.Equal("Carlos", Executar("SELECT NomeParticipante FROM Participante WHERE IdEvento = " & id))
            Assert.Equal("Outro", Executar("SELECT NomeParticipante FROM Participante WHERE IdEvento = " & (id + 1)))

            ' The event now falls on 12 January, so a listing that starts on 1 February finds
            ' nothing.
            f.mskDiaInicial.Text = "01/02/" & Now.Year
            f.btnListar.PerformClick()
            Assert.Equal(0, dSetEvento.Tables(0).Rows.Count)
            f.mskDiaInicial.Text = "01/01/" & Now.Year
            ' Pointing the connection at another database file makes the listing come back empty;
            ' restoring the string brings back the one event.
            myConexaoF.ConnectionString = strConexaoF.Replace(".fdb", "-sem.fdb")
            f.btnListar.PerformClick()
            Assert.Equal(0, dSetEvento.Tables(0).Rows.Count)
            myConexaoF.ConnectionString = strConexaoF
            f.btnListar.PerformClick()
            Assert.Equal(1, dSetEvento.Tables(0).Rows.Count)

            f.dgvEvento.CurrentCell = f.dgvEvento.Rows(0).Cells(1)
            f.dgvEvento.Rows(0).Selected = True
            f.btnExcluir.PerformClick()
            Assert.Equal(0, Convert.ToInt32(Executar("SELECT COUNT(*) FROM Evento")))
            f.btnSalvar.Enabled = False
        End Using
    End Sub

    <Fact>
    Public Sub Incluir_ano_com_data_em_branco_usa_31_12_do_ano_anterior()
        Using q As New frmIncluirAnoQualquer()
            q.Show()
            ' The day box is left blank, so for year now+2 the closing day defaults to 31/12 of
            ' now+1, and 5,00 is parsed as 5.
            q.txtAnoAincluir.Text = (Now.Year + 2).ToString
            q.txtSaldoAnterior.Text = "5,00"
            q.btnOk.PerformClick()
        End Using
        Assert.True(anoValido)
        Assert.Equal(New Date(Now.Year + 1, 12, 31), dteDiaAnterior)
        Assert.Equal(5D, decSaldoAnterior)
    End Sub

    <Fact>
    Public Sub Rede_mostra_o_endereco_do_banco_neste_computador()
        Using f As New frmRede()
            f.Show()
            ' The expected text is the computer name, a colon, then the database file in the
            ' program's folder.
            Assert.Equal(My.Computer.Name & ":" & Application.StartupPath & "\eigreja.fdb", f.txtNome.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Historicos_de_frmHistorico_e_do_livro_caixa_sao_os_mesmos()
        Cadastros()
        Using h As New frmHistorico(), f As New frmMainFlow()
            h.Show()
            f.Show()
            ' The main form's combo starts with the one history Cadastros seeds; after a new
            ' entrada history is saved in frmHistorico, both the combo and the entrada grid show 2
            ' without being reopened.
            Assert.Equal(1, f.cmbHistorico.Items.Count)
            h.rbEntrada.PerformClick()
            h.btnNovoHistorico.PerformClick()
            h.txtCodHistorico.Text = "1.2"
            h.txtHistorico.Text = "Oferta"
            h.btnSalvarHistorico.PerformClick()
            Assert.Equal(2, h.dgvHE.Rows.Count)
            Assert.Equal(2, f.cmbHistorico.Items.Count)
        End Using
    End Sub
End Class
