' Builds the form and disposes it, and holds four item lists, two of ItemPedido and two of
' OrdesItem, each paired with an audit counterpart and created empty with every instance.
Imports System.ComponentModel
Imports HubAux_Library
Imports Newtonsoft.Json
Imports SIM_Galrovio.Auxiliar
Imports System.ServiceModel
Imports System.Drawing.Printing
Partial Public Class frmDetalhaItensPedido
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer

    Dim list As New List(Of ItemPedido)
    Dim list_aud As New List(Of ItemPedido)
    Public listaOrdesItem As New List(Of OrdesItem)
    Public listaOrdesItemAud As New List(Of OrdesItem)

    ''' <summary>
    ''' InitializeComponent runs first so the designer-created controls exist before other code uses
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally ensures the base form is always disposed, even if disposing the components
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
