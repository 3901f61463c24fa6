' Declares part of a Windows Forms form: the grid columns it exposes and the fields that hold its
' working state. The columns fall into three sets by name prefix: an unprefixed set, a set
' starting with v and a set starting with d. The v and d sets each begin with two image columns
' followed by text columns. idLicenciado, dataMes and fechamentoInvalido are Public, so other
' classes can read or set them. The remaining fields are Private and reachable only from inside
' the class.
Imports Newtonsoft.Json

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFechamentoLicenciado
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds components that should be disposed with the form; it stays Nothing until something
    ''' assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These columns are declared WithEvents, so methods of this class can attach to their events
    ''' through Handles clauses, and assigning a new instance to a field moves those handlers to the
    ''' new column.
    ''' </summary>
    Friend WithEvents media As DataGridViewTextBoxColumn
    Friend WithEvents desconto As DataGridViewTextBoxColumn
    Friend WithEvents cofins As DataGridViewTextBoxColumn
    Friend WithEvents icms As DataGridViewTextBoxColumn
    Friend WithEvents st As DataGridViewTextBoxColumn
    Friend WithEvents ipi As DataGridViewTextBoxColumn
    Friend WithEvents pis As DataGridViewTextBoxColumn
    Friend WithEvents frete As DataGridViewTextBoxColumn
    Friend WithEvents cValorPirataria As DataGridViewTextBoxColumn
    Friend WithEvents cValorMarketing As DataGridViewTextBoxColumn
    Friend WithEvents cMktTrade As DataGridViewTextBoxColumn
    Friend WithEvents cMktMidia As DataGridViewTextBoxColumn
    Friend WithEvents cMktFranquia As DataGridViewTextBoxColumn
    ''' <summary>
    ''' vValido and vRemover are image columns, so their cells display images rather than text;
    ''' dValido and dRemover repeat the same pairing for the d set.
    ''' </summary>
    Friend WithEvents vValido As DataGridViewImageColumn
    Friend WithEvents vRemover As DataGridViewImageColumn
    Friend WithEvents vNota As DataGridViewTextBoxColumn
    Friend WithEvents vSerie As DataGridViewTextBoxColumn
    Friend WithEvents vData As DataGridViewTextBoxColumn
    Friend WithEvents vCnpj As DataGridViewTextBoxColumn
    Friend WithEvents vCliente As DataGridViewTextBoxColumn
    Friend WithEvents vQtde As DataGridViewTextBoxColumn
    Friend WithEvents vFaturado As DataGridViewTextBoxColumn
    Friend WithEvents vBase As DataGridViewTextBoxColumn
    Friend WithEvents vRoyalties As DataGridViewTextBoxColumn
    Friend WithEvents vRoyaltiesCobrado As DataGridViewTextBoxColumn
    Friend WithEvents vRoyalties_Isentado As DataGridViewTextBoxColumn
    Friend WithEvents vMedia As DataGridViewTextBoxColumn
    Friend WithEvents vMarketing As DataGridViewTextBoxColumn
    Friend WithEvents vRegraMkt As DataGridViewTextBoxColumn
    Friend WithEvents vRoyaltiesCob As DataGridViewTextBoxColumn
    Friend WithEvents vRegraAdc As DataGridViewTextBoxColumn
    Friend WithEvents vObs As DataGridViewTextBoxColumn
    Friend WithEvents vClassificacao As DataGridViewTextBoxColumn
    Friend WithEvents vDesconto As DataGridViewTextBoxColumn
    Friend WithEvents vCofins As DataGridViewTextBoxColumn
    Friend WithEvents vSt As DataGridViewTextBoxColumn
    Friend WithEvents vIcms As DataGridViewTextBoxColumn
    Friend WithEvents vIpi As DataGridViewTextBoxColumn
    Friend WithEvents vPis As DataGridViewTextBoxColumn
    Friend WithEvents vFrete As DataGridViewTextBoxColumn
    Friend WithEvents vMktTrade As DataGridViewTextBoxColumn
    Friend WithEvents vMktMidia As DataGridViewTextBoxColumn
    Friend WithEvents vMktFranquia As DataGridViewTextBoxColumn
    Friend WithEvents dValido As DataGridViewImageColumn
    Friend WithEvents dRemover As DataGridViewImageColumn
    Friend WithEvents dNota As DataGridViewTextBoxColumn
    Friend WithEvents dSerie As DataGridViewTextBoxColumn
    Friend WithEvents dData As DataGridViewTextBoxColumn
    Friend WithEvents dCnpj As DataGridViewTextBoxColumn
    Friend WithEvents dCliente As DataGridViewTextBoxColumn
    Friend WithEvents dQtde As DataGridViewTextBoxColumn
    Friend WithEvents dFaturado As DataGridViewTextBoxColumn
    Friend WithEvents dBase As DataGridViewTextBoxColumn
    Friend WithEvents dRoyaltiesNota As DataGridViewTextBoxColumn
    Friend WithEvents dRoyalties As DataGridViewTextBoxColumn
    Friend WithEvents dRoyalties_Isentado As DataGridViewTextBoxColumn
    Friend WithEvents dMarketing As DataGridViewTextBoxColumn
    Friend WithEvents dRoyCob As DataGridViewTextBoxColumn
    Friend WithEvents dMedia As DataGridViewTextBoxColumn
    Friend WithEvents dNotaOrigem As DataGridViewTextBoxColumn
    Friend WithEvents dDataOrigem As DataGridViewTextBoxColumn
    Friend WithEvents dDiasCorridos As DataGridViewTextBoxColumn
    Friend WithEvents dObs As DataGridViewTextBoxColumn
    Friend WithEvents dRegraRoy As DataGridViewTextBoxColumn
    Friend WithEvents dClassificacao As DataGridViewTextBoxColumn
    Friend WithEvents dMktTrade As DataGridViewTextBoxColumn
    Friend WithEvents dMktMidia As DataGridViewTextBoxColumn
    Friend WithEvents dMktFranquia As DataGridViewTextBoxColumn

    ''' <summary>
    ''' Because this field is Public, the code that creates the form can assign it directly before
    ''' use; if never assigned, it stays 0.
    ''' </summary>
    Public idLicenciado As Integer
    ''' <summary>
    ''' If never assigned, a Date field holds Date.MinValue, so a caller that forgets to set it gets
    ''' that value rather than an error.
    ''' </summary>
    Public dataMes As Date
    Private strSQL As String
    ''' <summary>
    ''' This flag starts as False on every new instance, and any code holding a reference to the
    ''' form can read it.
    ''' </summary>
    Public fechamentoInvalido As Boolean
    ''' <summary>
    ''' These Double totals are instance fields, so they start at 0 for each new form object, and
    ''' nothing carries over from one instance to the next.
    ''' </summary>
    Private debitado As Double
    Private creditado As Double
    Private foraDoPrazo As Double
    Private totalAntecipado As Double
    ''' <summary>
    ''' Both flags start as False on each new instance.
    ''' </summary>
    Private cobraBrinde As Boolean
    Private controlaBrinde As Boolean
    ''' <summary>
    ''' These Double fields, down to baseDevolucao, are private instance state that every method of
    ''' the class can read and change, each starting at 0.
    ''' </summary>
    Private verbaPirataria As Double
    Private percPirataria As Double
    Private verbaMarketing As Double
    Private percMarketing As Double
    Private percMktInstitucional As Double
    Private percMktTrade As Double
    Private percMktMidia As Double
    Private percMktFranquia As Double
    Private baseFaturamento As Double
    Private baseDevolucao As Double

End Class
