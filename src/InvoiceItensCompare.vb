''' <summary>
''' Holds one invoice item's values, most paired with a Boolean flag named after the value. Only
''' members declared as properties are seen by data binding. Those with DisplayName show that
''' caption as their column header. The public fields, flags included, stay out of bound grids.
''' </summary>
Public Class InvoiceItensCompare
    <ComponentModel.DisplayName("EAN")>
    Public Property ean As String
    Public isEan_OK As Boolean
    <ComponentModel.DisplayName("EAN_GROUP")>
    Public Property ean_group As String

    Public id As Long
    <ComponentModel.DisplayName("CFOP")>
    Public Property cfop As String
    Public isCfop_OK As Boolean
    <ComponentModel.DisplayName("Qtde")>
    Public Property quantidade As Decimal
    Public isQuantidade_OK As Boolean
    <ComponentModel.DisplayName("Valor Unitário")>
    Public Property valorUnitario As Decimal
    Public isValorUnitario_OK As Boolean
    <ComponentModel.DisplayName("Desconto")>
    Public Property desconto As Decimal
    Public isDesconto_OK As Boolean

    ''' <summary>
    ''' suframa and icmsDeson have no DisplayName, so bound views label them by their property
    ''' names.
    ''' </summary>
    Public Property suframa As Decimal
    Public Property icmsDeson As Decimal
    <ComponentModel.DisplayName("IPI")>
    Public Property ipi As Decimal
    Public isIpi_OK As Boolean
    <ComponentModel.DisplayName("COFINS")>
    Public Property cofins As Decimal
    Public isCofins_OK As Boolean
    <ComponentModel.DisplayName("ICMS")>
    Public Property icms As Decimal
    Public isIcms_OK As Boolean
    <ComponentModel.DisplayName("ST")>
    Public Property icmss As Decimal
    Public isIcmss_OK As Boolean
    <ComponentModel.DisplayName("PIS")>
    Public Property pis As Decimal
    Public isPis_OK As Boolean
    Public licensedID As Long
    Public isLicensedID_OK As Boolean
    Public productID As Long
    Public isProductID_OK As Boolean
    Public hasItensNaoCadastradosDaGalrovio As Boolean
    Public hasItensNaoCadastrado As Boolean

    ''' <summary>
    ''' These grouped totals are Double while the item amounts are Decimal, so copying amounts in
    ''' can lose precision.
    ''' </summary>
    Public qtdeTotalAgrupada As Double
    Public vlrTotalAgrupado As Double
    Public descontoTotalAgrupado As Double
    Public descricaoProduto As String
End Class
