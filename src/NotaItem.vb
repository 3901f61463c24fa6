Public Class NotaItem
    Public Property invoice_id As Integer
    Public Property id As Integer
    Public Property produto As Produto
    Public Property qtde As Double
    Public Property tipo As String 'I == Insumo, R == resíduo, S == somente produto
    ''' <summary>
    ''' Held as Double, so decimal amounts like 0.1 are stored only approximately.
    ''' </summary>
    Public Property valorUnitario As Double
End Class
