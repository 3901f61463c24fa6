''' <summary>
''' Defines three plain data classes that hold figures and carry no shared state. The first two
''' consist only of auto-properties; the first starts its numeric fields at zero. The third holds an
''' order line and computes values from its own fields: getValorTotal relies on getSaldo, and
''' saldo_ipi prorates ipi by the uncancelled quantity.
''' </summary>
Public Class VendaXPrecoMinimo
    Public Property chave As String
    Public Property referencia As String
    Public Property anoMes As Integer = 0
    Public Property descricaoProduto As String
    Public Property inscription As String
    Public Property nomeCliente As String
    Public Property cidade As String
    Public Property estado As String
    Public Property nomeGrupo As String
    Public Property classificacao As String
    Public Property qtdeVariacaoFranquia As Double = 0.0
    Public Property somaVariacaoFranquia As Double = 0.0
    Public Property qtdeVariacaoMulti As Double = 0.0
    Public Property somaVariacaoMulti As Double = 0.0
    Public Property diferencaFranquia As Double = 0.0
    Public Property diferencaMulti As Double = 0.0
    Public Property variacaoPrecoFranquia As Double = 0.0
    Public Property variacaoPrecoMulti As Double = 0.0
    Public Property precoMaximoMulti As Double = 0.0

    Public Property diferencaRoyFranquia As Double = 0.0
    Public Property diferencaRoyMulti As Double = 0.0

End Class

Public Class VendaXPrecoMinimoMes
    Public Property chave As String
    Public Property referencia As String
    Public Property anoMes As Integer
    Public Property mes As String
    Public Property diferencaFranquia As Double
    Public Property diferencaMulti As Double
    Public Property precoMinimoFranquia As Double
    Public Property precoMinimoMulti As Double
    Public Property variacaoPrecoFranquia As Double
    Public Property variacaoPrecoMulti As Double
    Public Property precoMaximoMulti As Double

    Public Property diferencaRoyFranquia As Double
    Public Property diferencaRoyMulti As Double

End Class

Public Class OrdesItem


    Public Property order_id As Integer
    Public Property licensed_id As Integer
    Public Property product_id As Integer
    Public Property cancelationreason As String
    Public Property discount As Decimal
    Public Property amount As Decimal
    Public Property ipi As Decimal
    Public Property totalAmount As Decimal
    Public Property totalPrecoAmount As Decimal
    Public Property price As Decimal
    Public Property ean As String
    Public Property producteanonclient As String
    Public Property reference As String
    Public Property descricao As String
    Public Property galroviocode As String
    Public Property qtdeCancelada As Integer
    Public Property saldo As Integer
    Public Property dataEntrega As String
    Public Property dataItem As String

    ''' <summary>
    ''' Subtracts qtdeCancelada from amount and ignores the saldo property, so amount 10 with 3
    ''' cancelled gives 7.
    ''' </summary>
    Public Function getSaldo() As Decimal
        Return amount - qtdeCancelada
    End Function

    ''' <summary>
    ''' Cancelled units are excluded from the value: 7 remaining at price 2.50 gives 17.50.
    ''' </summary>
    Public Function getValorTotal() As Decimal
        Return getSaldo() * price
    End Function

    ''' <summary>
    ''' Only Nothing or "" count as missing, so an ean of spaces counts as present.
    ''' </summary>
    Public Function temEAN() As Boolean
        Return Not String.IsNullOrEmpty(ean)
    End Function

    ''' <summary>
    ''' Each instance gets its own empty list, so it is not Nothing unless a caller assigns Nothing.
    ''' </summary>
    Public Property listaDataEntrega As New List(Of String)

    Public ReadOnly Property saldo_ipi As Decimal
        Get
            Dim saldo_ipi_ = 0D
            ' Requiring amount > 0 keeps the division from running with zero. With no cancellation
            ' or no amount, ipi is returned unchanged.
            If qtdeCancelada > 0 And amount > 0 Then
                ' For example, ipi 30, amount 10 and 3 cancelled give 30 / 10 * 7 = 21.00.
                ' Math.Round uses banker's rounding here.
                saldo_ipi_ = Math.Round(ipi / amount * (amount - qtdeCancelada), 2)
                Return saldo_ipi_
            End If
            Return ipi

        End Get
    End Property

End Class
