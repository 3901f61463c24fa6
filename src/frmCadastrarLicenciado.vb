' Declares one part of a Windows Forms form: the controls it exposes with events, and the private
' and public fields that hold its record id, mode flags, dates and document bytes.
Imports FirebirdSql.Data.FirebirdClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmCadastrarLicenciado
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers bind to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents txtMarketingCpf As TextBox
    Friend WithEvents dtpCpfMktFinal As DateTimePicker
    Friend WithEvents Label47 As Label
    Friend WithEvents dtpCpfMktInicial As DateTimePicker
    Friend WithEvents Label48 As Label
    Friend WithEvents Label49 As Label
    Friend WithEvents txtPrazoPagamentoMkt As TextBox
    Friend WithEvents Label51 As Label
    Friend WithEvents txtInscricaoEstadual As TextBox
    Friend WithEvents dtpInicioContrato As DateTimePicker
    Friend WithEvents Label50 As Label
    Friend WithEvents Label52 As Label
    Friend WithEvents txtNomeReduzido As TextBox
    Friend WithEvents Label54 As Label
    Friend WithEvents txtDiasFaturamento As TextBox
    Friend WithEvents cbxLiberacaoExportacao As ComboBox
    Friend WithEvents Label53 As Label

    'Variaveis públicas
    Public licenciadoId As Integer

    'Variaveis privadas
    Private strSQL As String
    ''' <summary>
    ''' Until they are assigned, the Boolean flags start as False.
    ''' </summary>
    Private existe As Boolean
    Public viewMode As Boolean
    Public viewNew As Boolean
    Public isRenew As Boolean 'Significa que é uma cópia para renovar o contrato
    ''' <summary>
    ''' Until they are assigned, these Date fields hold Date.MinValue.
    ''' </summary>
    Dim validadeContrato As Date
    Dim inicioContrato As Date
    ''' <summary>
    ''' Stays Nothing until a Dictionary is assigned, so any lookup before that would fail.
    ''' </summary>
    Dim dicDocumentos As Dictionary(Of String, System.Byte())
    Dim editouRegraCpf As Boolean
    Dim carregamentoInicial As Boolean
End Class
