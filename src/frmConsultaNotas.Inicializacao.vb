' Holds the form's shared state (SQL text, public filter values that callers can set, and lists)
' and builds the designer controls in the constructor.
Imports WindowsFormsApplication1
Partial Public Class frmConsultaNotas
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer

    Private strSQL As String = ""
    ''' <summary>
    ''' Public, so outside code can set it before the form is used; it starts at 0.
    ''' </summary>
    Public filtroLicenciado As Integer = 0


    Dim listaCodigosEAN As New List(Of Produto)

    Dim listaComando1 As New List(Of String)
    Dim listacomando2 As New List(Of String)

    Dim RegistedIDs As New List(Of Integer)
    Public filtroPainel As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only when disposing is True.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Being in Finally, base disposal still runs if freeing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
