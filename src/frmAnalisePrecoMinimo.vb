Imports Npgsql

''' <summary>
''' The licensee's sales below the minimum price in the period, one row per reference, or per
''' reference and client in modo "Cliente". The minimums of each reference and month
''' (PrecoMinimoMes) come from the active items of the price tables valid in that month: franchise
''' minimum = the lowest sim_preco_franquia, multi minimum = the lowest sim_preco, multi maximum =
''' the highest sim_preco. A sale item priced below the minimum of its client's kind (franchise =
''' classification 6, multi = the rest) is a variation: its quantity, value, difference
''' (minimum - unit price) x quantity and that difference x the item's royalty percentage add up in
''' the row (VendaXPrecoMinimo) and, per month, in the month's columns (VendaXPrecoMinimoMes).
''' </summary>
Public Class frmAnalisePrecoMinimo
    Inherits frmConsultaTabela

    ''' <summary>
    ''' One row per item of an outgoing, non-cancelled invoice. The lateral join takes at most one
    ''' client per inscription, so duplicate clients do not multiply item rows. anomes is an integer
    ''' such as 202403, the same form as the price keys.
    ''' </summary>
    Private Const sqlVendas = "SELECT p.reference, p.description, to_char(inv.date, 'YYYYMM')::int AS anomes, inv.clientinscriptiononclient AS inscription, c.corporatename, c.city, c.state," &
        " c.classification_id, cl.name AS classificacao, it.amount, it.unitvalue, it.sim_perc_royalties," &
        " (SELECT g.sim_nome FROM sim_grupo_loja_clientes gc JOIN sim_grupo_loja g ON g.id=gc.sim_grupo_loja_id WHERE gc.inscription=inv.clientinscriptiononclient AND g.sim_licensed_id=inv.licensed_id LIMIT 1) AS grupo" &
        " FROM invoice inv JOIN invoice_item it ON it.invoice_id=inv.id JOIN sim_tipo_nota tip ON tip.id=it.type_id JOIN product p ON p.id=it.product_id" &
        " LEFT JOIN LATERAL (SELECT corporatename, city, state, classification_id FROM client WHERE inscription=inv.clientinscriptiononclient LIMIT 1) c ON TRUE" &
        " LEFT JOIN classification cl ON cl.id=c.classification_id" &
        " WHERE inv.licensed_id=@licenciado AND inv.date BETWEEN @inicio AND @fim AND inv.cancelled IS NOT TRUE AND tip.sim_tipo_movimento='SAIDA'" &
        " ORDER BY p.reference, c.corporatename"
    ''' <summary>
    ''' "Cliente" splits rows by client; any other value groups by reference alone.
    ''' </summary>
    Private ReadOnly modo As String

    ''' <summary>The sales query is the list's SQL, so the screen shows the licensee combo and the period.</summary>
    Public Sub New(modo As String)
        MyBase.New(sqlVendas)
        Me.modo = modo
    End Sub

    ''' <summary>
    ''' precos is keyed "reference|yyyymm", vendas by the row key, and meses by the row key plus
    ''' "|yyyymm".
    ''' </summary>
    Public Overrides Sub consultar()
        Dim precos As New Dictionary(Of String, PrecoMinimoMes)
        Dim vendas As New Dictionary(Of String, VendaXPrecoMinimo)
        Dim meses As New Dictionary(Of String, VendaXPrecoMinimoMes)
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            ' generate_series yields the first day of each month from the start month up to @fim.
            ' A table counts for a month when its validity overlaps that month, and a null start
            ' or end leaves it open on that side. For example, a table starting 15/03 with no end
            ' counts for March onward but not for February.
            Using cmd = comando(conn, "SELECT p.reference, to_char(m.mes, 'YYYYMM')::int AS anomes, MIN(i.sim_preco_franquia) AS min_franquia, MIN(i.sim_preco) AS min_multi, MAX(i.sim_preco) AS max_multi" &
                                      " FROM generate_series(date_trunc('month', @inicio), @fim, interval '1 month') m(mes)" &
                                      " JOIN sim_tabela_preco t ON t.licensed_id=@licenciado AND t.sim_active AND COALESCE(t.sim_data_inicial, m.mes) < m.mes + interval '1 month' AND COALESCE(t.sim_data_final, m.mes) >= m.mes" &
                                      " JOIN sim_tabela_preco_itens i ON i.sim_tabela_id=t.id AND i.sim_active JOIN product p ON p.integrationid=i.sim_product_integrationid GROUP BY 1, 2"),
                  dr = cmd.ExecuteReader()
                While dr.Read()
                    Dim preco As New PrecoMinimoMes With {.referencia = dr("reference") & "", .anoMes = dr("anomes"), .precoMinimoFranquia = mCDec(dr("min_franquia")),
                                                          .precoMinimoMulti = mCDec(dr("min_multi")), .precoMaximoMulti = mCDec(dr("max_multi"))}
                    preco.chave = preco.referencia & "|" & preco.anoMes
                    ' Assigning through the indexer overwrites a repeated key instead of throwing.
                    precos(preco.chave) = preco
                End While
            End Using
            Using cmd = comando(conn, sqlVendas),
                  dr = cmd.ExecuteReader()
                While dr.Read()
                    Dim preco As PrecoMinimoMes = Nothing
                    ' Sale items whose reference has no price in their month are ignored entirely.
                    If Not precos.TryGetValue(dr("reference") & "|" & dr("anomes"), preco) Then Continue While
                    ' An item with no client found has a null classification, which mCInt makes 0,
                    ' so it is treated as multi.
                    Dim franquia As Boolean = mCInt(dr("classification_id")) = 6
                    Dim minimo = If(franquia, preco.precoMinimoFranquia, preco.precoMinimoMulti)
                    Dim unitario As Double = mCDec(dr("unitvalue")), qtde As Double = mCDec(dr("amount"))
                    ' A unit price equal to the minimum is not a variation.
                    If unitario >= minimo Then Continue While

                    ' The key is "REF" per reference, or "REF|inscription" per client, e.g.
                    ' "ABC|12345678000190".
                    Dim chave = preco.referencia & If(modo = "Cliente", "|" & dr("inscription"), "")
                    ' Descriptive fields come from the first variation found for the key,
                    ' following the query's order by reference and client name.
                    If Not vendas.ContainsKey(chave) Then
                        vendas.Add(chave, New VendaXPrecoMinimo With {.chave = chave, .referencia = preco.referencia, .descricaoProduto = dr("description") & "", .inscription = dr("inscription") & "",
                                   .nomeCliente = dr("corporatename") & "", .cidade = dr("city") & "", .estado = dr("state") & "", .nomeGrupo = dr("grupo") & "", .classificacao = dr("classificacao") & ""})
                    End If
                    If Not meses.ContainsKey(chave & "|" & preco.anoMes) Then
                        meses.Add(chave & "|" & preco.anoMes, New VendaXPrecoMinimoMes With {.chave = chave, .referencia = preco.referencia, .anoMes = preco.anoMes,
                                  .precoMinimoFranquia = preco.precoMinimoFranquia, .precoMinimoMulti = preco.precoMinimoMulti, .precoMaximoMulti = preco.precoMaximoMulti})
                    End If
                    Dim venda = vendas(chave), mes = meses(chave & "|" & preco.anoMes)
                    ' With minimum 50, unit price 45 and quantity 10, diferenca is 50; with 8%
                    ' royalties diferencaRoy is 4.
                    Dim diferenca = (minimo - unitario) * qtde
                    Dim diferencaRoy = diferenca * mCDec(dr("sim_perc_royalties")) / 100
                    ' Franchise and multi totals are kept apart on the row; the month columns
                    ' later add the two together.
                    If franquia Then
                        venda.qtdeVariacaoFranquia += qtde
                        venda.somaVariacaoFranquia += unitario * qtde
                        venda.diferencaFranquia += diferenca
                        venda.diferencaRoyFranquia += diferencaRoy
                        mes.diferencaFranquia += diferenca
                        mes.diferencaRoyFranquia += diferencaRoy
                    Else
                        venda.qtdeVariacaoMulti += qtde
                        venda.somaVariacaoMulti += unitario * qtde
                        venda.diferencaMulti += diferenca
                        venda.diferencaRoyMulti += diferencaRoy
                        mes.diferencaMulti += diferenca
                        mes.diferencaRoyMulti += diferencaRoy
                    End If
                End While
            End Using
        End Using
        montarGrade(vendas, meses)
    End Sub

    ''' <summary>The row's columns, then five per month of the period, as frmPlanejamento adds its month columns.</summary>
    Private Sub montarGrade(vendas As Dictionary(Of String, VendaXPrecoMinimo), meses As Dictionary(Of String, VendaXPrecoMinimoMes))
        ' Columns are rebuilt on every query, because the month columns depend on the chosen
        ' period.
        dtgDados.Columns.Clear()
        ' Each entry is "name:header" and is split on ':' when the column is added.
        Dim colunas As New List(Of String) From {"referencia:Referência", "descricao:Descrição"}
        If modo = "Cliente" Then colunas.AddRange({"inscription:CNPJ/CPF", "cliente:Cliente", "cidade:Cidade", "estado:UF", "grupo:Grupo", "classificacao:Classificação"})
        For Each tipo In {"Franquia", "Multi"}
            colunas.AddRange({"qtde" & tipo & ":Qtde " & tipo, "valor" & tipo & ":Valor " & tipo, "diferenca" & tipo & ":Diferença " & tipo, "diferencaRoy" & tipo & ":Dif. Royalties " & tipo})
        Next
        Dim anosMes As New List(Of Integer)
        ' Months run from the start month's first day while still on or before the final date,
        ' e.g. 15/01 to 10/03 gives 202401, 202402 and 202403, the same range the price query
        ' generates.
        Dim data = firstDayOfMonth(dtpInicial.Value)
        Do While data <= dtpFinal.Value
            anosMes.Add(CInt(Format(data, "yyyyMM")))
            For Each coluna In {"minFranquia:Mín. Franquia ", "minMulti:Mín. Multi ", "maxMulti:Máx. Multi ", "diferenca:Diferença ", "diferencaRoy:Dif. Royalties "}
                ' Gives names such as "minFranquia202403" with the header "Mín. Franquia 03/2024",
                ' which the fill loop below looks up by name.
                colunas.Add(coluna.Split(":"c)(0) & Format(data, "yyyyMM") & ":" & coluna.Split(":"c)(1) & Format(data, "MM/yyyy"))
            Next
            data = data.AddMonths(1)
        Loop
        For Each coluna In colunas
            dtgDados.Columns.Add(coluna.Split(":"c)(0), coluna.Split(":"c)(1))
            dtgDados.Columns(dtgDados.ColumnCount - 1).DefaultCellStyle.Format = "N2"
        Next

        For Each venda In vendas.Values
            ' Rows.Add fills the first two columns by position; the others are set by name.
            Dim i = dtgDados.Rows.Add(venda.referencia, venda.descricaoProduto)
            If modo = "Cliente" Then
                dtgDados("inscription", i).Value = venda.inscription
                dtgDados("cliente", i).Value = venda.nomeCliente
                dtgDados("cidade", i).Value = venda.cidade
                dtgDados("estado", i).Value = venda.estado
                dtgDados("grupo", i).Value = venda.nomeGrupo
                dtgDados("classificacao", i).Value = venda.classificacao
            End If
            dtgDados("qtdeFranquia", i).Value = venda.qtdeVariacaoFranquia
            dtgDados("valorFranquia", i).Value = venda.somaVariacaoFranquia
            dtgDados("diferencaFranquia", i).Value = venda.diferencaFranquia
            dtgDados("diferencaRoyFranquia", i).Value = venda.diferencaRoyFranquia
            dtgDados("qtdeMulti", i).Value = venda.qtdeVariacaoMulti
            dtgDados("valorMulti", i).Value = venda.somaVariacaoMulti
            dtgDados("diferencaMulti", i).Value = venda.diferencaMulti
            dtgDados("diferencaRoyMulti", i).Value = venda.diferencaRoyMulti
            For Each anoMes In anosMes
                Dim mes As VendaXPrecoMinimoMes = Nothing
                ' A month with no variation for this row leaves its five cells empty.
                If Not meses.TryGetValue(venda.chave & "|" & anoMes, mes) Then Continue For
                dtgDados("minFranquia" & anoMes, i).Value = mes.precoMinimoFranquia
                dtgDados("minMulti" & anoMes, i).Value = mes.precoMinimoMulti
                dtgDados("maxMulti" & anoMes, i).Value = mes.precoMaximoMulti
                dtgDados("diferenca" & anoMes, i).Value = mes.diferencaFranquia + mes.diferencaMulti
                dtgDados("diferencaRoy" & anoMes, i).Value = mes.diferencaRoyFranquia + mes.diferencaRoyMulti
            Next
        Next
        ' Widths are fitted after all rows exist, since the columns are created fresh on each
        ' query.
        dtgDados.AutoResizeColumns()
    End Sub
End Class
