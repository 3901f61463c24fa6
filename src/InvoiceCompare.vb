''' <summary>
''' Holds one invoice's header values as public fields, most paired with a Boolean flag named after
''' the field, plus its items in two lists of InvoiceItensCompare. It has no methods, so the flags
''' hold only what callers set.
''' </summary>
Public Class InvoiceCompare
    Public numeroNF As String
    Public integrationId As String
    Public isNumeroNF_OK As Boolean
    Public serieNF As String
    Public isSerieNF_OK As Boolean
    Public model As String
    Public isModel_OK As Boolean
    Public cnpjCliente As String
    Public isCnpjCliente_OK As Boolean
    Public cnpjTransportador As String
    Public isCnpjTransportador_OK As Boolean
    Public dataSaida As String
    Public isDataSaida_OK As Boolean
    Public dataEmissao As String
    Public isDataEmissao_OK As Boolean
    Public valorFrete As Decimal
    Public isValorFrete_OK As Boolean
    Public id As Long
    Public clienteId As Long
    Public licensedId As Long
    Public carrierId As Long
    Public icmsDeson As Decimal
    Public hasItensNaoCadastrados As Boolean
    Public isListaItens_OK As Boolean
    ''' <summary>
    ''' Both item lists are created with the object, so a new instance starts with empty lists
    ''' rather than Nothing.
    ''' </summary>
    Public listaItens As New List(Of InvoiceItensCompare)
    Public listaItensAgrupador As New List(Of InvoiceItensCompare)
    Public hasItensTemProdutoGalrovioNoXmleNaoIntegrado As Boolean
    Public status As String
    Public valido As Boolean
    Public cancelado As Boolean
    Public tipoMovimento As String
    Public hasTecpreneElfaro As Boolean
End Class
