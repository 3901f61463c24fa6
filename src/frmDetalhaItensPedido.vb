' Declares the Windows Forms designer partial of a form: its grid columns, a link label, a button
' and a check box, all WithEvents so handlers can bind to them with Handles clauses, plus public
' and private state fields. The public fields can be set by any code that holds the form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDetalhaItensPedido
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Apart from the rev_ prefix, these five columns share their names with the last five columns
    ''' in the second set below, from ipi to orderitemidentifier.
    ''' </summary>
    Friend WithEvents rev_ipi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rev_totalbruto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rev_valorTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rev_totalIpi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rev_orderitemidentifier As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lnkCliente As System.Windows.Forms.LinkLabel
    Friend WithEvents btnGerarRelatorio As System.Windows.Forms.Button
    Friend WithEvents itemId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents referencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents referenciaGalrovio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descricao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dataEntrega As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents qtde As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents qtdeCancelada As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Saldo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents motivoCancelamento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents preco As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents desconto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descontototal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents percentualDesconto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ipi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents totalbruto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents valorTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents totalIpi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents orderitemidentifier As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The short type name compiles only because System.Windows.Forms is imported for this file or
    ''' project.
    ''' </summary>
    Friend WithEvents listaDataEntrega As DataGridViewTextBoxColumn
    Friend WithEvents chkHabilitarEdicao As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Until assigned, these fields hold 0, Nothing or, for dataPedido, DateTime.MinValue.
    ''' </summary>
    Public licenciado As Integer
    Public idPedido As Integer
    Public numeroPedido As String
    Public nomeCliente As String
    Public dataPedido As DateTime
    Public idTipoPedido As Integer
    Public tradename As String

    ''' <summary>
    ''' Class-level Dim fields are Private; qtdeCancel and rev_qtdeCancel pair up the same way as
    ''' the column sets.
    ''' </summary>
    Dim strSQL As String
    Dim qtdeCancel As Integer
    Dim rev_qtdeCancel As Integer

    Dim aux As String

    ''' <summary>
    ''' Starts at 0, which is also the first valid row index, so 0 alone does not mean nothing is
    ''' selected.
    ''' </summary>
    Public linhaSelecionada As Integer

End Class
