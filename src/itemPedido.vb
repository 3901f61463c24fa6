Public Class ItemPedido
    Public Property orderitemidentifier As String
    Public Property referencia As String
    Public Property referenciaGalrovio As String
    Public Property descricao As String
    Public Property dataEntrega As String
    Public Property quantidade As Double
    Public Property qtdeCancelada As Double
    Public Property saldo As Double
    Public Property motivoCancelamento As String
    Public Property preco As Decimal
    Public Property descontototal As Decimal
    Public Property totalIpi As Decimal
    Public Property valorTotal As Decimal
    Public Property totalBruto As Decimal
    Public ipi As Decimal
    Public desconto As Decimal
    Public Property listaDataEntrega As New List(Of String)

    Public Function GetPercentualDesconto() As Decimal
        Dim resultado As Decimal = 0

        ' This returns 0 when the base is zero or negative, which avoids a division by zero.
        If ((Me.totalBruto - Me.ipi) > 0) Then

            ' This uses the ipi field, not totalIpi. For example, descontototal 10, totalBruto 220
            ' and ipi 20 give 10 / 200 * 100 = 5.
            resultado = Me.descontototal / (Me.totalBruto - Me.ipi) * 100

        End If

        Return resultado

    End Function

    Public Function GetListaDataEntrega() As String
        Dim result As String = ""

        ' A single date gives an empty string; only two or more dates are joined.
        If listaDataEntrega.Count > 1 Then

            For Each item In listaDataEntrega
                result &= item & ", "
            Next

            ' Drops the trailing ", " the loop leaves.
            result = result.Remove(result.Length - 2)

        End If

        Return result

    End Function


    ''' <summary>
    '''  retorna qdo existir cancelamento parcial o saldo do ipi
    ''' </summary>
    ''' <returns>decimal com o ipi do item se nao existir cancelamento total</returns>
    Public Function saldo_ipi() As Decimal
        Dim result As Decimal = 0

        'se existir cancelamento
        If Me.qtdeCancelada > 0 Then

            If Me.qtdeCancelada = Me.quantidade Then
                result = 0
            Else
                ' Takes the ipi share of the uncancelled quantity, rounded to 2 places. For example, ipi
                ' 30, quantidade 10 and qtdeCancelada 4 give 18.00.
                result = CDec(Math.Round(CDbl(Me.ipi) * (Me.quantidade - Me.qtdeCancelada) / Me.quantidade, 2))
            End If

        Else

            result = Me.ipi

        End If

        Return result

    End Function

End Class
