''' <summary>
''' Computes order totals from a list of order lines. Lines are split into kept and canceled ones
''' and aggregated per product, then canceled quantities are folded onto the kept lines and the
''' resulting net price, discount, IPI and quantity figures are stored in public fields.
''' CalculaitemPedido resets its per-order fields on each call but only adds to the running fields
''' (valorTotalr, qtdTotalr, totalGeralCancelado, valorCancel, total_ipir, totalGeralBruto,
''' totalGeralDescontos), so InicializaVariaveis has to run before a new series of orders.
''' GetPercentualDesconto reads these fields afterwards, combining the running gross total with the
''' last order's discount and IPI. Fields declared without an As clause are Object, so arithmetic on
''' them is resolved at run time.
''' </summary>
Public Class CalculoPedido
    Public valorTotal = 0.00D
    Public total_bruto = 0.00D
    Public valorTotalIpi = 0.00D
    Public valorTotalr = 0.00D
    Public qtdTotalr = 0
    Public totalGeralCancelado = 0
    Public valorCancel = 0.00D
    Public total_ipir = 0.00D
    Public totalCanceladoItem = 0.00D
    Public totalIpiItemCancelado = 0.00D
    Public totalPrecoCancelado = 0.00D
    Public totalIpiItemValido = 0.00D
    Public totalItem = 0.00D
    Public totalGeralBruto = 0.00D
    Public totalDescontos = 0.00D
    Public totalDescontosCancelados = 0.00D
    Public totalGeralDescontos = 0.00D


    ''' <summary>
    ''' Net value of the last order, computed as net quantity times unit price; copied into Preco.
    ''' </summary>
    Public totalPrecoNoCancel = 0.00D
    Public Preco = 0.00D
    Public saldo = 0
    ''' <summary>
    ''' Replaced by each CalculaitemPedido call with the aggregated lines; InicializaVariaveis does
    ''' not clear it.
    ''' </summary>
    Public listaOrdesItensGroup As New List(Of OrdesItem)

    ''' <summary>
    ''' Discount as a percentage of gross minus IPI: totalGeralBruto 1100, totalIpiItemValido 100
    ''' and totalDescontos 50 give 50 / 1000 * 100 = 5. It returns 0 when the gross total is not
    ''' positive or equals the IPI.
    ''' </summary>
    Public Function GetPercentualDesconto() As Decimal
        GetPercentualDesconto = 0
        If totalGeralBruto > 0 And totalGeralBruto - totalIpiItemValido <> 0 Then
            GetPercentualDesconto = (totalDescontos / (totalGeralBruto - totalIpiItemValido)) * 100
        End If
    End Function


    ''' <summary>
    ''' Zeroes every numeric field, including the running totals that CalculaitemPedido only adds
    ''' to; listaOrdesItensGroup is left as it is.
    ''' </summary>
    Public Sub InicializaVariaveis()
        valorTotal = 0.00D
        total_bruto = 0.00D
        valorTotalIpi = 0.00D
        valorTotalr = 0.00D
        qtdTotalr = 0
        totalGeralCancelado = 0
        valorCancel = 0.00D
        total_ipir = 0.00D
        totalGeralDescontos = 0.00D
        totalDescontosCancelados = 0.00D
        totalGeralBruto = 0.00D
        totalCanceladoItem = 0.00D
        totalIpiItemCancelado = 0.00D
        totalPrecoCancelado = 0.00D
        totalIpiItemValido = 0.00D
        totalItem = 0.00D
        totalDescontos = 0.00D
        totalPrecoNoCancel = 0.00D
        Preco = 0.00D
        saldo = 0
    End Sub

    ''' <summary>
    ''' Takes the raw lines of one order, rebuilds listaOrdesItensGroup, sets the per-order fields
    ''' and then adds them into the running fields.
    ''' </summary>
    Public Sub CalculaitemPedido(ByVal listaOrdesItem As List(Of OrdesItem))


        ' Only the per-order fields are reset here; the running totals keep accumulating across
        ' calls.
        totalCanceladoItem = 0.00D
        totalIpiItemCancelado = 0.00D
        totalPrecoCancelado = 0.00D
        totalIpiItemValido = 0.00D
        totalItem = 0.00D
        totalDescontos = 0.00D
        totalDescontosCancelados = 0.00D
        totalPrecoNoCancel = 0.00D
        Preco = 0.00D
        saldo = 0


        ' Lines without an EAN get producteanonclient as their reference, which changes the
        ' caller's objects, and the grouping below uses that reference.
        For Each ordesItem In listaOrdesItem
            If ordesItem.temEAN() = False Then
                ordesItem.reference = ordesItem.producteanonclient
            End If
        Next




        ' For licensed_id 94 every line counts as kept even when it has a cancellation reason, so
        ' such a line lands in both this list and the canceled list.
        Dim listaOrdesItemNaoCancelados = (From p As OrdesItem In listaOrdesItem
                                           Where IIf(p.licensed_id = 94, True, String.IsNullOrEmpty(p.cancelationreason))
                                           Select p
                                           ).ToList()



        Dim listaOrdesItemCancelados = (From p As OrdesItem In listaOrdesItem
                      Where Not String.IsNullOrEmpty(p.cancelationreason)
                      Select p
                      ).ToList()

        ' Produces one line per order, reference, galroviocode, descricao and licensed_id. Amount
        ' is the summed quantity, while discount and price are sums of value times amount, so they
        ' are still totals rather than per-unit values. dataEntrega is the latest date and
        ' listaDataEntrega holds all dates in ascending order, matched on order, reference,
        ' galroviocode and descricao without licensed_id.
        listaOrdesItensGroup = (From p In listaOrdesItemNaoCancelados
                           Group p By p.order_id, p.reference, p.galroviocode, p.descricao, p.licensed_id Into
                           totalItem = Sum(p.amount),
                           totalDescontos = Sum(p.discount * p.amount),
                           totalPrecoAmount = Sum(p.price * p.amount),
                           totalAmount = Sum(p.amount),
                           totalIpi = Sum(p.saldo_ipi)
                                Select (New OrdesItem With {
                                                    .order_id = order_id,
                                                    .licensed_id = licensed_id,
                                                    .dataEntrega = (From c In listaOrdesItemNaoCancelados
                                                                    Where c.order_id = order_id And c.reference = reference And c.galroviocode = galroviocode And c.descricao = descricao
                                                                    Select c.dataEntrega
                                                                    Order By dataEntrega Descending).First(),
                                                    .listaDataEntrega = (From c In listaOrdesItemNaoCancelados
                                                                         Where c.order_id = order_id And c.reference = reference And c.galroviocode = galroviocode And c.descricao = descricao
                                                                         Select c.dataEntrega
                                                                         Order By dataEntrega).ToList(),
                                                    .reference = reference,
                                                    .galroviocode = galroviocode,
                                                    .descricao = descricao,
                                                    .amount = totalItem,
                                                    .discount = totalDescontos,
                                                    .price = totalPrecoAmount,
                                                    .ipi = totalIpi
                                                 })).ToList


        ' Converter preço para preço unitário antes de gravar no Sur
        For Each item In listaOrdesItensGroup
            ' Weighted average unit price: 2 units at 10 and 3 at 15 give 65 / 5 = 13. A zero
            ' quantity gives price 0 instead of a division by zero. Discount stays a group total
            ' until the loop further down.
            If item.amount <> 0 Then
                item.price = item.price / item.amount
            Else
                item.price = 0
            End If
        Next


        Dim listageralGroup As List(Of OrdesItem)

        ' Canceled lines are also split by dataEntrega, so one product can yield several canceled
        ' groups; discount here is the plain sum, not multiplied by amount.
        listageralGroup = (From p In listaOrdesItemCancelados
                            Group p By p.order_id, p.reference, p.galroviocode, p.descricao, p.dataEntrega, p.licensed_id Into
                       totalItem = Sum(p.amount),
                       totalDescontos = Sum(p.discount),
                       totalPrecoAmount = Sum(p.price * p.amount),
                       totalAmount = Sum(p.amount),
                       totalIpi = Sum(p.saldo_ipi)
                          Select (New OrdesItem With {
                                                    .order_id = order_id,
                                                    .licensed_id = licensed_id,
                                                    .dataEntrega = dataEntrega,
                                                    .reference = reference,
                                                    .galroviocode = galroviocode,
                                                    .descricao = descricao,
                                                    .amount = totalItem,
                                                    .discount = totalDescontos,
                                                    .price = totalPrecoAmount,
                                                    .ipi = totalIpi
                                                 })).ToList


        ' Each canceled group is folded onto the kept line of the same product, or added as a new
        ' line when there is none.
        For Each ordesItemCancelado In listageralGroup
            ' Clamping to 0 means a negative quantity adds nothing to qtdeCancelada further down.
            If ordesItemCancelado.amount < 0 Then 'Item cancelado Parcial
                ordesItemCancelado.amount = 0
            End If

            ' Converter preço para preço unitário antes de gravar no Sur
            If ordesItemCancelado.totalAmount <> 0 Then
                ordesItemCancelado.price = ordesItemCancelado.price / ordesItemCancelado.totalAmount
            Else
                ordesItemCancelado.price = 0
            End If

            If ordesItemCancelado.qtdeCancelada < 0 Then 'Item cancelado Parcial
                ordesItemCancelado.qtdeCancelada = 0
            End If

            ' The match compares only reference, galroviocode and descricao; order_id and
            ' licensed_id are not compared.
            Dim ordesItemNaoCancelado = (From p As OrdesItem In listaOrdesItensGroup
                                         Where p.reference = ordesItemCancelado.reference And p.galroviocode = ordesItemCancelado.galroviocode And p.descricao = ordesItemCancelado.descricao
                                         Select p
                                       ).FirstOrDefault()

            'Se não existe item com essa referencia no pedido original
            If IsNothing(ordesItemNaoCancelado) Then
                ' The new line has amount equal to qtdeCancelada, so its net quantity is 0. It
                ' adds to totalItem, totalCanceladoItem and the canceled value, but not to the net
                ' price. Its reason comes from the first canceled source line. A later canceled
                ' group of the same product, for example with another delivery date, matches this
                ' added line and only raises its qtdeCancelada.
                Dim OrdenItemCancelado As OrdesItem = New OrdesItem With {
                 .order_id = ordesItemCancelado.order_id,
                 .licensed_id = ordesItemCancelado.licensed_id,
                 .dataEntrega = ordesItemCancelado.dataEntrega,
                 .listaDataEntrega = ordesItemCancelado.listaDataEntrega,
                 .reference = ordesItemCancelado.reference,
                 .galroviocode = ordesItemCancelado.galroviocode,
                 .cancelationreason = listaOrdesItemCancelados(0).cancelationreason,
                 .descricao = ordesItemCancelado.descricao,
                 .amount = ordesItemCancelado.amount,
                 .qtdeCancelada = ordesItemCancelado.amount,
                 .discount = ordesItemCancelado.discount,
                 .price = ordesItemCancelado.price,
                 .ipi = ordesItemCancelado.saldo_ipi
                }
                listaOrdesItensGroup.Add(OrdenItemCancelado)
            Else

                With ordesItemNaoCancelado
                    ' Accumulates, so several canceled groups of one product, for example with
                    ' different dates, add up on the same kept line.
                    .qtdeCancelada += ordesItemCancelado.amount
                End With
                ' A different reason is appended after a semicolon, so A followed by B gives A;B.
                ' When the kept line has no reason or the same one, it is replaced by the group's
                ' reason, or by the first canceled source line's reason when the group has none.
                If ordesItemNaoCancelado.cancelationreason <> "" And ordesItemNaoCancelado.cancelationreason <> ordesItemCancelado.cancelationreason Then
                    ordesItemNaoCancelado.cancelationreason += ";"
                    ordesItemNaoCancelado.cancelationreason += ordesItemCancelado.cancelationreason
                Else
                    If ordesItemCancelado.cancelationreason = "" Then
                        ordesItemNaoCancelado.cancelationreason = listaOrdesItemCancelados(0).cancelationreason
                    Else
                        ordesItemNaoCancelado.cancelationreason = ordesItemCancelado.cancelationreason
                    End If

                End If

            End If
        Next

        ' Deferred query that runs in the loop below, after all qtdeCancelada updates. For a unit
        ' price of 13, 5 units and 2 canceled, totalPreco is 39 and totalPrecoCancelado is 26.
        Dim qtdTotalCanceladoItem = (From p As OrdesItem In listaOrdesItensGroup
                      Group p By p.order_id Into
                totalItem = Sum(p.amount),
                totalDescontos = Sum(p.discount * (p.amount - p.qtdeCancelada)),
                totalPreco = Sum(p.price * (p.amount - p.qtdeCancelada)),
                totalIpiItem = Sum(p.saldo_ipi),
                totalPrecoCancelado = Sum(p.price * p.qtdeCancelada),
                totalCanceladoItem = Sum(p.qtdeCancelada)
                Select order_id, totalItem, totalDescontos, totalPreco, totalIpiItem, totalPrecoCancelado, totalCanceladoItem
        )

        ' Fields are overwritten, not summed, so with several order_id values only the last group
        ' remains; negative quantity totals are clamped to 0.
        For Each obj In qtdTotalCanceladoItem
            totalIpiItemValido = obj.totalIpiItem
            ' Verifica se há algum valor cancelado ou se o item já foi totalmente cancelado
            totalItem = IIf(obj.totalItem >= 0, obj.totalItem, 0)
            totalDescontos = obj.totalDescontos ' Mantém os descontos do item, se algum for aplicado
            totalPrecoNoCancel = obj.totalPreco ' Mantém o preço do item válido
            totalPrecoCancelado = obj.totalPrecoCancelado
            totalCanceladoItem = IIf(obj.totalCanceladoItem >= 0, obj.totalCanceladoItem, 0)
        Next

        For Each item In listaOrdesItensGroup
            If item.amount > 0 Then
                ' Turns the group's total discount into the share for the net quantity: 30 over 3
                ' units with 1 canceled gives 30 / 3 * 2 = 20. Lines with amount 0 or less keep
                ' their value.
                item.discount = (item.discount / item.amount) * (item.amount - item.qtdeCancelada)
            End If
        Next



        ' Deferred until FirstOrDefault below, so it sums the already adjusted discounts of lines
        ' with any canceled quantity. Only the first order's sum is kept, or 0 when nothing was
        ' canceled.
        Dim listaDescontosCancelados = From p In listaOrdesItensGroup
                                        Where p.qtdeCancelada > 0
                        Group p By p.order_id Into totalDescontosCancelados = Sum(p.discount)
                        Select totalDescontosCancelados

        totalDescontosCancelados = listaDescontosCancelados.FirstOrDefault()


        ' Also deferred until the loop further down, where the last order's IPI sum wins; with no
        ' such lines, the 0 from the reset remains.
        Dim listaOrdesItemsCancel = From p In listaOrdesItensGroup
                                   Where Not String.IsNullOrEmpty(p.cancelationreason)
                     Group p By p.order_id Into totalIpiItemCancelado = Sum(p.saldo_ipi)
                     Select totalIpiItemCancelado

        ' Discards the value taken from the grouped query and recomputes it from the adjusted
        ' discounts; fully canceled lines add nothing.
        totalDescontos = 0

        'Atualiza total de descontos do pedido com base na qtd cancelada, caso exista cancelamento
        For Each item In listaOrdesItensGroup
            If (item.amount - item.qtdeCancelada) > 0 Then
                totalDescontos += item.discount
            End If
        Next


        For Each totalIpiCancelado In listaOrdesItemsCancel
            totalIpiItemCancelado = totalIpiCancelado
        Next

        Preco = totalPrecoNoCancel

        ' A totalItem of 0 means no positive quantity; if everything was canceled, the canceled
        ' quantity is reported as totalItem and the discount is zeroed.
        If totalItem = 0 Then
            saldo = 0

            If totalCanceladoItem > 0 Then
                totalItem = totalCanceladoItem

                'Caso o total do pedido seja cancelado o desconto deve ser 0
                'Alterado em 26/02
                totalDescontos = 0

            End If
        Else
            If totalCanceladoItem = 0 Then
                saldo = totalItem
            Else
                ' Open quantity: 10 ordered and 3 canceled leave a saldo of 7.
                saldo = totalItem - totalCanceladoItem
            End If
        End If

        ' With no open quantity, the order adds no value, discount or IPI to the running totals;
        ' the += 0 lines change nothing.
        If saldo = 0 Then

            totalDescontos = 0
            valorTotal = 0
            valorTotalr += 0
            total_ipir += 0
            totalIpiItemValido = 0
        Else
            ' Net value after discount: Preco 200 and totalDescontos 20 give 180.
            valorTotal = Preco - totalDescontos
            valorTotalr += valorTotal

        End If

        ' These totals grow on every call until InicializaVariaveis. Continuing with IPI 15,
        ' total_bruto is 215 and total_ipir grows by 195. totalGeralBruto feeds
        ' GetPercentualDesconto.
        totalGeralCancelado += totalCanceladoItem
        valorCancel += totalPrecoCancelado
        total_bruto = (Preco + totalIpiItemValido)
        totalGeralBruto += total_bruto
        total_ipir += (valorTotal + totalIpiItemValido)
        qtdTotalr += totalItem
        totalGeralDescontos += totalDescontos
    End Sub
End Class
