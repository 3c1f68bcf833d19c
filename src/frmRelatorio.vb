' Builds and shows cash-book reports in a ReportViewer. Each toolbar handler sets the shared
' reportIndex, refills the shared dSetRelatorio from the database and then calls PreencherReport.
' The database is Firebird through myConexaoF, or OleDb through myConexao in the older routines.
' PreencherReport picks the .rdlc file, binds the named data sources and sets the report
' parameters for that index. Opening and closing balances travel through the module fields
' saldoAnterior and saldoAtual and through this form's sumE and sumS, so the helpers that compute
' them must run before PreencherReport. The working year comes from characters 5 to 8 of the table
' name in strSaldoVersao, and string comparisons here ignore letter case.
Option Compare Text
Imports Microsoft.Reporting.WinForms

Public Class frmRelatorio

    ''' <summary>
    ''' Running totals of entrada and saida summed by AddColuna_em_dSetRelatorio. They are zeroed at
    ''' the start of each run of that method and read only by the detail reports (cases 3 and 4) in
    ''' PreencherReport. They keep the last run's totals until the next run.
    ''' </summary>
    Private sumE As New Decimal, sumS As New Decimal
    ''' <summary>
    ''' On load the viewer's built-in label and toolbar tooltips are relabelled before the first
    ''' refresh, and lblAno shows the working year.
    ''' </summary>
    Private Sub frmRelatorio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call customizeReportViewer(rpvLivro)
        rpvLivro.RefreshReport()

        ' Substring(5, 4) takes the four characters after a five-character prefix, the same shape
        ' Preencher_AnualTotal rebuilds as "Saldo" & year. A name shorter than nine characters
        ' throws ArgumentOutOfRangeException here.
        lblAno.Text = strSaldoVersao.Substring(5, 4)

        rpvLivro.RefreshReport()
    End Sub

    ''' <summary>
    ''' Refills cmbDia with the numbers 1 up to the month's day count; a count of 30 gives items 1
    ''' through 30, so SelectedIndex + 1 read elsewhere is the day number.
    ''' </summary>
    Private Sub PreencherComboDias(ByVal mesX As Integer, ByVal anoX As Integer)
        Dim diasMes As Integer = GerarDiasDoMes(mesX, anoX)
        cmbDia.Items.Clear()
        For dia As Integer = 0 To diasMes - 1
            cmbDia.Items.Add(dia + 1)
        Next
    End Sub
    ''' <summary>
    ''' mesX is 0-based (the cmbMes index), so it indexes arrDiasDoMes directly and 1 means
    ''' February. Only that month is adjusted: when anox Mod 4 is 0 the count becomes 29, otherwise
    ''' the table value is returned unchanged.
    ''' </summary>
    Public Function GerarDiasDoMes(ByVal mesX As Integer, ByVal anox As Integer) As Integer
        Dim diasMes As Integer = arrDiasDoMes(mesX)
        Dim year As Integer = anox Mod 4
        If mesX = 1 Then
            If year = 0 Then diasMes = 29
        End If
        Return diasMes
    End Function

    ''' <summary>
    ''' Keeps the panel 10 pixels inside the client area on the right and bottom, and keeps the
    ''' viewer 30 pixels narrower and 20 pixels shorter than the panel. A client area 800 wide gives
    ''' a panel of 790 and a viewer of 760, and Panel2 follows Panel1's width.
    ''' </summary>
    Private Sub frmRelatorio_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        Panel1.Width = Me.ClientSize.Width - 10
        rpvLivro.Width = Panel1.Width - 30
        Panel1.Height = Me.ClientSize.Height - Panel1.Top - 10
        rpvLivro.Height = Panel1.Height - 20
        Panel2.Width = Panel1.Width
    End Sub
    'Essa função permite acessar o objeto e suas propriedade para customização. Customização foi feita para idioma em portugues.
    Public Sub customizeReportViewer(ByVal ctrl As Control)
        ' Walks the control tree depth-first: every child is checked, and any child with children
        ' of its own is passed back into this method, so labels and toolbars nested inside the
        ' ReportViewer are reached.
        For Each c As Control In ctrl.Controls
            If TypeOf c Is Label Then
                Dim lbl As Label = CType(c, Label)
                ' Under Option Compare Text this Case matches the control name regardless of
                ' letter case.
                Select Case lbl.Name
                    Case "LblGeneratingReport"
                        lbl.Text = "Relatório carregando. Aguarde, por favor... "
                End Select
            End If
            ' Tooltips are set by fixed position, so any ToolStrip found in the tree must have at
            ' least 22 items or the indexer throws. Positions 3, 7, 11, 16 and 20 are left
            ' untouched.
            If TypeOf c Is ToolStrip Then
                Dim ts As ToolStrip = CType(c, ToolStrip)
                ts.Items(0).ToolTipText = "Primeira Página"
                ts.Items(1).ToolTipText = "Página Anterior"
                ts.Items(2).ToolTipText = "Página Atual"
                ts.Items(4).ToolTipText = "Total de páginas"
                ts.Items(5).ToolTipText = "Próxima Página"
                ts.Items(6).ToolTipText = "Última página"
                ts.Items(8).ToolTipText = "Voltar ao início"
                ts.Items(9).ToolTipText = "Parar"
                ts.Items(10).ToolTipText = "Refazer"
                ts.Items(12).ToolTipText = "Imprimir"
                ts.Items(13).ToolTipText = "Preview"
                ts.Items(14).ToolTipText = "Configurar Página"
                ts.Items(15).ToolTipText = "Salvar"
                ts.Items(17).ToolTipText = "Ampliar/Reduzir"
                ts.Items(18).ToolTipText = "Texto a Pesquisar"
                ts.Items(19).ToolTipText = "Pesquisar"
                ts.Items(21).ToolTipText = "Pesquisar o próximo"
            End If
            rpvLivro.ShowPrintButton = False
            rpvLivro.ShowPrintButton = True

            If c.HasChildren Then
                Call customizeReportViewer(c)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Turns the current reportIndex into a rendered report. Reset clears the viewer's report path,
    ''' data sources and parameters, so data sources from a previous report do not pile up, and the
    ''' report is then processed locally from an .rdlc under rptPath. Each ReportDataSource name and
    ''' ReportParameter name must match one declared in that .rdlc, or the viewer reports an error.
    ''' A reportIndex matching no Case leaves the viewer reset with no report when RefreshReport
    ''' runs.
    ''' </summary>
    Public Sub PreencherReport()
        rpvLivro.Reset()
        rpvLivro.ProcessingMode = ProcessingMode.Local
        lblAno.Text = strSaldoVersao.Substring(5, 4)

        ' Each Case reads shared data prepared by its toolbar handler. dSetRelatorio.Tables(0)
        ' must exist for every case except 20171, which binds only dSetTotais.
        Select Case reportIndex
            Case 20201 ''Coleta
                rpvLivro.LocalReport.ReportPath = rptPath & "\rptEvento.rdlc"
                ' Binds the first table of dSetRelatorio under the name the report expects; the
                ' parameters then go in as one array, so they are all set in a single call.
                rpvLivro.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dSetEvento2", dSetRelatorio.Tables(0)))
                Dim parNomeE_ As New Microsoft.Reporting.WinForms.ReportParameter("parNomeE", strNomeEmpresa)
                Dim parEndE_ As New Microsoft.Reporting.WinForms.ReportParameter("parEndE", strEndEmpresa)
                Dim parameters_2(1) As Microsoft.Reporting.WinForms.ReportParameter
                parameters_2(0) = parNomeE_
                parameters_2(1) = parEndE_
                rpvLivro.LocalReport.SetParameters(parameters_2)
            Case 201710 'recibo
                rpvLivro.LocalReport.ReportPath = rptPath & "\rptRecibo.rdlc"
                rpvLivro.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet2", dSetRelatorio.Tables(0)))
                rpvLivro.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", dSetTotais.Tables(0)))
                ' arrRecibo must hold at least six items, mapped in order to parSacado, parLocal,
                ' parObs, parTotal, parNomeEmitente and parCpfEmitente. ToString is applied to
                ' each, so a Nothing item throws.
                Dim parSacado_ As New Microsoft.Reporting.WinForms.ReportParameter("parSacado", arrRecibo(0).ToString)
                Dim parLocal_ As New Microsoft.Reporting.WinForms.ReportParameter("parLocal", arrRecibo(1).ToString)
                Dim parObs_ As New Microsoft.Reporting.WinForms.ReportParameter("parObs", arrRecibo(2).ToString)
                Dim parTotal_ As New Microsoft.Reporting.WinForms.ReportParameter("parTotal", arrRecibo(3).ToString)
                Dim parNomeEmitente_ As New Microsoft.Reporting.WinForms.ReportParameter("parNomeEmitente", arrRecibo(4).ToString)
                Dim parCpfEmitente_ As New Microsoft.Reporting.WinForms.ReportParameter("parCpfEmitente", arrRecibo(5).ToString)

                Dim parameters_prg(5) As Microsoft.Reporting.WinForms.ReportParameter
                parameters_prg(0) = parSacado_
                parameters_prg(1) = parLocal_
                parameters_prg(2) = parObs_
                parameters_prg(3) = parTotal_
                parameters_prg(4) = parNomeEmitente_
                parameters_prg(5) = parCpfEmitente_

                rpvLivro.LocalReport.SetParameters(parameters_prg)
            Case 20171 '' Recibo Manual
                rpvLivro.LocalReport.ReportPath = rptPath & "\rptReciboManual.rdlc"
                ' Binds only dSetTotais, under DataSet_NomeValor, so this receipt does not depend
                ' on what dSetRelatorio holds.
                rpvLivro.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet_NomeValor", dSetTotais.Tables(0)))
                Dim parSacado_ As New Microsoft.Reporting.WinForms.ReportParameter("parSacado", arrRecibo(0).ToString)
                Dim parLocal_ As New Microsoft.Reporting.WinForms.ReportParameter("parLocal", arrRecibo(1).ToString)
                Dim parObs_ As New Microsoft.Reporting.WinForms.ReportParameter("parObs", arrRecibo(2).ToString)
                Dim parTotal_ As New Microsoft.Reporting.WinForms.ReportParameter("parTotal", arrRecibo(3).ToString)
                Dim parNomeEmitente_ As New Microsoft.Reporting.WinForms.ReportParameter("parNomeEmitente", arrRecibo(4).ToString)
                Dim parCpfEmitente_ As New Microsoft.Reporting.WinForms.ReportParameter("parCpfEmitente", arrRecibo(5).ToString)
                Dim parameters_3(5) As Microsoft.Reporting.WinForms.ReportParameter
                parameters_3(0) = parSacado_
                parameters_3(1) = parLocal_
                parameters_3(2) = parObs_
                parameters_3(3) = parTotal_
                parameters_3(4) = parNomeEmitente_
                parameters_3(5) = parCpfEmitente_
                rpvLivro.LocalReport.SetParameters(parameters_3)
            Case 20172
                ' Uses the same rptRecibo.rdlc as case 201710 but registers the data under
                ' DataSet_DiaHistValor and DataSet_NomeValor instead of DataSet2 and DataSet1.
                rpvLivro.LocalReport.ReportPath = rptPath & "\rptRecibo.rdlc"
                rpvLivro.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet_DiaHistValor", dSetRelatorio.Tables(0)))
                rpvLivro.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet_NomeValor", dSetTotais.Tables(0)))

                Dim parSacado_ As New Microsoft.Reporting.WinForms.ReportParameter("parSacado", arrRecibo(0).ToString)
                Dim parLocal_ As New Microsoft.Reporting.WinForms.ReportParameter("parLocal", arrRecibo(1).ToString)
                Dim parObs_ As New Microsoft.Reporting.WinForms.ReportParameter("parObs", arrRecibo(2).ToString)
                Dim parTotal_ As New Microsoft.Reporting.WinForms.ReportParameter("parTotal", arrRecibo(3).ToString)
                Dim parNomeEmitente_ As New Microsoft.Reporting.WinForms.ReportParameter("parNomeEmitente", arrRecibo(4).ToString)
                Dim parCpfEmitente_ As New Microsoft.Reporting.WinForms.ReportParameter("parCpfEmitente", arrRecibo(5).ToString)
                Dim parameters_3(5) As Microsoft.Reporting.WinForms.ReportParameter
                parameters_3(0) = parSacado_
                parameters_3(1) = parLocal_
                parameters_3(2) = parObs_
                parameters_3(3) = parTotal_
                parameters_3(4) = parNomeEmitente_
                parameters_3(5) = parCpfEmitente_
                rpvLivro.LocalReport.SetParameters(parameters_3)
            Case 1  ''MENSAL NÃO DETALHES
                rpvLivro.LocalReport.ReportPath = rptPath & "\rptMensal.rdlc"
                rpvLivro.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("livroMensal2", dSetRelatorio.Tables(0)))
                Dim parMes_ As String
                Dim parSaldoAtual_ As String
                Dim parSaldoAnterior_ As String
                ' The pattern gives grouping and two decimals in the current culture. A value of 0
                ' still prints a leading 0, the decimal separator and 00, because the 0
                ' placeholders are always filled.
                parSaldoAnterior_ = Format(saldoAnterior, "###,###,##0.00")
                ' 1 is the value tstLivro_Click stores before scanning rows. If no row supplied a
                ' non-null balance it is still 1, and the closing balance is sent as an empty
                ' string; any closing balance equal to exactly 1 prints blank the same way.
                If saldoAtual = 1 Then
                    parSaldoAtual_ = ""
                Else : parSaldoAtual_ = Format(saldoAtual, "###,###,##0.00")
                End If
                ' The month label is the text shown in cmbMes, then " / ", then the working year,
                ' taken from the combo's selection at the moment the report is built.
                parMes_ = Convert.ToString(Me.cmbMes.SelectedItem)
                ' ModuloIgreja.strSaldoVersao is the same module field read elsewhere as
                ' strSaldoVersao; its characters 5 to 8 supply the year in the label.
                Dim anoX As String = ModuloIgreja.strSaldoVersao.Substring(5, 4)
                parMes_ = parMes_ & " / " & anoX

                Dim parameters_4(5) As Microsoft.Reporting.WinForms.ReportParameter
                Dim parMes As New Microsoft.Reporting.WinForms.ReportParameter("parMes", parMes_)
                Dim parNomeE_ As New Microsoft.Reporting.WinForms.ReportParameter("parNomeE", strNomeEmpresa)
                Dim parEndE_ As New Microsoft.Reporting.WinForms.ReportParameter("parEndE", strEndEmpresa)
                Dim parInfE_ As New Microsoft.Reporting.WinForms.ReportParameter("parInfE", strCnpjEmpresa)
                Dim parSaldoAnterior As New Microsoft.Reporting.WinForms.ReportParameter("parSaldoAnterior", parSaldoAnterior_)
                Dim parSaldoAtual As New Microsoft.Reporting.WinForms.ReportParameter("parSaldoAtual", parSaldoAtual_)
                parameters_4(0) = parMes
                parameters_4(1) = parNomeE_
                parameters_4(2) = parEndE_
                parameters_4(3) = parInfE_
                parameters_4(4) = parSaldoAnterior
                parameters_4(5) = parSaldoAtual
                rpvLivro.LocalReport.SetParameters(parameters_4)
            Case 12  ''MENSAL GRÁFICO
                ' Same balance and month handling as case 1; only the report file and data source
                ' name differ, and the rows are those loaded by tstMensal_Click.
                rpvLivro.LocalReport.ReportPath = rptPath & "\rptMensalGrafico.rdlc"
                rpvLivro.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("dSourceMGrafico", dSetRelatorio.Tables(0)))
                Dim parMes_ As String
                Dim parSaldoAtual_ As String
                Dim parSaldoAnterior_ As String
                parSaldoAnterior_ = Format(saldoAnterior, "###,###,##0.00")
                If saldoAtual = 1 Then
                    parSaldoAtual_ = ""
                Else : parSaldoAtual_ = Format(saldoAtual, "###,###,##0.00")
                End If
                parMes_ = Convert.ToString(Me.cmbMes.SelectedItem)
                Dim anoX As String = ModuloIgreja.strSaldoVersao.Substring(5, 4)
                parMes_ = parMes_ & " / " & anoX

                Dim parameters_4(5) As Microsoft.Reporting.WinForms.ReportParameter
                Dim parMes As New Microsoft.Reporting.WinForms.ReportParameter("parMes", parMes_)
                Dim parNomeE_ As New Microsoft.Reporting.WinForms.ReportParameter("parNomeE", strNomeEmpresa)
                Dim parEndE_ As New Microsoft.Reporting.WinForms.ReportParameter("parEndE", strEndEmpresa)
                Dim parInfE_ As New Microsoft.Reporting.WinForms.ReportParameter("parInfE", strCnpjEmpresa)
                Dim parSaldoAnterior As New Microsoft.Reporting.WinForms.ReportParameter("parSaldoAnterior", parSaldoAnterior_)
                Dim parSaldoAtual As New Microsoft.Reporting.WinForms.ReportParameter("parSaldoAtual", parSaldoAtual_)
                parameters_4(0) = parMes
                parameters_4(1) = parNomeE_
                parameters_4(2) = parEndE_
                parameters_4(3) = parInfE_
                parameters_4(4) = parSaldoAnterior
                parameters_4(5) = parSaldoAtual
                rpvLivro.LocalReport.SetParameters(parameters_4)
            Case 2  ''ANUAL SEM DETALHES
                '---------------- Parâmentros -----------
                rpvLivro.LocalReport.ReportPath = rptPath & "\rptAnual.rdlc"
                ' Binds the per-day annual rows that tstAnual_Click loads.
                rpvLivro.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("rpt_SelSaldoEntSaidaModelo2", dSetRelatorio.Tables(0)))
                Dim parAno As String
                parAno = strSaldoVersao.Substring(5, 4)

                ' Refreshes dSetSaldoAnterior from the table named by strSaldoAnteriorVersao. The
                ' opening balance defaults to the literal "0,00" and is replaced only when a first
                ' row exists and its third column is not DBNull.
                GetSaldoFromTableSaldoAnterior()
                strSaldoAnterior = "0,00"
                If dSetSaldoAnterior.Tables.Count > 0 Then
                    If dSetSaldoAnterior.Tables(0).Rows.Count > 0 Then
                        If Not dSetSaldoAnterior.Tables(0).Rows(0).Item(2) Is System.DBNull.Value Then
                            strSaldoAnterior = Format(dSetSaldoAnterior.Tables(0).Rows(0).Item(2), "###,###,##0.00")
                        End If
                    End If
                End If
                ' LastSaldoAnual returns IdSaldo, DiaSaldoAtual and SaldoAtual of the latest dated
                ' row with a balance, or an empty list when there is none or the query fails.
                ' Index 2 becomes the year's closing balance, and an empty list gives an empty
                ' parameter.
                Dim arrSaldoFinalAnual As New ArrayList
                arrSaldoFinalAnual = LastSaldoAnual()
                Dim num As Integer = arrSaldoFinalAnual.Count
                If num = 0 Then
                    strSaldoFinalAnual = ""
                Else : strSaldoFinalAnual = Format(arrSaldoFinalAnual(2), "###,###,##0.00")
                End If
                Dim pAno_ As New Microsoft.Reporting.WinForms.ReportParameter("parAno", parAno)
                Dim parNomeE_ As New Microsoft.Reporting.WinForms.ReportParameter("parNomeE", strNomeEmpresa)
                Dim parEndE_ As New Microsoft.Reporting.WinForms.ReportParameter("parEndE", strEndEmpresa)
                Dim parInfE_ As New Microsoft.Reporting.WinForms.ReportParameter("parInfE", strCnpjEmpresa)
                Dim parSaldoAnterior_ As New Microsoft.Reporting.WinForms.ReportParameter("parSaldoAnterior", strSaldoAnterior)
                Dim parSaldoFinalAnual_ As New Microsoft.Reporting.WinForms.ReportParameter("parSaldoFinalAnual", strSaldoFinalAnual)
                Dim parameters_1(5) As Microsoft.Reporting.WinForms.ReportParameter
                parameters_1(0) = pAno_
                parameters_1(1) = parNomeE_
                parameters_1(2) = parEndE_
                parameters_1(3) = parInfE_
                parameters_1(4) = parSaldoAnterior_
                parameters_1(5) = parSaldoFinalAnual_
                rpvLivro.LocalReport.SetParameters(parameters_1)
                '----------------- FIM PARAMETROS ----------------------------
            Case 3  ''ANUAL DETALHES
                rpvLivro.LocalReport.ReportPath = rptPath & "\rptAnualCompleto.rdlc"
                ' sumE, sumS and saldoAtual come from AddColuna_em_dSetRelatorio, which
                ' tstAnualDetalhes_Click runs just before this. Reaching this case without that
                ' step would print the totals of an earlier run.
                rpvLivro.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("reportMensalDetalhes_2013", dSetRelatorio.Tables(0)))
                Dim saldoAnterior_ As String
                Dim saldoAtual_ As String
                Dim sEntrada_ As String
                Dim sSaida_ As String
                ' Unlike cases 1 and 12, there is no blank here for a closing balance of 1:
                ' saldoAtual is always formatted.
                saldoAnterior_ = Format(saldoAnterior, "###,###,##0.00")
                saldoAtual_ = Format(saldoAtual, "###,###,##0.00")
                sEntrada_ = Format(sumE, "###,###,##0.00")
                sSaida_ = Format(sumS, "###,###,##0.00")

                Dim parAno_ As String
                parAno_ = strSaldoVersao.Substring(5, 4)

                Dim parameters_4(7) As Microsoft.Reporting.WinForms.ReportParameter
                Dim parNomeE_ As New Microsoft.Reporting.WinForms.ReportParameter("parNomeE", strNomeEmpresa)
                Dim parEndE_ As New Microsoft.Reporting.WinForms.ReportParameter("parEndE", strEndEmpresa)
                Dim parInfE_ As New Microsoft.Reporting.WinForms.ReportParameter("parInfE", strCnpjEmpresa)
                Dim parAno As New Microsoft.Reporting.WinForms.ReportParameter("parAno", parAno_)
                Dim parSaldoAnterior As New Microsoft.Reporting.WinForms.ReportParameter("parSaldoAnterior", saldoAnterior_)
                Dim parSaldoAtual As New Microsoft.Reporting.WinForms.ReportParameter("parSaldoAtual", saldoAtual_)
                Dim parSumEntrada As New Microsoft.Reporting.WinForms.ReportParameter("parSumEntrada", sEntrada_)
                Dim parSumSaida As New Microsoft.Reporting.WinForms.ReportParameter("parSumSaida", sSaida_)
                parameters_4(0) = parNomeE_
                parameters_4(1) = parEndE_
                parameters_4(2) = parInfE_
                parameters_4(3) = parAno
                parameters_4(4) = parSaldoAnterior
                parameters_4(5) = parSaldoAtual
                parameters_4(6) = parSumEntrada
                parameters_4(7) = parSumSaida
                rpvLivro.LocalReport.SetParameters(parameters_4)
            Case 4 ''MENSAL DETALHES
                ' Same parameters as case 3 plus parMes. The balances and totals are the ones
                ' AddColuna_em_dSetRelatorio left during tstMensalDetalhes_Click.
                rpvLivro.LocalReport.ReportPath = rptPath & "\rptMensalCompleto.rdlc"
                rpvLivro.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("reportMensalDetalhes_2013", dSetRelatorio.Tables(0)))
                Dim saldoAnterior_ As String
                Dim saldoAtual_ As String
                Dim sEntrada_ As String
                Dim sSaida_ As String
                saldoAnterior_ = Format(saldoAnterior, "###,###,##0.00")
                saldoAtual_ = Format(saldoAtual, "###,###,##0.00")
                sEntrada_ = Format(sumE, "###,###,##0.00")
                sSaida_ = Format(sumS, "###,###,##0.00")

                Dim parMes_ As String
                parMes_ = Convert.ToString(Me.cmbMes.SelectedItem)
                Dim parAno_ As String
                parAno_ = strSaldoVersao.Substring(5, 4)
                parMes_ = parMes_ & " / " & parAno_

                Dim parameters_4(7) As Microsoft.Reporting.WinForms.ReportParameter
                Dim parMes As New Microsoft.Reporting.WinForms.ReportParameter("parMes", parMes_)
                Dim parNomeE_ As New Microsoft.Reporting.WinForms.ReportParameter("parNomeE", strNomeEmpresa)
                Dim parEndE_ As New Microsoft.Reporting.WinForms.ReportParameter("parEndE", strEndEmpresa)
                Dim parInfE_ As New Microsoft.Reporting.WinForms.ReportParameter("parInfE", strCnpjEmpresa)
                Dim parSaldoAnterior As New Microsoft.Reporting.WinForms.ReportParameter("parSaldoAnterior", saldoAnterior_)
                Dim parSaldoAtual As New Microsoft.Reporting.WinForms.ReportParameter("parSaldoAtual", saldoAtual_)
                Dim parSumEntrada As New Microsoft.Reporting.WinForms.ReportParameter("parSumEntrada", sEntrada_)
                Dim parSumSaida As New Microsoft.Reporting.WinForms.ReportParameter("parSumSaida", sSaida_)
                parameters_4(0) = parMes
                parameters_4(1) = parNomeE_
                parameters_4(2) = parEndE_
                parameters_4(3) = parInfE_
                parameters_4(4) = parSaldoAnterior
                parameters_4(5) = parSaldoAtual
                parameters_4(6) = parSumEntrada
                parameters_4(7) = parSumSaida
                rpvLivro.LocalReport.SetParameters(parameters_4)
            Case 5 ''ANUAL TOTAL
                rpvLivro.LocalReport.ReportPath = rptPath & "\rptAnualTotal.rdlc"
                ' Same balance lookup as case 2. Here dSetRelatorio holds the rows of every year
                ' appended by Preencher_AnualTotal, while parAno still shows only the working
                ' year.
                rpvLivro.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("rpt_SelSaldoEntSaidaModelo2", dSetRelatorio.Tables(0)))
                Dim parAno As String
                parAno = strSaldoVersao.Substring(5, 4)
                GetSaldoFromTableSaldoAnterior()
                strSaldoAnterior = "0,00"
                If dSetSaldoAnterior.Tables.Count > 0 Then
                    If dSetSaldoAnterior.Tables(0).Rows.Count > 0 Then
                        If Not dSetSaldoAnterior.Tables(0).Rows(0).Item(2) Is System.DBNull.Value Then
                            strSaldoAnterior = Format(dSetSaldoAnterior.Tables(0).Rows(0).Item(2), "###,###,##0.00")
                        End If
                    End If
                End If
                Dim arrSaldoFinalAnual As New ArrayList
                arrSaldoFinalAnual = LastSaldoAnual()
                Dim num As Integer = arrSaldoFinalAnual.Count
                If num = 0 Then
                    strSaldoFinalAnual = ""
                Else : strSaldoFinalAnual = Format(arrSaldoFinalAnual(2), "###,###,##0.00")
                End If

                Dim parameters_1(5) As Microsoft.Reporting.WinForms.ReportParameter
                Dim pAno_ As New Microsoft.Reporting.WinForms.ReportParameter("parAno", parAno)
                Dim parNomeE_ As New Microsoft.Reporting.WinForms.ReportParameter("parNomeE", strNomeEmpresa)
                Dim parEndE_ As New Microsoft.Reporting.WinForms.ReportParameter("parEndE", strEndEmpresa)
                Dim parInfE_ As New Microsoft.Reporting.WinForms.ReportParameter("parInfE", strCnpjEmpresa)
                Dim parSaldoAnterior_ As New Microsoft.Reporting.WinForms.ReportParameter("parSaldoAnterior", strSaldoAnterior)
                Dim parSaldoFinalAnual_ As New Microsoft.Reporting.WinForms.ReportParameter("parSaldoFinalAnual", strSaldoFinalAnual)
                parameters_1(0) = pAno_
                parameters_1(1) = parNomeE_
                parameters_1(2) = parEndE_
                parameters_1(3) = parInfE_
                parameters_1(4) = parSaldoAnterior_
                parameters_1(5) = parSaldoFinalAnual_
                rpvLivro.LocalReport.SetParameters(parameters_1)
            Case 201661 ''Diário sem detalhes
                rpvLivro.LocalReport.ReportPath = rptPath & "\rptDiario2.rdlc"
                ' Only the month label and the company fields are passed; the day rows come from
                ' dSetRelatorio.
                rpvLivro.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSetDiario2", dSetRelatorio.Tables(0)))
                Dim parmesDia_ As String
                Dim parAno_ As String
                parmesDia_ = Convert.ToString(Me.cmbMes.SelectedItem)
                parAno_ = strSaldoVersao.Substring(5, 4)
                parmesDia_ = parmesDia_ & " / " & parAno_
                Dim parameters_2(3) As Microsoft.Reporting.WinForms.ReportParameter
                Dim parMesDia As New Microsoft.Reporting.WinForms.ReportParameter("parMesDia", parmesDia_)
                Dim parNomeE_ As New Microsoft.Reporting.WinForms.ReportParameter("parNomeE", strNomeEmpresa)
                Dim parEndE_ As New Microsoft.Reporting.WinForms.ReportParameter("parEndE", strEndEmpresa)
                Dim parInfE_ As New Microsoft.Reporting.WinForms.ReportParameter("parInfE", strCnpjEmpresa)
                parameters_2(0) = parMesDia
                parameters_2(1) = parNomeE_
                parameters_2(2) = parEndE_
                parameters_2(3) = parInfE_
                rpvLivro.LocalReport.SetParameters(parameters_2)
            Case 201662 '' Diário Detalhes
                rpvLivro.LocalReport.ReportPath = rptPath & "\rptDiarioDetalhes.rdlc"
                ' The day chosen in cmbDia filters the data but does not appear in the label,
                ' which shows month and year only.
                rpvLivro.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSetDiarioDetalhes", dSetRelatorio.Tables(0)))
                Dim parMesAno_ As String
                Dim parAno_ As String
                parMesAno_ = Convert.ToString(Me.cmbMes.SelectedItem)
                parAno_ = strSaldoVersao.Substring(5, 4)
                parMesAno_ = parMesAno_ & " / " & parAno_
                Dim parameters_2(3) As Microsoft.Reporting.WinForms.ReportParameter
                Dim parMesAno As New Microsoft.Reporting.WinForms.ReportParameter("parMesAno", parMesAno_)
                Dim parNomeE_ As New Microsoft.Reporting.WinForms.ReportParameter("parNomeE", strNomeEmpresa)
                Dim parEndE_ As New Microsoft.Reporting.WinForms.ReportParameter("parEndE", strEndEmpresa)
                Dim parInfE_ As New Microsoft.Reporting.WinForms.ReportParameter("parInfE", strCnpjEmpresa)
                parameters_2(0) = parMesAno
                parameters_2(1) = parNomeE_
                parameters_2(2) = parEndE_
                parameters_2(3) = parInfE_
                rpvLivro.LocalReport.SetParameters(parameters_2)
            Case 2016110 '' Razão historico maior.
                rpvLivro.LocalReport.ReportPath = rptPath & "\rptRazao.rdlc"
                rpvLivro.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DSetRazao", dSetRelatorio.Tables(0)))
                Dim parAno_ As String
                parAno_ = strSaldoVersao.Substring(5, 4)
                Dim parameters_2(4) As Microsoft.Reporting.WinForms.ReportParameter
                Dim parNomeE_ As New Microsoft.Reporting.WinForms.ReportParameter("parNomeE", strNomeEmpresa)
                Dim parEndE_ As New Microsoft.Reporting.WinForms.ReportParameter("parEndE", strEndEmpresa)
                Dim parInfE_ As New Microsoft.Reporting.WinForms.ReportParameter("parInfE", strCnpjEmpresa)
                Dim parAno As New Microsoft.Reporting.WinForms.ReportParameter("parAno", parAno_)
                ' parPeriodo passes arrParametros(0) as it stands when this runs; within this form
                ' only tstDiario_Click writes that slot.
                Dim parPeriodo As New Microsoft.Reporting.WinForms.ReportParameter("parPeriodo", arrParametros(0))
                parameters_2(0) = parNomeE_
                parameters_2(1) = parEndE_
                parameters_2(2) = parInfE_
                parameters_2(3) = parAno
                parameters_2(4) = parPeriodo
                rpvLivro.LocalReport.SetParameters(parameters_2)
            Case 2016111 '' Razão historico maior mais detalhes
                rpvLivro.LocalReport.ReportPath = rptPath & "\rptRazaoDetalhes.rdlc"
                rpvLivro.LocalReport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DSetRazaoDetalhes", dSetRelatorio.Tables(0)))
                Dim parAno_ As String
                parAno_ = strSaldoVersao.Substring(5, 4)
                Dim parameters_2(4) As Microsoft.Reporting.WinForms.ReportParameter
                Dim parNomeE_ As New Microsoft.Reporting.WinForms.ReportParameter("parNomeE", strNomeEmpresa)
                Dim parEndE_ As New Microsoft.Reporting.WinForms.ReportParameter("parEndE", strEndEmpresa)
                Dim parInfE_ As New Microsoft.Reporting.WinForms.ReportParameter("parInfE", strCnpjEmpresa)
                Dim parAno As New Microsoft.Reporting.WinForms.ReportParameter("parAno", parAno_)
                Dim parPeriodo As New Microsoft.Reporting.WinForms.ReportParameter("parPeriodo", arrParametros(0))
                parameters_2(0) = parNomeE_
                parameters_2(1) = parEndE_
                parameters_2(2) = parInfE_
                parameters_2(3) = parAno
                parameters_2(4) = parPeriodo
                rpvLivro.LocalReport.SetParameters(parameters_2)
        End Select
        rpvLivro.RefreshReport()

    End Sub

    Private Sub mnuMensal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub mnuAnualDetalhes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Annual-detail path over OleDb. It reads one Livro table per year in arrLivroVersao, up to a
    ''' cut-off date, and appends them all into the livroGeral table of dSetRelatorio before
    ''' building the report with reportIndex 3.
    ''' </summary>
    Private Sub mnuGeral_ClickOLD(ByVal sender As System.Object, ByVal e As System.EventArgs)
        reportIndex = 3 ''Anual Detalhes

        If dSetRelatorio.Tables.Count > 0 Then dSetRelatorio.Tables.Clear()

        ' Indexes 3, 4 and 5 of the returned array are read as day, month and year of the
        ' movement. When the month or year is 0, the current date supplies all three.
        Dim arrayDiaMesAno As Array = GetDiaMovimentoInicialFinal()
        Dim mesMov As Integer = Convert.ToInt32(arrayDiaMesAno.GetValue(4))
        Dim anoMov As Integer = Convert.ToInt32(arrayDiaMesAno.GetValue(5))
        Dim diaMov As Integer = Convert.ToInt32(arrayDiaMesAno.GetValue(3))
        If mesMov = 0 Or anoMov = 0 Then
            Dim diaAtual As DateTime = Now
            mesMov = Convert.ToInt32(diaAtual.Month)
            anoMov = Convert.ToInt32(diaAtual.Year)
            diaMov = Convert.ToInt32(diaAtual.Day)
        End If

        ' The cut-off date is rebuilt as day/month/year text and parsed with the current culture.
        ' With day 5 and month 3 the text starts "5/3/", so Date.Parse reads it as intended only
        ' under a day-first culture.
        Dim arrTod(4) As String
        arrTod(0) = diaMov
        arrTod(1) = "/"
        arrTod(2) = mesMov
        arrTod(3) = "/"
        arrTod(4) = anoMov
        Dim today As String = String.Concat(arrTod)
        Dim lastDay As DateTime = Date.Parse(today)
        Dim anoX As String
        ' An empty arrLivroVersao is reported as a database access error, and nothing is queried.
        Dim tot As Integer = arrLivroVersao.Count
        If tot = 0 Then
            MsgBox("Erro ao acessar o banco de dados. Reinicie o programa. Se o erro persistir veja na Ajuda como recuperar sua base de dados", MsgBoxStyle.Information, "Erro no banco de dados...")
            Exit Sub
        End If
        For x As Integer = 0 To arrLivroVersao.Count - 1
            anoX = arrLivroVersao(x).ToString()
            anoX = anoX.Substring(5, 4)

            Dim anoI As String = strLivroVersao.Substring(5, 4)
            Dim sql As String
            ' Access SQL: format(dia,'yyyymm') gives a year-month key. parLastDay is not a column,
            ' so the provider treats it as a parameter and binds it by position to the one
            ' parameter added below.
            sql = "SELECT format(dia,'yyyymm') AS anoMes, format(dia,'yyyy') AS ano, format(dia,'mm') AS mes, format(dia,'dd') AS diaMov, entrada, saida, saldo FROM "
            sql = sql & "Livro" & anoX
            sql = sql & " AS livro  WHERE dia<=parLastDay  GROUP BY format(dia,'yyyymm'), format(dia,'yyyy'), format(dia,'mm'), dia, entrada, saida, saldo"
            ' Uses the shared myConexao and objAdaptador like the other OleDb routines; the
            ' connection is opened and closed around each Fill.
            Dim myCommand As OleDb.OleDbCommand = New OleDb.OleDbCommand(sql, myConexao)
            myCommand.Parameters.Add("parLastDay", OleDb.OleDbType.Date).Value = lastDay
            Try
                myConexao.Open()
                objAdaptador.SelectCommand = myCommand
                ' Fill with the same table name on each pass appends rows, so livroGeral collects
                ' every year's rows. A failure on any year shows a message and leaves without
                ' building the report, while Finally still closes the connection.
                objAdaptador.Fill(dSetRelatorio, "livroGeral")
            Catch ex As Exception
                MsgBox("ERRO ao acessar o banco de dados.", MsgBoxStyle.Information, "Erro no banco de dados...")
                Exit Sub
            Finally
                myConexao.Close()
                Windows.Forms.Cursor.Current = Cursors.Default
            End Try
        Next x
        PreencherReport()
    End Sub

    Private Sub mnuAnual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Builds a one-row summary of a year in dSetRelatorio2 over OleDb. The latest row of the year
    ''' with a non-zero saldo gives the closing balance, the year's sums of entrada and saida are
    ''' added, and the opening balance is derived from them. Column positions follow the select
    ''' list: 3 sAnualAnterior, 4 sAnualAtual, 5 sAnualEntrada, 6 sAnualSaida.
    ''' </summary>
    Private Sub SaldoMovimentoAnual(ByVal ano As Integer)
        ''---------------- DSET SALDO MES----------------------
        If dSetRelatorio2.Tables.Count > 0 Then dSetRelatorio2.Tables.Clear()
        ' TOP 1 with ORDER BY dia DESC keeps the last day of the year whose saldo is not zero. The
        ' same saldo is selected twice, so column 3 can later be overwritten with the opening
        ' balance while column 4 keeps the closing one.
        Dim sqlAnual As String = " SELECT TOP 1 format(dia,'yyyymm') AS anoMes, format(dia,'yyyy') AS ano, dia, saldo AS sAnualAnterior, saldo AS sAnualAtual, entrada AS sAnualEntrada, saida AS sAnualSaida    FROM(livro) WHERE saldo<>0 And DatePart('yyyy',[dia])=parAno GROUP BY format(dia,'yyyymm'), format(dia,'yyyy'), dia, saldo,entrada, saida ORDER BY dia DESC"
        Dim myAnualCommand As OleDb.OleDbCommand = New OleDb.OleDbCommand(sqlAnual, myConexao)
        ' The year is bound as a numeric parameter and compared with DatePart('yyyy',[dia]) of
        ' each row.
        myAnualCommand.Parameters.Add("parAno", OleDb.OleDbType.Numeric).Value = ano
        Try
            myConexao.Open()
            objAdaptador.SelectCommand = myAnualCommand
            objAdaptador.Fill(dSetRelatorio2)
        Catch ex As Exception
            ' If this first query fails the method leaves before the sums, so dSetRelatorio2 stays
            ' cleared.
            Exit Sub
        Finally
            myConexao.Close()
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try

        ''OBTÉM ENTRADA ANUAL E SAIDA ANUAL -----------
        ''dEntradaMensal_______________________________
        Dim sqlEntradaMensal As String = "SELECT SUM(entrada) AS sEntrada FROM livro WHERE DatePart('yyyy',[dia])=parAno"
        Dim myEntradaMensalCommand As OleDb.OleDbCommand = New OleDb.OleDbCommand(sqlEntradaMensal, myConexao)
        myEntradaMensalCommand.Parameters.Add("parAno", OleDb.OleDbType.Numeric).Value = ano
        Dim dEntradaAnual As Double
        Try
            myConexao.Open()
            Dim Result As Object = myEntradaMensalCommand.ExecuteScalar()
            ' A SUM over no rows returns DBNull, and Nothing is handled as well, so a year without
            ' movement contributes 0 instead of failing in CDbl. Any exception also leaves 0.
            If DBNull.Value.Equals(Result) Then : dEntradaAnual = 0.0#
            ElseIf Result Is Nothing Then : dEntradaAnual = 0.0#
            Else : dEntradaAnual = CDbl(Result)
            End If
        Catch ex As Exception
            dEntradaAnual = 0.0#
        Finally
            myConexao.Close()
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try

        Dim sqlSaidaMensal As String = "SELECT SUM(saida) AS sSaida FROM livro WHERE DatePart('yyyy',[dia])=parAno"
        Dim mySaidaMensalCommand As OleDb.OleDbCommand = New OleDb.OleDbCommand(sqlSaidaMensal, myConexao)
        mySaidaMensalCommand.Parameters.Add("parAno", OleDb.OleDbType.Numeric).Value = ano
        Dim dSaidaAnual As Double
        Try
            myConexao.Open()
            Dim Result As Object = mySaidaMensalCommand.ExecuteScalar()
            ' Same null and error handling as the entrada sum above.
            If DBNull.Value.Equals(Result) Then : dSaidaAnual = 0.0#
            ElseIf Result Is Nothing Then : dSaidaAnual = 0.0#
            Else : dSaidaAnual = CDbl(Result)
            End If

        Catch ex As Exception
            dSaidaAnual = 0.0#
        Finally
            myConexao.Close()
            Windows.Forms.Cursor.Current = Cursors.Default

        End Try
        Dim dSaldoAtualAnual As Double

        ' Columns 3, 5 and 6 of the fetched row are overwritten in place, so afterwards the row
        ' holds opening, closing, entradas and saidas.
        If dSetRelatorio2.Tables(0).Rows.Count > 0 Then
            If DBNull.Value.Equals(dSetRelatorio2.Tables(0).Rows(0).Item(4)) Then : dSaldoAtualAnual = 0.0#
            ElseIf dSetRelatorio2.Tables(0).Rows(0).Item(4) Is Nothing Then : dSaldoAtualAnual = 0.0#
            Else : dSaldoAtualAnual = CDbl(dSetRelatorio2.Tables(0).Rows(0).Item(4))
            End If
            ' Opening = closing - entradas + saidas. A closing balance of 500 with entradas of 300
            ' and saidas of 100 means the year opened at 300.
            Dim dSaldoAnteriorAnual As Double = dSaldoAtualAnual - dEntradaAnual + dSaidaAnual
            dSetRelatorio2.Tables(0).Rows(0).Item(3) = dSaldoAnteriorAnual
            dSetRelatorio2.Tables(0).Rows(0).Item(5) = dEntradaAnual
            dSetRelatorio2.Tables(0).Rows(0).Item(6) = dSaidaAnual
        Else
            ' With no qualifying row a synthetic row is added: anoMes 1111, the year, the current
            ' time, the module fields saldoAnterior and saldoAtual as they stand, and the year's
            ' sums in columns 5 and 6.
            dSaldoAtualAnual = 0.0#

            Dim dSaldoAnteriorAnual As Double = dSaldoAtualAnual - dEntradaAnual + dSaidaAnual
            Dim dr As DataRow
            dr = dSetRelatorio2.Tables(0).NewRow()
            dr.Item(0) = CInt(1111)
            dr.Item(1) = CInt(ano)
            dr.Item(2) = Now()
            dr.Item(3) = saldoAnterior
            dr.Item(4) = saldoAtual
            dr.Item(5) = dEntradaAnual
            dr.Item(6) = dSaidaAnual

            dSetRelatorio2.Tables(0).Rows.Add(dr)

        End If
    End Sub

    ''' <summary>
    ''' Rebuilds dSetRelatorio3 with an empty five-column table. Then, for every year in arrAno and
    ''' every month 1 to 12, it runs the first-day query and lets Fill add the result to
    ''' dSetRelatorio3. An empty arrAno leaves dSetRelatorio3 untouched.
    ''' </summary>
    Private Sub SaldoMovimentoMensal(ByVal arrAno As Array)
        'dSetRelatorio3 = A tabela temporária que é criada para sumarizar os dados do ano solicitado.
        ''dSetRelatorio3 passa a tabela resultado para o relatório rpt_SaldoAnualEntradaSaidaMensalDetalhes.rdlc 
        ''---------------- DSET SALDO MES----------------------
        If arrAno.Length <= 0 Then Exit Sub
        ' Tables from an earlier call are dropped before the new summary table is added as
        ' Tables(0). Its columns have no DataType set, so they hold strings.
        If dSetRelatorio3.Tables.Count > 0 Then dSetRelatorio3.Tables.Clear()
        Dim tempDSetAnual As New DataTable
        dSetRelatorio3.Tables.Add(tempDSetAnual)
        Dim colAnoMes As New DataColumn
        colAnoMes.ColumnName = "anoMes"
        tempDSetAnual.Columns.Add(colAnoMes)
        Dim colAno As New DataColumn
        colAno.ColumnName = "ano"
        tempDSetAnual.Columns.Add(colAno)
        Dim colMes As New DataColumn
        colMes.ColumnName = "mes"
        tempDSetAnual.Columns.Add(colMes)

        Dim colSaldoAtual As New DataColumn
        colSaldoAtual.ColumnName = "sMensalAnterior"
        tempDSetAnual.Columns.Add(colSaldoAtual)
        Dim colEntradaMensal As New DataColumn
        colEntradaMensal.ColumnName = "sMensalAtual"
        tempDSetAnual.Columns.Add(colEntradaMensal)

        ' Access SQL taking the earliest row of the month (TOP 1 with ORDER BY dia). parAno and
        ' parMes are bound by position, so they must be added in that order.
        Dim sqlAnual As String = " SELECT TOP 1 format(dia,'yyyy') AS ano, format(dia,'mm') AS mes, dia, saldo AS sMensalAnterior, saldo AS sMensalAtual FROM livro WHERE DatePart('yyyy',[dia])=parAno And DatePart('m',[dia])=parMes GROUP BY format(dia,'yyyy'), format(dia,'mm'), dia, saldo ORDER BY dia"
        Dim tot As Integer = arrAno.Length
        Dim cont As Integer = 0
        Dim y As String
        Dim m As String
        Dim anoMes_ As String
        ' Two years in arrAno make 24 queries, each opening and closing the connection.
        For ano As Integer = 0 To tot - 1
            Dim anoValido As Integer = Convert.ToInt32(arrAno.GetValue(ano))
            For mes As Integer = 0 To 11
                Dim dSetSaldoMensal As New DataSet
                y = Format(anoValido, "####")
                m = Format(mes + 1, "0#")
                anoMes_ = y & m
                ''Obter primeiro  saldo do mes selecionado, ou seja, saldo Anterior
                Dim contMes As Integer = mes + 1
                Dim myMensalCommand As OleDb.OleDbCommand = New OleDb.OleDbCommand(sqlAnual, myConexao)
                myMensalCommand.Parameters.Add("parAno", OleDb.OleDbType.Numeric).Value = Convert.ToInt32(arrAno.GetValue(ano))
                myMensalCommand.Parameters.Add("parMes", OleDb.OleDbType.Numeric).Value = mes + 1

                ' Failures are swallowed per month, so a failing month is skipped and the loop
                ' goes on to the next.
                Try
                    myConexao.Open()
                    objAdaptador.SelectCommand = myMensalCommand
                    objAdaptador.Fill(dSetRelatorio3)
                Catch ex As Exception

                Finally
                    myConexao.Close()
                    Windows.Forms.Cursor.Current = Cursors.Default
                End Try
            Next
        Next

    End Sub

    ''' <summary>
    ''' Fills one DataSet per month, turns its single row into balances and appends one row per year
    ''' and month to the table in dSetRelatorio3. A year therefore gives 12 rows, even for months
    ''' with no movement.
    ''' </summary>
    Private Sub SaldoMovimentoMensalOLD2(ByVal arrAno As Array)
        'dSetRelatorio3 = A tabela temporária que é criada para sumarizar os dados do ano solicitado.
        ''dSetRelatorio3 passa a tabela resultado para o relatório rpt_SaldoAnualEntradaSaidaMensalDetalhes.rdlc 
        ''---------------- DSET SALDO MES----------------------
        If arrAno.Length <= 0 Then Exit Sub
        If dSetRelatorio3.Tables.Count > 0 Then dSetRelatorio3.Tables.Clear()
        Dim tempDSetMensal As New DataTable
        dSetRelatorio3.Tables.Add(tempDSetMensal)
        Dim colAnoMes As New DataColumn
        colAnoMes.ColumnName = "anoMes"
        tempDSetMensal.Columns.Add(colAnoMes)
        Dim colAno As New DataColumn
        colAno.ColumnName = "ano"
        tempDSetMensal.Columns.Add(colAno)
        Dim colMes As New DataColumn
        colMes.ColumnName = "mes"
        tempDSetMensal.Columns.Add(colMes)

        Dim colSaldoAtual As New DataColumn
        colSaldoAtual.ColumnName = "sMensalAnterior"
        tempDSetMensal.Columns.Add(colSaldoAtual)
        Dim colEntradaMensal As New DataColumn
        colEntradaMensal.ColumnName = "sMensalAtual"
        tempDSetMensal.Columns.Add(colEntradaMensal)

        Dim sqlMensal As String = " SELECT TOP 1 format(dia,'yyyy') AS ano, format(dia,'mm') AS mes, dia, saldo AS sMensalAnterior, saldo AS sMensalAtual FROM livro WHERE DatePart('yyyy',[dia])=parAno And DatePart('m',[dia])=parMes GROUP BY format(dia,'yyyy'), format(dia,'mm'), dia, saldo ORDER BY dia"
        Dim sqlEntradaSaidaMensal As String = "SELECT SUM(entrada) AS sEntrada, SUM(saida) AS sSaida FROM livro WHERE DatePart('yyyy',[dia])=parAno And DatePart('M',[dia])=parMes"
        Dim tot As Integer = arrAno.Length
        Dim cont As Integer = 0
        For i As Integer = 0 To arrAno.Length - 1
            Dim anoValido As Integer = Convert.ToInt32(arrAno.GetValue(i))
            ''Preencher String sqlMensal para cada mês do ano
            For mes As Integer = 0 To 11
                Dim dSetSaldoMensal As New DataSet

                Dim ano_ As String
                Dim mes_ As String
                Dim anoMes_ As String
                ano_ = Format(anoValido, "####")
                ' The "0#" pattern pads to two digits: mes 0 gives "01" and mes 11 gives "12", so
                ' anoMes_ is the year followed by a two-digit month.
                mes_ = Format(mes + 1, "0#")
                anoMes_ = ano_ & mes_
                Dim contMes As Integer = mes + 1
                ' A fresh command per month carries that month's year and month parameters, in
                ' query order.
                Dim myMensalCommand As OleDb.OleDbCommand = New OleDb.OleDbCommand(sqlMensal, myConexao)
                myMensalCommand.Parameters.Add("parAno", OleDb.OleDbType.Numeric).Value = Convert.ToInt32(arrAno.GetValue(i))
                myMensalCommand.Parameters.Add("parMes", OleDb.OleDbType.Numeric).Value = mes + 1
                Try
                    myConexao.Open()
                    objAdaptador.SelectCommand = myMensalCommand
                    objAdaptador.Fill(dSetSaldoMensal)
                Catch ex As Exception

                Finally
                    myConexao.Close()
                    Windows.Forms.Cursor.Current = Cursors.Default
                End Try
                ''obter entrada e saida mensal
                Dim dEntradaMensal As Decimal
                Dim dSaidaMensal As Decimal
                Dim dSaldoAnteriorMensal As Decimal
                Dim dSaldoAtualMensal As Decimal
                ' No table or no row means no movement in that month; every value is then 0, and
                ' the appended row carries zeros.
                If dSetSaldoMensal.Tables.Count <= 0 Then
                    dSaidaMensal = 0
                    dSaldoAtualMensal = 0
                    dEntradaMensal = 0
                    dSaldoAnteriorMensal = 0
                Else
                    If dSetSaldoMensal.Tables(0).Rows.Count = 0 Then
                        dSaidaMensal = 0
                        dSaldoAtualMensal = 0
                        dEntradaMensal = 0
                        dSaldoAnteriorMensal = 0
                    Else
                        If DBNull.Value.Equals(dSetSaldoMensal.Tables(0).Rows(0).Item(5)) Then : dSaidaMensal = 0 : dSaldoAtualMensal = 0
                        ElseIf dSetSaldoMensal.Tables(0).Rows(0).Item(5) Is Nothing Then : dSaidaMensal = 0 : dSaldoAtualMensal = 0
                        Else : dSaidaMensal = CDec(dSetSaldoMensal.Tables(0).Rows(0).Item(5)) : dSaldoAtualMensal = CDec(dSetSaldoMensal.Tables(0).Rows(0).Item(5))
                        End If

                        If DBNull.Value.Equals(dSetSaldoMensal.Tables(0).Rows(0).Item(3)) Then : dEntradaMensal = 0
                        ElseIf dSetSaldoMensal.Tables(0).Rows(0).Item(3) Is Nothing Then : dEntradaMensal = 0
                        Else
                            dEntradaMensal = CDec(dSetSaldoMensal.Tables(0).Rows(0).Item(3))
                        End If
                        If DBNull.Value.Equals(dSetSaldoMensal.Tables(0).Rows(0).Item(4)) Then : dSaldoAnteriorMensal = 0
                        ElseIf dSetSaldoMensal.Tables(0).Rows(0).Item(4) Is Nothing Then : dSaldoAnteriorMensal = 0
                        Else
                            dSaldoAnteriorMensal = CDec(dSetSaldoMensal.Tables(0).Rows(0).Item(4))
                        End If

                    End If
                End If

                ' Column 3 gets (item 4 + item 5) - item 3 of the fetched row, and column 4 gets
                ' item 4. With 200, 300 and 50 that is 450 and 200.
                dSaldoAtualMensal = (dSaldoAnteriorMensal + dSaldoAtualMensal) - dEntradaMensal
                Dim dr As DataRow
                dr = dSetRelatorio3.Tables(0).NewRow()
                dr.Item(0) = anoMes_
                dr.Item(1) = CInt(anoValido)
                dr.Item(2) = mes + 1
                dr.Item(3) = dSaldoAtualMensal
                dr.Item(4) = dSaldoAnteriorMensal

                dSetRelatorio3.Tables(0).Rows.Add(dr)
            Next
        Next

    End Sub
    ''' <summary>
    ''' Reads whole months with SELECT * and derives an opening balance from the first row of each.
    ''' The command and its two parameters are created once per year and reused for all 12 passes of
    ''' the inner loop.
    ''' </summary>
    Private Sub SaldoMovimentoMensalOLDOKLD(ByVal arrAno As Array)
        'dSetRelatorio3 = A tabela temporária que é criada para sumarizar os dados do ano solicitado.
        ''dSetRelatorio3 passa a tabela resultado para o relatório rpt_SaldoAnualEntradaSaidaMensalDetalhes.rdlc 
        ''---------------- DSET SALDO MES----------------------
        If arrAno.Length <= 0 Then Exit Sub
        Dim dSetSaldoMensal As New DataSet
        If dSetRelatorio3.Tables.Count > 0 Then dSetRelatorio3.Tables.Clear()
        Dim tempDSetMensal As New DataTable
        dSetRelatorio3.Tables.Add(tempDSetMensal)
        Dim colAnoMes As New DataColumn
        colAnoMes.ColumnName = "anoMes"
        tempDSetMensal.Columns.Add(colAnoMes)
        Dim colAno As New DataColumn
        colAno.ColumnName = "ano"
        tempDSetMensal.Columns.Add(colAno)
        Dim colMes As New DataColumn
        colMes.ColumnName = "mes"
        tempDSetMensal.Columns.Add(colMes)
        Dim colSaldoAnterior As New DataColumn
        colSaldoAnterior.ColumnName = "sMensalAnterior"
        tempDSetMensal.Columns.Add(colSaldoAnterior)
        Dim colSaldoAtual As New DataColumn
        colSaldoAtual.ColumnName = "sMensalAtual"
        tempDSetMensal.Columns.Add(colSaldoAtual)

        Dim sqlMensal As String = "SELECT * FROM livro WHERE DatePart('yyyy',[dia])=parAno  AND  DatePart('m',[dia])=parMes "
        Dim tot As Integer = arrAno.Length
        Dim cont As Integer = 0
        Dim anoMesNum As String
        For i As Integer = 0 To arrAno.Length - 1
            Dim anoValido As Integer = Convert.ToInt32(arrAno.GetValue(i))

            Dim ano_ As String
            Dim mes_ As String
            ano_ = Format(anoValido, "####")
            mes_ = Format(i + 1, "0#")
            anoMesNum = ano_ & mes_
            ''Preencher String sqlMensal para cada mês do ano
            Dim myMensalCommand As OleDb.OleDbCommand = New OleDb.OleDbCommand(sqlMensal, myConexao)
            myMensalCommand.Parameters.Add("parAno", OleDb.OleDbType.Numeric).Value = anoValido
            myMensalCommand.Parameters.Add("parMes", OleDb.OleDbType.Numeric).Value = 1
            For mes As Integer = 0 To 11
                Dim mesNum As String = Format(mes + 1, "0#")
                Dim sEntradaMensal As Double = 0.0#
                Dim sSaidaMensal As Double = 0.0#
                Dim sSaldoAtualMensal As Double = 0.0#
                Dim sSaldoAnteriorMensal As Double = 0.0#
                ' The DataSet is cleared before each Fill, so Tables(0) holds only the current
                ' pass's rows.
                If dSetSaldoMensal.Tables.Count > 0 Then dSetSaldoMensal.Tables.Clear()
                Try
                    myConexao.Open()
                    objAdaptador.SelectCommand = myMensalCommand
                    objAdaptador.Fill(dSetSaldoMensal, "livroMensal")
                Catch ex As Exception

                Finally
                    myConexao.Close()
                    Windows.Forms.Cursor.Current = Cursors.Default
                End Try

                If dSetSaldoMensal.Tables.Count <= 0 Then
                    sSaldoAnteriorMensal = 0.0#
                    sSaldoAtualMensal = 0.0#
                Else
                    If dSetSaldoMensal.Tables(0).Rows.Count = 0 Then
                        sSaldoAnteriorMensal = 0.0#
                        sSaldoAtualMensal = 0.0#
                    Else
                        sSaldoAnteriorMensal = CDbl(dSetSaldoMensal.Tables(0).Rows(0).Item(5))
                        sSaldoAtualMensal = CDbl(dSetSaldoMensal.Tables(0).Rows(0).Item(5))
                        sEntradaMensal = CDbl(dSetSaldoMensal.Tables(0).Rows(0).Item(3))
                        sSaidaMensal = CDbl(dSetSaldoMensal.Tables(0).Rows(0).Item(4))
                    End If
                End If
                ' Opening = balance + saida - entrada of the first row. A first row with balance
                ' 800, entrada 200 and saida 50 gives 650.
                sSaldoAnteriorMensal = sSaldoAnteriorMensal + sSaidaMensal - sEntradaMensal
                Dim dr As DataRow
                dr = dSetRelatorio3.Tables(0).NewRow()
                dr.Item(0) = anoMesNum
                dr.Item(1) = CInt(anoValido)
                dr.Item(2) = mesNum
                dr.Item(3) = sSaldoAnteriorMensal
                dr.Item(4) = sSaldoAtualMensal

                dSetRelatorio3.Tables(0).Rows.Add(dr)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Returns a four-slot Double array: 0 the month's opening balance, 1 its closing balance, 2
    ''' the sum of entradas, 3 the sum of saidas. As a side effect it also writes the module fields
    ''' saldoAnterior and saldoAtual. A query error shows a message and returns all zeros, and the
    ''' Finally block still closes the connection.
    ''' </summary>
    Public Function Saldos_SumEntradaSaida_Mensal(ByVal ano As Integer, ByVal mes As Integer) As Array
        ''OK Alterado em 10/11/09
        Dim arrEntradaSaidaMensal(3) As Double
        arrEntradaSaidaMensal.SetValue(0, 0)
        arrEntradaSaidaMensal.SetValue(0, 1)
        arrEntradaSaidaMensal.SetValue(0, 2)
        arrEntradaSaidaMensal.SetValue(0, 3)

        If dSetMes.Tables.Count > 0 Then dSetMes.Tables.Clear()
        ' SELECT * is read by position: item 3 as entrada, item 4 as saida and item 5 as balance.
        ' There is no ORDER BY, so "first" and "last" row mean first and last as the provider
        ' returns them.
        Dim sqlMes As String = "SELECT * FROM livro WHERE DatePart('yyyy',[dia])=parAno  AND  DatePart('m',[dia])=parMes "
        Dim myMesCommand As OleDb.OleDbCommand = New OleDb.OleDbCommand(sqlMes, myConexao)
        myMesCommand.Parameters.Add("parAno", OleDb.OleDbType.Numeric).Value = ano
        ' mes is 0-based here, unlike in SaldoAnterior_ReportMensal, so 0 selects January.
        myMesCommand.Parameters.Add("parMes", OleDb.OleDbType.Numeric).Value = mes + 1
        Try
            myConexao.Open()
            objAdaptador.SelectCommand = myMesCommand
            objAdaptador.Fill(dSetMes, "saldoMes")
        Catch ex As Exception
            MsgBox("ERROR - ao acessar o banco de dados." & vbCrLf & "O sistema reportou: " & ex.Message, MsgBoxStyle.Information, "Erro ao ler os dados...")
            Return arrEntradaSaidaMensal
        Finally
            myConexao.Close()
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try
        ''----------OBTER DADOS ENTRADA/SAIDA-SELECIONAR SALDO-ANTERIOR - SALDO ATUAL  -----------

        ''------------ dSetMes deve ter o saldo 1 de cada mes..obter saldo atual já que o saldo asterior não está em todos os meses.
        ''------------Obter somatórios das entradas e das saidas mensalmente --------------
        If dSetMes.Tables(0).Rows.Count = 0 Then
            ' A month without rows returns the zero array and leaves saldoAnterior and saldoAtual
            ' as they were.
            Return arrEntradaSaidaMensal
        Else

            Dim sEntradaMensal As Decimal
            Dim sSaidaMensal As Decimal
            Dim sSaldoAtualMensal As Decimal

            ' The first row recovers the balance before the month: a first row with balance 1,000,
            ' entrada 200 and saida 50 gives an opening balance of 850.
            If DBNull.Value.Equals(dSetMes.Tables(0).Rows(0).Item(5)) Then : sSaldoAtualMensal = 0
            ElseIf dSetMes.Tables(0).Rows(0).Item(5) Is Nothing Then : sSaldoAtualMensal = 0
            Else : sSaldoAtualMensal = CDec(dSetMes.Tables(0).Rows(0).Item(5))
            End If
            If DBNull.Value.Equals(dSetMes.Tables(0).Rows(0).Item(3)) Then : sEntradaMensal = 0
            ElseIf dSetMes.Tables(0).Rows(0).Item(3) Is Nothing Then : sEntradaMensal = 0
            Else : sEntradaMensal = CDec(dSetMes.Tables(0).Rows(0).Item(3))
            End If
            If DBNull.Value.Equals(dSetMes.Tables(0).Rows(0).Item(4)) Then : sSaidaMensal = 0
            ElseIf dSetMes.Tables(0).Rows(0).Item(4) Is Nothing Then : sSaidaMensal = 0
            Else : sSaidaMensal = CDec(dSetMes.Tables(0).Rows(0).Item(4))
            End If
            ''obter saldo anterior do mês
            saldoAnterior = sSaldoAtualMensal - sEntradaMensal + sSaidaMensal

            ''Obter somatórios mensais de entrada e de saida e o saldo final
            Dim tot As Integer = dSetMes.Tables(0).Rows.Count
            Dim sEntradas As Double = 0.0#
            Dim sSaidas As Double = 0.0#
            saldoAtual = 0
            ' Each row overwrites saldoAtual, so it ends with the last row's balance, or 0 if that
            ' balance is null, while entradas and saidas are summed over all rows. Rows with
            ' entrada 100, null and 40 put 140 in slot 2.
            For it As Integer = 0 To dSetMes.Tables(0).Rows.Count - 1
                Dim dSomaSaldoAtualMensal As Decimal
                Dim dSomaSaidas As Decimal

                If DBNull.Value.Equals(dSetMes.Tables(0).Rows(it).Item(5)) Then : dSomaSaldoAtualMensal = 0 'Saldo atual
                    saldoAtual = 0
                ElseIf dSetMes.Tables(0).Rows(it).Item(5) Is Nothing Then : dSomaSaldoAtualMensal = 0 'Saldo atual
                    saldoAtual = 0
                Else
                    saldoAtual = CDec(dSetMes.Tables(0).Rows(it).Item(5))
                End If
                If DBNull.Value.Equals(dSetMes.Tables(0).Rows(it).Item(3)) Then : dSomaSaldoAtualMensal = 0 'Entrada
                ElseIf dSetMes.Tables(0).Rows(it).Item(3) Is Nothing Then : dSomaSaldoAtualMensal = 0
                Else : dSomaSaldoAtualMensal = CDec(dSetMes.Tables(0).Rows(it).Item(3))
                End If
                sEntradas = sEntradas + CDbl(dSomaSaldoAtualMensal)
                If DBNull.Value.Equals(dSetMes.Tables(0).Rows(it).Item(4)) Then : dSomaSaidas = 0
                ElseIf dSetMes.Tables(0).Rows(it).Item(4) Is Nothing Then : dSomaSaidas = 0
                Else
                    dSomaSaidas = CDec(dSetMes.Tables(0).Rows(it).Item(4))
                End If
                sSaidas = sSaidas + CDbl(dSomaSaidas)
            Next
            arrEntradaSaidaMensal.SetValue(saldoAnterior, 0)
            arrEntradaSaidaMensal.SetValue(saldoAtual, 1)
            arrEntradaSaidaMensal.SetValue(sEntradas, 2)
            arrEntradaSaidaMensal.SetValue(sSaidas, 3)
            Return arrEntradaSaidaMensal
        End If
    End Function

    Private Sub mnuMensalDetalhes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Replaces the SaldoAtual column of dSetRelatorio.Tables(0) with a Decimal column and fills it
    ''' with a running balance. The balance starts at SaldoAnteriorMensal, adds entrada (item 2) and
    ''' subtracts saida (item 3) row by row. The method also totals sumE and sumS, blanks repeated
    ''' dates so each day shows once, and leaves the final balance in saldoAtual. The table must
    ''' already have a SaldoAtual column, or Remove throws.
    ''' </summary>
    Private Sub AddColuna_em_dSetRelatorio(ByVal SaldoAnteriorMensal As Decimal)
        ' After removal and re-adding, SaldoAtual is again the last column, index 4 for the
        ' five-column detail queries, which is the index written below.
        dSetRelatorio.Tables(0).Columns.Remove("SaldoAtual")
        Dim col As New DataColumn
        col.ColumnName = "SaldoAtual"
        dSetRelatorio.Tables(0).Columns.Add("SaldoAtual", Type.GetType("System.Decimal"))

        Dim arrSaldoFinalAnual As New ArrayList
        arrSaldoFinalAnual = LastSaldoAnual()
        ' LastSaldoAnual must return at least two items or this indexer throws; both callers in
        ' this form check for an empty list first.
        Dim ultimoDiaSaldoValido As Date = CType(arrSaldoFinalAnual(1), DateTime)
        Dim resultDecimal As Decimal

        Dim resultadoDiaAtual As Date
        Dim resultadoProximoDia As Date
        Dim avaliarDiasSequencial As Boolean = False
        Dim somaSaldo As Decimal = SaldoAnteriorMensal
        sumE = 0 : sumS = 0
        ' Rows are processed in their current order, and sumE and sumS cover only the rows reached
        ' before an early exit.
        For i As Integer = 0 To dSetRelatorio.Tables(0).Rows.Count - 1
            Dim decEntrada As Decimal = 0.0#
            Dim decSaida As Decimal = 0.0#
            If dSetRelatorio.Tables(0).Rows(i).Item(2) Is System.DBNull.Value Then
            ElseIf dSetRelatorio.Tables(0).Rows(i).Item(2) Is Nothing Then
            Else : decEntrada = CDec(dSetRelatorio.Tables(0).Rows(i).Item(2))
            End If
            If dSetRelatorio.Tables(0).Rows(i).Item(3) Is System.DBNull.Value Then
            ElseIf dSetRelatorio.Tables(0).Rows(i).Item(3) Is Nothing Then
            Else : decSaida = CDec(dSetRelatorio.Tables(0).Rows(i).Item(3))
            End If
            ' Running balance example: an opening of 100 with a row of entrada 50 gives 150, and a
            ' next row with saida 30 gives 120. A null entrada or saida counts as 0.
            resultDecimal = (somaSaldo + decEntrada) - decSaida
            sumE += decEntrada : sumS += decSaida
            somaSaldo = resultDecimal
            Dim resultDecimalFormatado As String = Format(resultDecimal, "###,###,##0.00")
            dSetRelatorio.Tables(0).Rows(i).Item(4) = resultDecimalFormatado

            resultadoDiaAtual = CDate(dSetRelatorio.Tables(0).Rows(i).Item(0))
            ' The loop stops early when the next row's date is the day after the last day that has
            ' a balance. For a last valid day d, the row before a row dated d + 1 is the last one
            ' processed, and later rows keep an empty balance.
            If i < dSetRelatorio.Tables(0).Rows.Count - 1 Then
                Dim diaSeguinte As Date = CDate(dSetRelatorio.Tables(0).Rows(i + 1).Item(0))
                Dim nextDay As Date = ultimoDiaSaldoValido.AddDays(1)
                If diaSeguinte = nextDay Then : avaliarDiasSequencial = True
                End If
            End If

            ' resultadoProximoDia holds the previous row's date, read before that row was blanked,
            ' so rows dated d, d, d, e lose the date on the second and third rows. It starts as
            ' the default Date, so the first row keeps its date.
            If resultadoDiaAtual = resultadoProximoDia Then
                dSetRelatorio.Tables(0).Rows(i).Item(0) = System.DBNull.Value
            End If
            resultadoProximoDia = resultadoDiaAtual 'diaatual vira proximo dia
            If avaliarDiasSequencial = True Then : saldoAtual = resultDecimal : Exit For
            End If
        Next
        ' Without an early exit the closing balance is that of the last row; an empty table gives
        ' 0.
        saldoAtual = resultDecimal
    End Sub

    ''' <summary>
    ''' Queries the Firebird table named in strSaldoVersao for the latest DiaSaldoAtual with a
    ''' non-null SaldoAtual, using FIRST 1 with ORDER BY DESC. It returns IdSaldo, DiaSaldoAtual and
    ''' SaldoAtual in that order. A query error and a table without such a row both give an empty
    ''' list, so callers test Count before indexing.
    ''' </summary>
    Private Function LastSaldoAnual() As ArrayList
        Dim arrSaldoFinalAnual As New ArrayList
        Dim dSetSaldoFinalAnual As New DataSet
        Try
            myConexaoF.Open()
            Dim sqlSaldoFinalAnual As String
            sqlSaldoFinalAnual = "SELECT First 1 IdSaldo, DiaSaldoAtual, SaldoAtual FROM "
            sqlSaldoFinalAnual = sqlSaldoFinalAnual & strSaldoVersao
            sqlSaldoFinalAnual = sqlSaldoFinalAnual & "  WHERE SaldoAtual IS NOT NULL   ORDER BY DiaSaldoAtual DESC"
            Dim myCommand_ As New FirebirdSql.Data.FirebirdClient.FbCommand(sqlSaldoFinalAnual, myConexaoF)
            objAdaptadorF.SelectCommand = myCommand_
            objAdaptadorF.Fill(dSetSaldoFinalAnual, "SaldoFinalValido")
        Catch ex As Exception
            Return arrSaldoFinalAnual
        Finally
            myConexaoF.Close()
        End Try

        ' Only the first row is copied, since the query asks for one.
        If dSetSaldoFinalAnual.Tables.Count > 0 Then
            If dSetSaldoFinalAnual.Tables(0).Rows.Count > 0 Then
                arrSaldoFinalAnual.Add(dSetSaldoFinalAnual.Tables(0).Rows(0).Item(0))
                arrSaldoFinalAnual.Add(dSetSaldoFinalAnual.Tables(0).Rows(0).Item(1))
                arrSaldoFinalAnual.Add(dSetSaldoFinalAnual.Tables(0).Rows(0).Item(2))
            End If
        End If
        Return arrSaldoFinalAnual
    End Function

    ''' <summary>
    ''' mes is 1-based. Returns a three-item list whose index 2 callers use as the opening balance
    ''' of the month. January with no previous-balance row opens at [0, 0, 0].
    ''' </summary>
    Private Function SaldoAnterior_ReportMensal(ByVal mes As Integer) As ArrayList
        ' Both sources are read up front: dSetSaldoAnterior from the table named by
        ' strSaldoAnteriorVersao, and the latest balance row from LastSaldoAnual.
        Dim arrSaldo As New ArrayList
        GetSaldoFromTableSaldoAnterior()
        arrSaldo = LastSaldoAnual()
        ' January always starts from the previous-balance row, and so does any month when no dated
        ' balance exists. For January the LastSaldoAnual result is discarded first, so the three
        ' added items are the only ones in the list.
        If arrSaldo.Count <= 0 Or mes = 1 Then
            If mes = 1 Then arrSaldo.Clear()
            ' Items 0, 1 and 2 of the previous-balance row are copied; callers use index 2 as the
            ' opening balance.
            If dSetSaldoAnterior.Tables.Count > 0 Then
                If dSetSaldoAnterior.Tables(0).Rows.Count > 0 Then
                    arrSaldo.Add(dSetSaldoAnterior.Tables(0).Rows(0).Item(0))
                    arrSaldo.Add(dSetSaldoAnterior.Tables(0).Rows(0).Item(1))
                    arrSaldo.Add(dSetSaldoAnterior.Tables(0).Rows(0).Item(2))
                    Return arrSaldo
                End If
            End If
            If mes = 1 Then Return New ArrayList({0, 0, 0})
        End If

        ''VERIFICAR O ANO DE SALDOANTERIORFINAL ULTIMO DIA - SE ANO DIFERENTE - ok.
        Dim anoUltimoMovimento As Date = CType(arrSaldo.Item(1), DateTime)
        ' Months after the last month with movement take the latest balance row as their opening.
        ' With the last movement in month 5, a request for month 7 gets that row, with its
        ' SaldoAtual at index 2.
        Dim mesNum As Integer = anoUltimoMovimento.Month
        If mes > mesNum Then
            Return arrSaldo
        End If
        ' Otherwise the first day of the requested month is built as 01/mes/year text and read
        ' with the current culture. The row just before that date supplies the opening balance.
        Dim primeiroDiaMes As Date = Convert.ToDateTime("01" & "/" & Convert.ToString(mes) & "/" & Convert.ToString(ModuloIgreja.strSaldoVersao.Substring(5, 4)))
        arrSaldo = GetSaldoMesAnterior(primeiroDiaMes) 'Obter saldo Anterior ao ultiimo movimento.
        Return arrSaldo
    End Function

    ''' <summary>
    ''' Reloads dSetSaldoAnterior from the Firebird table named in strSaldoAnteriorVersao, into a
    ''' table called saldoanterior. Errors are swallowed, so after a failure the DataSet is empty
    ''' and callers check Tables.Count and Rows.Count before reading row 0.
    ''' </summary>
    Public Sub GetSaldoFromTableSaldoAnterior()
        If dSetSaldoAnterior.Tables.Count > 0 Then dSetSaldoAnterior.Tables.Clear()
        Try
            myConexaoF.Open()
            Dim sqlSaldoAnterior As String
            sqlSaldoAnterior = "SELECT * FROM "
            sqlSaldoAnterior = sqlSaldoAnterior & strSaldoAnteriorVersao
            Dim myCommand_ As New FirebirdSql.Data.FirebirdClient.FbCommand(sqlSaldoAnterior, myConexaoF)
            objAdaptadorF.SelectCommand = myCommand_
            objAdaptadorF.Fill(dSetSaldoAnterior, "saldoanterior")
        Catch ex As Exception
        Finally
            myConexaoF.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Loads dSetSaldo over OleDb through Preencher_dSetSaldo, then hands the first day of mesAtual
    ''' in the working year to GetSaldoMesAnterior. mesAtual is 1-based, since it becomes the month
    ''' part of the 01/mes/year text.
    ''' </summary>
    Private Function GetSaldo_LastDayMesAnterior(ByVal mesAtual As Integer) As ArrayList
        ''Esta rotina recebe o primeiro dia do mês e obtém o saldo mais proximo com saldo anterior(17/12), ou seja, o ultimo movimento
        ''e retorna um ArrayList com o saldoAnterior da data anterior ao mes selecionado
        ''O arrayList tem 3 variávei SaldoAnterior em index=0, SaldoAtual em index=1 e Dia em index=2
        Dim primeiroDiaMesAtual As Date = Convert.ToDateTime("01" & "/" & Convert.ToString(mesAtual) & "/" & Convert.ToString(ModuloIgreja.strSaldoVersao.Substring(5, 4)))
        Preencher_dSetSaldo()
        Dim dataCriterio As Date = primeiroDiaMesAtual
        Dim arrSaldo As ArrayList = GetSaldoMesAnterior(dataCriterio)
        Return arrSaldo
    End Function

    ''' <summary>
    ''' Reloads dSetSaldo from the table named in strSaldoVersao through the OleDb connection;
    ''' errors are swallowed and leave the DataSet empty.
    ''' </summary>
    Private Sub Preencher_dSetSaldo()
        If dSetSaldo.Tables.Count > 0 Then dSetSaldo.Tables.Clear()
        Try
            myConexao.Open()
            Dim sqlSaldo As String
            sqlSaldo = "SELECT * FROM "
            sqlSaldo = sqlSaldo & strSaldoVersao
            Dim myCommand_ As OleDb.OleDbCommand = New OleDb.OleDbCommand(sqlSaldo, myConexao)
            objAdaptador.SelectCommand = myCommand_
            objAdaptador.Fill(dSetSaldo, "saldo")
        Catch ex As Exception
        Finally
            myConexao.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns items 0, 1 and 2 of the row just before the row dated exactly diaAtual in
    ''' dSetSaldo.Tables(0). If PreencherDSetSaldo returns False the result is three zeros; if it
    ''' succeeds but no row matches, the result is an empty list. The match compares the full value,
    ''' time of day included, and the matched row must not be the first row.
    ''' </summary>
    Private Function GetSaldoMesAnterior(ByVal diaAtual As Date) As ArrayList
        Dim arrSaldoMenosUmDiaValido As New ArrayList
        ''Vefificar de posose do primeiro dia do mes selecionado, o saldo menos um dia.
        'ARRAY 0 = DIA ANTERIOR, chama a função IF..Exists
        arrSaldoMenosUmDiaValido.Add(0)
        arrSaldoMenosUmDiaValido.Add(0)
        arrSaldoMenosUmDiaValido.Add(0)
        If Not PreencherDSetSaldo() Then
            Return arrSaldoMenosUmDiaValido
        Else
            arrSaldoMenosUmDiaValido.Clear() 'Zerar a coleção de objetos e preencher com o ultimo dia válido,anterior ao mês.
            'Preencher colecao com ultimo saldo anterior ao mês que usuário selecionou.
            Dim contRows As Integer = dSetSaldo.Tables(0).Rows.Count
            ' A dSetSaldo with no rows gives the empty list.
            If contRows <= 0 Then
                Return arrSaldoMenosUmDiaValido
            Else
                Dim rowDate As DateTime
                For ir As Integer = 0 To contRows - 1
                    rowDate = Convert.ToDateTime(dSetSaldo.Tables(0).Rows(ir).Item(1))
                    ' "Before" means the previous row in table order: a match at row 4 returns the
                    ' values of row 3.
                    If rowDate = diaAtual Then
                        arrSaldoMenosUmDiaValido.Add(dSetSaldo.Tables(0).Rows(ir - 1).Item(0)) 'Saldo Anterior
                        arrSaldoMenosUmDiaValido.Add(dSetSaldo.Tables(0).Rows(ir - 1).Item(1)) ' Saldo Atual
                        arrSaldoMenosUmDiaValido.Add(dSetSaldo.Tables(0).Rows(ir - 1).Item(2)) 'Dia da coleta de dados
                        Return arrSaldoMenosUmDiaValido
                    End If
                Next
                Return arrSaldoMenosUmDiaValido
            End If
        End If
    End Function
    ''' <summary>
    ''' Monthly chart report (index 12). It loads one row per DiaSaldoAtual of the selected month,
    ''' with the day's summed entradas and saidas and the stored balance. It then sets the opening
    ''' balance from SaldoAnterior_ReportMensal and the closing balance from the rows before calling
    ''' PreencherReport.
    ''' </summary>
    Private Sub tstMensal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstMensal.Click
        reportIndex = 12
        Dim ano As Integer = Convert.ToInt32(ModuloIgreja.strSaldoVersao.Substring(5, 4))
        Dim mes As Integer = Me.cmbMes.SelectedIndex + 1
        If dSetRelatorio.Tables.Count > 0 Then dSetRelatorio.Tables.Clear()
        Dim sqlMensal As String
        Try
            myConexaoF.Open()
            sqlMensal = String.Empty
            ' ES 'T' marks an entrada and 'F' a saida. The LEFT JOIN keeps days that have no
            ' entries, whose sums come back NULL. Only the month is filtered; no year condition is
            ' applied.
            sqlMensal = "SELECT  S.DiaSaldoAtual, sum(CASE WHEN Ent.ES='T' THEN Ent.ValorES  END) AS Entrada, "
            sqlMensal += "sum(CASE WHEN Ent.ES='F'then Ent.ValorES  END) AS Saida, S.SaldoAtual "
            sqlMensal += "FROM "
            sqlMensal += strSaldoVersao
            sqlMensal += "  S  LEFT JOIN "
            sqlMensal += strEntradaSaidaVersao
            sqlMensal += "  Ent ON S.IdSaldo=Ent.IdSaldo WHERE EXTRACT(Month FROM S.DiaSaldoAtual)= @mes "
            sqlMensal += "GROUP BY  S.DiaSaldoAtual, S.SaldoAtual"
            Dim myCommand As New FirebirdSql.Data.FirebirdClient.FbCommand(sqlMensal, myConexaoF)
            myCommand.Parameters.Add("@Mes", FirebirdSql.Data.FirebirdClient.FbDbType.Integer).Value = mes
            objAdaptadorF.SelectCommand = myCommand
            objAdaptadorF.Fill(dSetRelatorio, "MensalGrafico")
        Catch ex As Exception
            MsgBox("Banco de dados com problemas." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO ao acessar banco de dados")
            Exit Sub
        Finally
            myConexaoF.Close()
        End Try

        ' An empty month stops with a message, and the viewer keeps its previous report.
        If dSetRelatorio.Tables(0).Rows.Count = 0 Then
            MsgBox("NÃO HÁ Movimento para o mês/ano selecionado.", MsgBoxStyle.Information, "Sem Movimento...")
        Else
            Dim arrSaldo As New ArrayList
            arrSaldo = SaldoAnterior_ReportMensal(mes) 'buscar saldoAnterior do mes.
            ' Index 2 of the returned list is taken as the month's opening balance.
            ModuloIgreja.saldoAnterior = arrSaldo(2) ''retornando o ultimo dia válido e retornar seu saldo

            Dim numr As Integer = dSetRelatorio.Tables(0).Rows.Count
            ' 1 marks "no balance found". The loop keeps the last non-null SaldoAtual in row
            ' order, so balances 100, null, 250 give 250, while an all-null month leaves 1, which
            ' cases 1 and 12 print as blank.
            ModuloIgreja.saldoAtual = 1
            For i As Integer = 0 To numr - 1
                If DBNull.Value.Equals(dSetRelatorio.Tables(0).Rows(i).Item(3)) Then
                ElseIf dSetRelatorio.Tables(0).Rows(i).Item(3) Is Nothing Then
                Else
                    ModuloIgreja.saldoAtual = CDec(dSetRelatorio.Tables(0).Rows(i).Item(3))
                End If
            Next
            PreencherReport()
        End If
    End Sub

    ''' <summary>
    ''' Monthly detail report (index 4). It refuses months after the last month that has a balance
    ''' and loads one row per entry of the selected month. It then computes the running balance and
    ''' totals with AddColuna_em_dSetRelatorio and builds the report.
    ''' </summary>
    Private Sub tstMensalDetalhes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstMensalDetalhes.Click

        Dim arrLastSaldoAnual As ArrayList = LastSaldoAnual()
        If arrLastSaldoAnual.Count <= 0 Then
            MsgBox("Não há movimento disponível!", MsgBoxStyle.Information, "Sem movimento...")
            Exit Sub
        End If
        ' Month of the latest dated balance; the selected month is compared with it, not the year.
        Dim ultimoMovimento As Date = CType(arrLastSaldoAnual(1), DateTime)
        Dim ultimoMesMovimento As Integer = ultimoMovimento.Month
        Dim ultimoMovimentoString As String = Format(ultimoMovimento, "dd/MM/yyyy")
        Dim mesSelecionado As Integer = Convert.ToInt32(Me.cmbMes.SelectedIndex + 1)
        ' With the last balance dated in month 4, choosing month 6 shows the message with that
        ' date as dd/MM/yyyy and stops.
        If mesSelecionado > ultimoMesMovimento Then
            MsgBox("Não há movimento para o mês solicitado." & vbCrLf & "Último movimento no Livro Caixa: " & ultimoMovimentoString, MsgBoxStyle.Information, "Sem movimento...")
            Exit Sub
        End If

        reportIndex = 4
        If dSetRelatorio.Tables.Count > 0 Then dSetRelatorio.Tables.Clear()
        Dim sql As String
        ' One row per entry; a day with no entries still gives one row with null entry fields. In
        ' Firebird || with a NULL operand yields NULL, so Historico is NULL whenever the
        ' complement is NULL. There is no ORDER BY, so the running balance follows the order in
        ' which the rows come back.
        sql = " SELECT  CAST(S.DiaSaldoAtual AS DATE) AS DiaSaldoAtual, (trim(ent.historicoES) || ' ' || ent.historicocomplementar) AS Historico, CASE WHEN ent.ES='T' THEN Ent.ValorES END AS Entrada, CASE WHEN Ent.ES='F' THEN Ent.ValorES END AS Saida, S.SaldoAtual FROM  "
        sql += strSaldoVersao
        sql += "  S LEFT JOIN "
        sql += strEntradaSaidaVersao
        sql += "  Ent ON S.IdSaldo=Ent.IdSaldo WHERE EXTRACT(MONTH FROM DiaSaldoAtual)=@Mes "
        Dim myCommand As New FirebirdSql.Data.FirebirdClient.FbCommand(sql, myConexaoF)
        myCommand.Parameters.Add("@Mes", FirebirdSql.Data.FirebirdClient.FbDbType.Numeric).Value = Convert.ToInt32(Me.cmbMes.SelectedIndex + 1)
        Try
            myConexaoF.Open()
            objAdaptadorF.SelectCommand = myCommand
            objAdaptadorF.Fill(dSetRelatorio, "livroMesDetalhes")
        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados." & vbCrLf & ex.Message, MsgBoxStyle.Information, "Erro no banco de dados...")
            Exit Sub
        Finally
            myConexaoF.Close()
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try
        ' The 1-based month is passed on, as SaldoAnterior_ReportMensal expects.
        Dim parMes_ As Integer = Convert.ToInt32(Me.cmbMes.SelectedIndex + 1)
        Dim arrSaldos As New ArrayList
        arrSaldos = SaldoAnterior_ReportMensal(parMes_)
        ' Index 2 of the result seeds the running balance.
        ModuloIgreja.saldoAnterior = arrSaldos(2)
        Dim numr As Integer = dSetRelatorio.Tables(0).Rows.Count
        ModuloIgreja.saldoAtual = 1
        ' Must run before PreencherReport: case 4 formats sumE, sumS and the saldoAtual this call
        ' leaves, which replaces the 1 set just above.
        AddColuna_em_dSetRelatorio(ModuloIgreja.saldoAnterior)
        PreencherReport()
    End Sub


    ''' <summary>
    ''' Annual summary (index 2): one row per calendar day of the table named in strSaldoVersao,
    ''' with that day's summed entradas and saidas and its balance, ordered by date.
    ''' </summary>
    Private Sub tstAnual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstAnual.Click
        reportIndex = 2 : Dim anoValido As String = strSaldoVersao.Substring(5, 4)
        If dSetRelatorio.Tables.Count > 0 Then dSetRelatorio.Tables.Clear()
        Dim sql As String
        ' anoMes concatenates year and month as text without padding, so month 3 gives the year
        ' followed by 3, and month 11 the year followed by 11. The inner query collapses the
        ' entries of each day into one row per date and balance.
        sql = "SELECT (EXTRACT(YEAR FROM diaSaldoAtual)  || EXTRACT(MONTH FROM diaSaldoAtual)) AS anoMes, EXTRACT (YEAR FROM diaSaldoAtual) AS ano, EXTRACT (MONTH FROM diaSaldoAtual) AS mes, EXTRACT (DAY FROM diaSaldoAtual) AS diaMov,  colEntrada AS entrada, colSaida AS saida, saldoAtual  FROM  "
        sql = sql & "(SELECT  CAST(S.DiaSaldoAtual AS DATE) AS DIASALDOATUAL,  sum( CASE WHEN Ent.ES='T' THEN Ent.ValorES END) AS colEntrada, sum(CASE WHEN Ent.ES='F' THEN Ent.ValorES END) AS colSaida, S.SaldoAtual  FROM "
        sql = sql & strSaldoVersao
        sql = sql & "  S LEFT JOIN "
        sql = sql & strEntradaSaidaVersao
        sql = sql & "  Ent ON S.IdSaldo=Ent.IdSaldo  GROUP BY   CAST(DiaSaldoAtual AS DATE), SaldoAtual     ORDER BY CAST(DiaSaldoAtual AS DATE))  "
        sql = sql & "  GROUP BY (EXTRACT(YEAR FROM diaSaldoAtual) || EXTRACT(MONTH FROM diaSaldoAtual)), EXTRACT(YEAR FROM diaSaldoAtual), EXTRACT(MONTH FROM diaSaldoAtual), EXTRACT(DAY FROM diaSaldoAtual),  CAST(DiaSaldoAtual AS DATE), colEntrada, colSaida, saldoAtual "
        sql = sql & "ORDER BY CAST(DiaSaldoAtual AS DATE)"
        Dim commandAno_ As New FirebirdSql.Data.FirebirdClient.FbCommand(sql, myConexaoF)
        commandAno_.Parameters.Add("@Ano", FirebirdSql.Data.FirebirdClient.FbDbType.Numeric).Value = Convert.ToInt32(anoValido)
        Try
            myConexaoF.Open()
            objAdaptadorF.SelectCommand = commandAno_
            objAdaptadorF.Fill(dSetRelatorio, "livroAnual")
        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados." & vbCrLf & ex.Message, MsgBoxStyle.Information, "Erro no banco de dados...")
            Exit Sub
        Finally
            myConexaoF.Close()
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try
        ' No rows shows a message instead of an empty report.
        If dSetRelatorio.Tables(0).Rows.Count = 0 Then
            MsgBox("NÃO HÁ Movimento para o ano selecionado.", MsgBoxStyle.Information, "Sem Movimento...")
        Else
            PreencherReport()
        End If
    End Sub

    ''' <summary>
    ''' Annual detail report (index 3). It lists every entry from the table named in strLivroVersao,
    ''' ordered by date, and starts the running balance from the previous-balance table. The opening
    ''' is 0 when that table has no usable value; then the report is built.
    ''' </summary>
    Private Sub tstAnualDetalhes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstAnualDetalhes.Click
        Dim arrLastSaldoAnual As ArrayList = LastSaldoAnual()
        If arrLastSaldoAnual.Count <= 0 Then
            MsgBox("Não há movimento disponível!", MsgBoxStyle.Information, "Sem movimento...")
            Exit Sub
        End If
        reportIndex = 3 ''Anual detalhes
        If dSetRelatorio.Tables.Count > 0 Then dSetRelatorio.Tables.Clear()
        Dim sqlDiario As String
        sqlDiario = " SELECT  CAST(S.DiaSaldoAtual AS DATE) AS DiaSaldoAtual, (trim(ent.historicoES) || ' ' || ent.historicocomplementar) AS Historico, CASE WHEN ent.ES='T' THEN Ent.ValorES END AS Entrada, CASE WHEN Ent.ES='F' THEN Ent.ValorES END AS Saida, S.SaldoAtual FROM  "
        sqlDiario += strLivroVersao
        sqlDiario += " AS S LEFT JOIN "
        sqlDiario += strEntradaSaidaVersao
        sqlDiario += " AS Ent ON S.IdSaldo=Ent.IdSaldo ORDER BY DiaSaldoAtual"

        Dim myCommand = New FirebirdSql.Data.FirebirdClient.FbCommand(sqlDiario, myConexaoF)
        Try
            myConexaoF.Open()
            objAdaptadorF.SelectCommand = myCommand
            objAdaptadorF.Fill(dSetRelatorio, "livroAnoDetalhes")
        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados." & vbCrLf & ex.Message, MsgBoxStyle.Information, "Erro no banco de dados...")
            Exit Sub
        Finally
            myConexaoF.Close()
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try
        ''Obter SaldoAnteriorGeral para addcoluna e preencher tabela
        Call GetSaldoFromTableSaldoAnterior()
        ' The opening balance defaults to 0 and is replaced only when the previous-balance table
        ' has a first row whose third column is not DBNull.
        ModuloIgreja.saldoAnterior = 0
        If dSetSaldoAnterior.Tables.Count <= 0 Then

        Else
            If dSetSaldoAnterior.Tables(0).Rows.Count <= 0 Then

            Else
                If dSetSaldoAnterior.Tables(0).Rows(0).Item(2) Is System.DBNull.Value Then
                ElseIf dSetSaldoAnterior.Tables(0).Rows(0).Item(2) Is Nothing Then
                Else
                    ModuloIgreja.saldoAnterior = CDec(dSetSaldoAnterior.Tables(0).Rows(0).Item(2))
                End If
            End If
        End If
        Dim numr As Integer = dSetRelatorio.Tables(0).Rows.Count
        ModuloIgreja.saldoAtual = 1
        ' Must precede PreencherReport, since case 3 uses the sumE, sumS and saldoAtual this call
        ' produces.
        AddColuna_em_dSetRelatorio(ModuloIgreja.saldoAnterior)
        PreencherReport()
    End Sub

    ''' <summary>
    ''' Monthly book report (index 1): same query and balance handling as tstMensal_Click, with the
    ''' rows stored as reportMes and rendered with rptMensal.rdlc.
    ''' </summary>
    Private Sub tstLivro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstLivro.Click
        reportIndex = 1
        Dim ano As Integer = Convert.ToInt32(strSaldoVersao.Substring(5, 4))
        Dim mes As Integer = Me.cmbMes.SelectedIndex + 1
        If dSetRelatorio.Tables.Count > 0 Then dSetRelatorio.Tables.Clear()
        Dim sqlMensal As String
        Try
            myConexaoF.Open()
            sqlMensal = String.Empty
            sqlMensal = "SELECT  S.DiaSaldoAtual,  sum(CASE WHEN Ent.ES='T' THEN Ent.ValorES  END) AS Entrada, "
            sqlMensal += "sum(CASE WHEN Ent.ES='F'then Ent.ValorES  END) AS Saida, S.SaldoAtual "
            sqlMensal += "FROM "
            sqlMensal += strSaldoVersao
            sqlMensal += "  S  LEFT JOIN "
            sqlMensal += strEntradaSaidaVersao
            sqlMensal += "  Ent ON S.IdSaldo=Ent.IdSaldo WHERE EXTRACT(Month FROM S.DiaSaldoAtual)= @mes "
            sqlMensal += "GROUP BY  S.DiaSaldoAtual, S.SaldoAtual"
            Dim myCommand As New FirebirdSql.Data.FirebirdClient.FbCommand(sqlMensal, myConexaoF)
            myCommand.Parameters.Add("@Mes", FirebirdSql.Data.FirebirdClient.FbDbType.Integer).Value = mes
            objAdaptadorF.SelectCommand = myCommand
            objAdaptadorF.Fill(dSetRelatorio, "reportMes")
        Catch ex As Exception
            MsgBox("Banco de dados com problemas." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO ao acessar banco de dados")
            Exit Sub
        Finally
            myConexaoF.Close()
        End Try

        ' An empty month only shows a message, leaving the viewer as it was.
        If dSetRelatorio.Tables(0).Rows.Count = 0 Then
            MsgBox("NÃO HÁ Movimento para o mês/ano selecionado.", MsgBoxStyle.Information, "Sem Movimento...")
        Else
            Dim arrSaldo As New ArrayList
            arrSaldo = SaldoAnterior_ReportMensal(mes) 'buscar saldoAnterior do mes.
            ModuloIgreja.saldoAnterior = arrSaldo(2) ''retornando o ultimo dia válido e retornar seu saldo

            Dim numr As Integer = dSetRelatorio.Tables(0).Rows.Count
            ModuloIgreja.saldoAtual = 1
            For i As Integer = 0 To numr - 1
                If DBNull.Value.Equals(dSetRelatorio.Tables(0).Rows(i).Item(3)) Then
                ElseIf dSetRelatorio.Tables(0).Rows(i).Item(3) Is Nothing Then
                Else
                    ModuloIgreja.saldoAtual = CDec(dSetRelatorio.Tables(0).Rows(i).Item(3))
                End If
            Next
            PreencherReport()
        End If
    End Sub

    ''' <summary>
    ''' Close ends ShowDialog; a modal default instance is not disposed, so it keeps its loaded data
    ''' and reopening shows the last state instead of a new form.
    ''' </summary>
    Private Sub tstFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstFechar.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Keeps cmbDia in step with the selected month. SelectedIndex is passed 0-based to match
    ''' GerarDiasDoMes, so index 1 gets 28 or 29 days. If the year cannot be read from
    ''' strSaldoVersao, the day list is left as it was.
    ''' </summary>
    Private Sub cmbMes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMes.SelectedIndexChanged
        Dim mesSelecionado As Integer
        Dim anoSelecionado As Integer
        Try
            mesSelecionado = Convert.ToInt32(Me.cmbMes.SelectedIndex)
            anoSelecionado = Convert.ToInt32(strSaldoVersao.Substring(5, 4))
        Catch ex As Exception
            Exit Sub
        End Try
        PreencherComboDias(mesSelecionado, anoSelecionado)
        ' Index 0 selects day 1, the value tstDiarioDetalhes_Click reads back as SelectedIndex +
        ' 1.
        Me.cmbDia.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Daily report (index 201661). It loads the selected year and month's entries grouped by date
    ''' and amounts and checks that at least one entrada or saida exists. It then stores the month's
    ''' formatted totals in arrParametros and builds the report.
    ''' </summary>
    Private Sub tstDiario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstDiario.Click
        'SOMATÓRIO ANUAL, MENSAL COLOCARMOS DETALHES DOS DOCUMENTOS. 
        ''DIARIO TEREMOS DETALHES ENTRADA SAÍDA DO ANO MÊS E DIA SOLICITADO
        reportIndex = 201661
        Dim ano As Integer = Convert.ToInt32(strSaldoVersao.Substring(5, 4))
        Dim mes As Integer = Me.cmbMes.SelectedIndex + 1
        If dSetRelatorio.Tables.Count > 0 Then dSetRelatorio.Tables.Clear()
        Dim sqlDiario As String
        Try
            myConexaoF.Open()
            sqlDiario = String.Empty
            ' The outer GROUP BY includes the amounts, so two entries on the same day merge into
            ' one row only when both their entrada and saida values are equal.
            sqlDiario = "SELECT  CAST(DiaSaldoAtual AS DATE) AS mesDia, EXTRACT(Day FROM DiaSaldoAtual) AS Dia,  colEntrada AS entrada, colSaida AS saida  "
            sqlDiario += " FROM  (SELECT  S.DiaSaldoAtual, CASE WHEN Ent.ES='T' THEN Ent.ValorES END AS colEntrada, "
            sqlDiario += "CASE WHEN  Ent.ES='F' THEN Ent.ValorES END AS colSaida FROM "
            sqlDiario += strSaldoVersao
            sqlDiario += " AS S LEFT JOIN "
            sqlDiario += strEntradaSaidaVersao
            sqlDiario += "  AS Ent ON S.IdSaldo=Ent.IdSaldo WHERE EXTRACT(Year FROM S.DiaSaldoAtual)= @ano And EXTRACT(Month FROM S.DiaSaldoAtual)= @mes  "
            sqlDiario += "ORDER BY S.DiaSaldoAtual) ASDiasDetalhesAlias GROUP BY    CAST(DiaSaldoAtual AS DATE) ,  EXTRACT(Day FROM DiaSaldoAtual), colentrada, colsaida"
            Dim myCommand As New FirebirdSql.Data.FirebirdClient.FbCommand(sqlDiario, myConexaoF)
            myCommand.Parameters.Add("@Ano", FirebirdSql.Data.FirebirdClient.FbDbType.Integer).Value = ano
            myCommand.Parameters.Add("@Mes", FirebirdSql.Data.FirebirdClient.FbDbType.Integer).Value = mes
            objAdaptadorF.SelectCommand = myCommand
            objAdaptadorF.Fill(dSetRelatorio, "DiarioComGrafico")
        Catch ex As Exception
            MsgBox("Banco de dados com problemas." & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO ao acessar banco de dados")
            Exit Sub
        Finally
            myConexaoF.Close()
        End Try
        If dSetRelatorio.Tables(0).Rows.Count = 0 Then
            MsgBox("NÃO HÁ Movimento para o mês/ano selecionado.", MsgBoxStyle.Information, "Sem Movimento...")
            Exit Sub
        End If
        Dim entrada As Object
        Dim saida As Object
        ' Compute sums the loaded rows and returns DBNull when every value is null. Both sums null
        ' means the days exist but carry no amounts, which is reported as no movement.
        entrada = dSetRelatorio.Tables(0).Compute("Sum(Entrada)", "")
        saida = dSetRelatorio.Tables(0).Compute("Sum(Saida)", "")
        If entrada Is DBNull.Value Then
            If saida Is DBNull.Value Then
                MsgBox("Sem Movimento para o mês solicitado: " & mes & "/" & ano, MsgBoxStyle.Information, "Sem movimento...")
                Exit Sub
            End If
        End If

        Dim entra As Decimal = 0.0#
        If Not entrada Is DBNull.Value Then
            entra = CDec(entrada)
        End If
        Dim sai As Decimal = 0.0#
        If Not saida Is DBNull.Value Then sai = CDec(saida)
        ' A null side counts as 0: with no entradas and saidas of 75.5, the slots get 0 and 75.5,
        ' each with two decimals in the current culture.
        arrParametros(0) = Format(entra, "###,###,##0.00")
        arrParametros(1) = Format(sai, "###,###,##0.00")
        PreencherReport()
    End Sub

    ''' <summary>
    ''' Day detail report (index 201662): lists each entry of the chosen day with its history texts,
    ''' ordered by date and then by entry id.
    ''' </summary>
    Private Sub tstDiarioDetalhes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstDiarioDetalhes.Click
        reportIndex = 201662
        Dim ano As Integer = Convert.ToInt32(strSaldoVersao.Substring(5, 4))
        Dim mes As Integer = Me.cmbMes.SelectedIndex + 1
        ' cmbDia holds 1..n in order, so SelectedIndex + 1 is the day number. With nothing
        ' selected it is 0, and the query finds no rows.
        Dim dia As Integer = Me.cmbDia.SelectedIndex + 1
        If dSetRelatorio.Tables.Count > 0 Then dSetRelatorio.Tables.Clear()
        Dim sqlDiario As String
        Try
            myConexaoF.Open()
            sqlDiario = String.Empty
            sqlDiario = "SELECT S.DiaSaldoAtual AS Dia, ent.HistoricoES, ent.HistoricoComplementar, CASE WHEN Ent.ES='T' THEN Ent.ValorES END AS Entrada, "
            sqlDiario += "CASE WHEN Ent.ES='F' THEN Ent.ValorES END AS Saida FROM "
            sqlDiario += strSaldoVersao
            sqlDiario += " AS S LEFT JOIN "
            sqlDiario += strEntradaSaidaVersao
            sqlDiario += "  AS Ent ON S.IdSaldo=Ent.IdSaldo WHERE EXTRACT(YEAR FROM S.DiaSaldoAtual)=@Ano And EXTRACT(MONTH FROM S.DiaSaldoAtual)=@Mes And EXTRACT(DAY FROM S.DiaSaldoAtual)=@Dia ORDER BY s.DiaSaldoAtual, ent.IdES"
            Dim myCommand As New FirebirdSql.Data.FirebirdClient.FbCommand(sqlDiario, myConexaoF)
            myCommand.Parameters.Add("@Ano", FirebirdSql.Data.FirebirdClient.FbDbType.Integer).Value = ano
            myCommand.Parameters.Add("@Mes", FirebirdSql.Data.FirebirdClient.FbDbType.Integer).Value = mes
            myCommand.Parameters.Add("@Dia", FirebirdSql.Data.FirebirdClient.FbDbType.Integer).Value = dia
            objAdaptadorF.SelectCommand = myCommand
            objAdaptadorF.Fill(dSetRelatorio, "DiarioDetalhes")
        Catch ex As Exception
            MsgBox("Banco de dados com problemas. O sistema retornou: " & vbCrLf & ex.Message, MsgBoxStyle.Critical, "ERRO ao acessar banco de dados")

            Exit Sub
        Finally
            myConexaoF.Close()
        End Try
        ' No rows for the day stops with a message, and the viewer keeps its previous report.
        If dSetRelatorio.Tables(0).Rows.Count = 0 Then
            MsgBox("NÃO HÁ Movimento para o dia/mês/ano selecionado.", MsgBoxStyle.Information, "Sem Movimento...")
            Exit Sub
        End If
        PreencherReport()
    End Sub

    ''' <summary>
    ''' Ledger report (index 2016110). It sets razaoDetalhes and the frmRazao labels, shows that
    ''' form modally, and builds the report only if dSetRelatorio has a first table with rows once
    ''' the dialog closes.
    ''' </summary>
    Private Sub tstRazao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstRazao.Click
        reportIndex = 2016110 '' Livro Razão - Resumido
        razaoDetalhes = False
        frmRazao.lblRazao.Visible = True
        frmRazao.lblRazaoDetalhes.Visible = False
        frmRazao.ShowDialog()
        ' The Try also covers a dSetRelatorio without tables, where Tables(0) throws; either way
        ' the handler exits without building the report.
        Try
            If dSetRelatorio.Tables(0).Rows.Count = 0 Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try
        PreencherReport()
    End Sub

    ''' <summary>
    ''' Same flow as tstRazao_Click, with the detail flag and label set and index 2016111.
    ''' </summary>
    Private Sub tstRazaoDetalhes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstRazaoDetalhes.Click
        reportIndex = 2016111 '' Livro Razão + Detalhes
        razaoDetalhes = True
        frmRazao.lblRazao.Visible = False
        frmRazao.lblRazaoDetalhes.Visible = True
        frmRazao.ShowDialog()
        Try
            If dSetRelatorio.Tables(0).Rows.Count = 0 Then
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try
        PreencherReport()
    End Sub

    Private Sub tstRecibo_Click_OLD(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PreencherReport()
    End Sub

    ''' <summary>
    ''' The manual receipt, from arrRecibo and dSetTotais.
    ''' </summary>
    Private Sub tstReciboManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstReciboManual.Click
        ' No data check here: case 20171 only needs arrRecibo with six items and a first table in
        ' dSetTotais.
        reportIndex = 20171
        PreencherReport()
    End Sub

    ''' <summary>
    ''' Receipt (index 201710) built from the rows already in dSetRelatorio. Nothing is queried
    ''' here, and a dSetRelatorio without tables throws at Tables(0).
    ''' </summary>
    Private Sub tstRecibo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstRecibo.Click
        reportIndex = 201710
        If dSetRelatorio.Tables(0).Rows.Count = 0 Then
            MsgBox("NÃO HÁ Movimento para emissão de recibo.", MsgBoxStyle.Information, "Sem Movimento...")
        Else
            PreencherReport()
        End If


    End Sub

    ''' <summary>
    ''' Multi-year total report (index 5). For each entry in arrLivroVersao the year is taken from
    ''' characters 5 to 8, and Preencher_AnualTotal appends that year's daily rows to one table. The
    ''' report is built once over all of them.
    ''' </summary>
    Private Sub tstAnualTotal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstAnualTotal.Click
        reportIndex = 5
        If dSetRelatorio.Tables.Count > 0 Then dSetRelatorio.Tables.Clear()

        ' With Count 0 this declares arr(-1), an empty array, so an empty arrLivroVersao reaches
        ' the message below instead of failing.
        Dim arr(arrLivroVersao.Count - 1) As String
        arrLivroVersao.CopyTo(arr)
        If arr.Count <= 0 Then
            MsgBox("Não há registros no banco de dados...", MsgBoxStyle.Information, "Sem movimento...")
            Exit Sub
        End If
        Dim anoVal As String = String.Empty
        If dSetRelatorio.Tables.Count > 0 Then dSetRelatorio.Tables.Clear()
        ' Each name in arrLivroVersao must be at least nine characters long, since Substring(5, 4)
        ' throws otherwise.
        For a As Integer = 0 To arr.Count - 1
            anoVal = arr(a).ToString()
            anoVal = anoVal.Substring(5, 4)
            Preencher_AnualTotal(anoVal)
        Next
        PreencherReport()
    End Sub

    ''' <summary>
    ''' Runs the daily summary query of tstAnual_Click against the tables Saldo and EntradaSaida
    ''' suffixed with anoX, appending the rows to livroAnual in dSetRelatorio. A failure shows a
    ''' message and returns, but the caller's loop continues with the next year and still builds the
    ''' report.
    ''' </summary>
    Private Sub Preencher_AnualTotal(ByVal anoX As String)

        Dim sqlAnualTotal As String
        sqlAnualTotal = "SELECT (EXTRACT(YEAR FROM diaSaldoAtual)  || EXTRACT(MONTH FROM diaSaldoAtual)) AS anoMes, EXTRACT (YEAR FROM diaSaldoAtual) AS ano, EXTRACT (MONTH FROM diaSaldoAtual) AS mes, EXTRACT (DAY FROM diaSaldoAtual) AS diaMov,  colEntrada AS entrada, colSaida AS saida, saldoAtual  FROM  "
        sqlAnualTotal = sqlAnualTotal & "(SELECT  CAST(S.DiaSaldoAtual AS DATE) AS DIASALDOATUAL,  sum( CASE WHEN Ent.ES='T' THEN Ent.ValorES END) AS colEntrada, sum(CASE WHEN Ent.ES='F' THEN Ent.ValorES END) AS colSaida, S.SaldoAtual  FROM "
        sqlAnualTotal = sqlAnualTotal & "Saldo" & anoX
        sqlAnualTotal = sqlAnualTotal & "  S LEFT JOIN "
        sqlAnualTotal = sqlAnualTotal & "EntradaSaida" & anoX
        sqlAnualTotal = sqlAnualTotal & "  Ent ON S.IdSaldo=Ent.IdSaldo  GROUP BY   CAST(DiaSaldoAtual AS DATE), SaldoAtual     ORDER BY CAST(DiaSaldoAtual AS DATE))  "
        sqlAnualTotal = sqlAnualTotal & "  GROUP BY (EXTRACT(YEAR FROM diaSaldoAtual) || EXTRACT(MONTH FROM diaSaldoAtual)), EXTRACT(YEAR FROM diaSaldoAtual), EXTRACT(MONTH FROM diaSaldoAtual), EXTRACT(DAY FROM diaSaldoAtual),  CAST(DiaSaldoAtual AS DATE), colEntrada, colSaida, saldoAtual "
        sqlAnualTotal = sqlAnualTotal & "ORDER BY CAST(DiaSaldoAtual AS DATE)"

        Dim commandAvulsos_ As New FirebirdSql.Data.FirebirdClient.FbCommand(sqlAnualTotal, myConexaoF)
        commandAvulsos_.Parameters.Add("@Ano", FirebirdSql.Data.FirebirdClient.FbDbType.Numeric).Value = Convert.ToInt32(anoX)
        Try
            myConexaoF.Open()
            objAdaptadorF.SelectCommand = commandAvulsos_
            ' Fill into an existing table name appends, which is how several years end up in one
            ' table.
            objAdaptadorF.Fill(dSetRelatorio, "livroAnual")
        Catch ex As Exception
            MsgBox("ERRO ao acessar o banco de dados." & vbCrLf & ex.Message, MsgBoxStyle.Information, "Erro no banco de dados...")
            Exit Sub
        Finally
            myConexaoF.Close()
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try

    End Sub

End Class
