' Declares the form's designer-managed controls and a few form-wide state fields. The controls
' fall into two groups, those ending in E and those ending in S, each with its own panel, buttons,
' combo box and value box. Option Compare Text makes every string comparison with = or Like in
' this file ignore case.
Option Compare Text

Imports System.Data.SqlClient
Imports FirebirdSql.Data.FirebirdClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmGerenciarFull
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent creates the controls, so it must run before any code reads the
    ''' WithEvents fields below.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally ensures the base form is still disposed even if disposing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from the finalizer, so managed components are
            ' left alone; components may also be Nothing if the designer never created a
            ' container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring these WithEvents lets event handlers bind to them through Handles clauses.
    ''' </summary>
    Friend WithEvents txtValorE As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents btnSalvarE As System.Windows.Forms.Button
    Friend WithEvents cmbHistoricoE As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents btnNovaE As System.Windows.Forms.Button
    Friend WithEvents btnExcluirE As System.Windows.Forms.Button
    Friend WithEvents pnlEditar As System.Windows.Forms.Panel
    Friend WithEvents pnlEditarS As System.Windows.Forms.Panel
    Friend WithEvents lblNovaSaida As System.Windows.Forms.Label
    Friend WithEvents txtQuantidadeS As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtHistoricoSC As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents btnSalvarS As System.Windows.Forms.Button
    Friend WithEvents btnNovaS As System.Windows.Forms.Button
    Friend WithEvents txtValorS As System.Windows.Forms.TextBox
    Friend WithEvents btnExcluirS As System.Windows.Forms.Button
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cmbHistoricoS As System.Windows.Forms.ComboBox
    Friend WithEvents txtDinheiro As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents btnReciboS As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnCancelar As System.Windows.Forms.Button

#Region "Variaveis Uso Geral"

    ''' <summary>
    ''' Starts True, which distinguishes the construction phase from later user interaction.
    ''' </summary>
    Dim formLoading As Boolean = True
    Dim NomeDoTipo As String = "Todas as PessoasF/J"

    'IDs do Dizimista selecionado no dgv principal e usado para cadastrar movimento de entrada
    Dim idES_rowSel_dgvUmDiz As Integer = -1
    ''' <summary>
    ''' Like idES_rowSel_dgvUmDiz, this starts at -1 until an ID is stored.
    ''' </summary>
    Dim idSaldo_rowSel_dgvUmDiz As Integer = -1
    Dim idHistorico_rowSel_dgvUmDiz As Integer = -1

    'confirmar exclusao de movimento no dgvUmDizimista
    Dim excluirMovimento As Boolean

#End Region

End Class
