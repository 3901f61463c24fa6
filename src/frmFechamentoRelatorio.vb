' Declares a Windows Forms form as a designer-generated partial class holding a set of grid text
' columns and the form's working fields. Three public fields (a closing id, a licensee id and a
' month date) can be set by any code holding the form, while the private fields hold a SQL string,
' two dates and three Double amounts.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmFechamentoRelatorio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container for designer-created components; as an IContainer it can dispose every component
    ''' added to it in one call.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to each column's events with Handles clauses, and Friend
    ''' exposes the columns to the whole assembly.
    ''' </summary>
    Friend WithEvents baseDev As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents royaltiesFat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents royaltiesDev As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents royaltiesCob As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents royaltiesSaldo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents media As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents desconto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cofins As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents icms As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents st As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ipi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pis As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents frete As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cValorPirataria As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cValorMarketing As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The v-prefixed columns form a second group that largely mirrors the first group's names;
    ''' nothing here ties either group to a specific grid.
    ''' </summary>
    Friend WithEvents vNota As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vSerie As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vData As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vCnpj As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vCliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vQtde As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vFaturado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vBase As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vRoyalties As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vRoyaltiesCobrado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vMedia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vRoyaltiesAdc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vObs As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vClassificacao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vDesconto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vCofins As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vSt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vIcms As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vIpi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vPis As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vFrete As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' These public fields have no validation, so callers must assign them before any code that
    ''' reads them runs.
    ''' </summary>
    Public idFechamento As Integer
    Public idLicenciado As Integer
    Public dataMes As Date
    ''' <summary>
    ''' In a class body, Dim declares a Private field; this string stays Nothing until something
    ''' assigns it.
    ''' </summary>
    Dim strSQL As String
    ''' <summary>
    ''' Unassigned Date fields hold Date.MinValue, not Nothing, so checks for "not set" must compare
    ''' against that value.
    ''' </summary>
    Dim dataFechamento As Date
    Dim dataImpressao As Date
    ''' <summary>
    ''' Unassigned Double fields start at 0, so a zero total cannot be told apart from a total never
    ''' computed.
    ''' </summary>
    Dim totalAntecipado As Double
    Dim valorPirataria As Double
    Dim valorMktInstitucional As Double

End Class
