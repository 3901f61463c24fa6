' A partial Windows Forms class that declares controls, Npgsql adapters, binding sources, string
' lists, id-keyed dictionaries and integer ids, and whose constructor builds the designer controls
' before anything else uses them.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmCadastrarProduto
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes base disposal run even if disposing the components throws.
        Try
            ' When disposing is False, the components container is left untouched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label11 As Label
    Friend WithEvents txtPrecoSellIn As TextBox
    Friend WithEvents txtCaracteristicas As TextBox
    Friend WithEvents Label24 As Label

    Public licensed_id As Integer
    Public reference, dataEntrega, dataLancamento, dataCadastro As String
    Dim strSQL As String
    Dim dsGrade As DataSet
    Dim daCor, daTamanho As Npgsql.NpgsqlDataAdapter
    Dim bsCor, bsTamanho As BindingSource
    ''' <summary>
    ''' These three ids start at zero.
    ''' </summary>
    Dim funcionalidadeid As Integer = 0
    Dim subcategoryid As Integer = 0
    Dim typeId As Integer = 0

    Public categoria As String
    Public subcategoria As String
    Public tipo As String

    ''' <summary>
    ''' These collections are created by field initializers, which run before the constructor body
    ''' calls InitializeComponent.
    ''' </summary>
    Private comboCor As New List(Of String)
    Private comboTamanho As New List(Of String)
    Private dicCor As New Dictionary(Of Integer, String)
    Private dicTamanho As New Dictionary(Of Integer, String)

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
