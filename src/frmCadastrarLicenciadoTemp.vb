' Designer-managed part of a Windows Forms form: three buttons, five checkboxes, a label and a
' document grid with one text column and three image columns, plus public ID and view-mode fields
' and a per-instance map from strings to byte arrays. The constructor builds the controls, and
' Dispose frees the component container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCadastrarLicenciadoTemp
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnFinalizarContrato As System.Windows.Forms.Button
    Friend WithEvents btnInformarJuridico As System.Windows.Forms.Button
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents chkFrete As System.Windows.Forms.CheckBox
    Friend WithEvents chkSuframa As System.Windows.Forms.CheckBox
    Friend WithEvents chkDesconto As System.Windows.Forms.CheckBox
    Friend WithEvents chkCobraBrinde As System.Windows.Forms.CheckBox
    Friend WithEvents chkControlaBrinde As System.Windows.Forms.CheckBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents dtgDocumentos As System.Windows.Forms.DataGridView
    Friend WithEvents documento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents adicionar As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents remover As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents anexo As System.Windows.Forms.DataGridViewImageColumn

    Public licenciadoId As Integer
    Dim strSQL As String
    Dim existe As Boolean
    Public viewMode As Boolean

    ''' <summary>
    ''' Created with each form instance, so it starts empty and is never Nothing.
    ''' </summary>
    Dim dicDocumentos1 As Dictionary(Of String, Byte()) = New Dictionary(Of String, Byte())

    ''' <summary>
    ''' The control fields stay Nothing until InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are released only on an explicit dispose, and only if any were added.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
