''' <summary>
''' Mutable data record whose defaults prefill a new instance: tipo_pgto is 1, filial is 2, gerador
''' is "C", tipo_barra is 63, and every Boolean flag starts False. centros_custos starts as an empty
''' list, so it can be appended to without a null check. Both date properties are plain strings, so
''' their format is whatever callers assign. Numeric fields without a default start at zero.
''' </summary>
Public Class EntidadeTituloReceber
    Public Property conta As Long
    Public Property pconta As Integer
    Public Property data_emissao As String
    Public Property data_vencimento As String
    Public Property valor_inicial As Double
    Public Property tipo_pgto As Integer = 1
    Public Property n_documento As String
    Public Property filial As Integer = 2
    Public Property efetuado As Boolean = False
    Public Property cod As Long
    Public Property gerador As String = "C"
    Public Property obs As String
    Public Property prorrogado As Boolean = False
    Public Property devolvido As Boolean = False
    Public Property cartorio As Boolean = False
    Public Property protesto As Boolean = False
    Public Property previsao As Boolean = False
    Public Property acres_decres As Double
    Public Property conta_origem As Long
    Public Property substituido As Boolean = False
    Public Property conciliado As Boolean = False
    Public Property centros_custos As New List(Of EntidadeTituloCentroCusto)
    Public Property adiantamento As Boolean = False
    Public Property data_digitado As String
    Public Property tipo_barra As Integer = 63
End Class
