' Holds the state shared across the partial frmFechamentoLicenciado class (two string-keyed Double
' dictionaries, Boolean flags starting False and an id starting at zero), plus its constructor and
' designer disposal.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.ServiceModel
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json

Partial Public Class frmFechamentoLicenciado
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer

    Private dicRegraRoy As New Dictionary(Of String, Double)
    Private dicSaldoCliente As New Dictionary(Of String, Double)
    Dim exibeCofins As Boolean = False
    Dim exibeSt As Boolean = False
    Dim exibeicms As Boolean = False
    Dim exibeDesconto As Boolean = False
    Dim exibeIpi As Boolean = False
    Dim exibePis As Boolean = False
    Dim exibeFrete As Boolean = False
    Dim possuiPrevia As Boolean = False
    Dim idFechamento As Integer = 0
    Dim emiteNotaMktInstitucional As Boolean = False

    ''' <summary>
    ''' InitializeComponent runs here so the designer controls exist before other code touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes base disposal run even if disposing the container throws.
        Try
            ' Skipped on finalization or when no container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
