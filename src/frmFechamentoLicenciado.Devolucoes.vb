' Loads the return invoices for idLicenciado and the month in dataMes into the dtgDevolucao grid,
' then folds their totals into the summary grid dtgResumo. One query returns one row per invoice,
' origin invoice, royalty rule and marketing flag. It filters either by the saved preview list or
' by the open, uncancelled inbound invoices of the month. A row keeps its royalty credit only when
' the days since its origin invoice are within txtDiasDevolucao. Later returns are zeroed and
' tallied into creditado, dicSaldoCliente or foraDoPrazo instead. In-window rows are summed per
' client group into rows 0 to 3 of dtgResumo, whose marketing and royaltiesCob columns are reduced
' rather than overwritten, and the combined base is left in baseDevolucao.
Imports Npgsql

Partial Public Class frmFechamentoLicenciado
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the grid on every call from form state: idLicenciado, dataMes, possuiPrevia, the
    ''' day-limit and royalty text boxes and the percMkt* percentages. The fields creditado,
    ''' foraDoPrazo and dicSaldoCliente are only added to here and never reset, so their starting
    ''' values come from the caller.
    ''' </summary>
    Public Sub montaGridDevolucao()
        dtgDevolucao.Rows.Clear()

        dtgDevolucao.AllowUserToAddRows = False
        dtgDevolucao.AllowUserToResizeRows = False

        ' Three sets of accumulators follow: Franquias for classification 6, Exportacao for
        ' classification 47 and Multimarcas for every other classification. Each set holds value,
        ' quantity, base, royalties, four marketing parts and a cobrança total, and only rows
        ' inside the return window feed them.
        Dim totalValorDevFranquias As Double = 0
        Dim totalQtdeDevFranquias As Double = 0
        Dim totalRoyaltiesDevFranquias As Double = 0
        Dim totalBaseDevFranquias As Double = 0

        Dim totalValorDevMultimarcas As Double = 0
        Dim totalQtdeDevMultimarcas As Double = 0
        Dim totalRoyaltiesDevMultimarcas As Double = 0
        Dim totalBaseDevMultimarcas As Double = 0

        Dim totalMarketingDevFranquias As Double = 0
        Dim totalMarketingTradeDevFranquias As Double = 0
        Dim totalMarketingMidiaDevFranquias As Double = 0
        Dim totalMarketingFranquiaDevFranquias As Double = 0

        Dim totalMarketingDevMultimarcas As Double = 0
        Dim totalMarketingTradeDevMultimarcas As Double = 0
        Dim totalMarketingMidiaDevMultimarcas As Double = 0
        Dim totalMarketingFranquiaDevMultimarcas As Double = 0

        Dim totalRoyCobrancaDevFranquias As Double = 0
        Dim totalRoyCobrancaDevMultimarcas As Double = 0

        ' Reused for each reader row; it holds that row's unrounded RoyaltyDev.
        Dim royaltiesDevolucao As Double

        Dim totalValorDevExportacao As Double = 0
        Dim totalQtdeDevExportacao As Double = 0
        Dim totalRoyaltiesDevExportacao As Double = 0
        Dim totalBaseDevExportacao As Double = 0

        Dim totalMarketingDevExportacao As Double = 0
        Dim totalMarketingTradeDevExportacao As Double = 0
        Dim totalMarketingMidiaDevExportacao As Double = 0
        Dim totalMarketingFranquiaDevExportacao As Double = 0

        Dim totalRoyCobrancaDevExportacao As Double = 0

        ' The connection and the reader opened inside it are both disposed at their End Using,
        ' even if a row throws while being read.
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()


            ' Faturado adds each item's (unitValue - discount) * amount plus ipi and icmss, minus
            ' suframavalue with NULL taken as 0. Freight is added outside the SUM, so once per
            ' grouped row. Example: an item at 10.00 less 1.00 discount, 3 units, ipi 2, no
            ' suframa, plus freight 5, gives 27 + 2 + 5 = 34. Media averages the items' royalty
            ' percentage.
            strSQL = "SELECT inv.id, inv.number, inv.serie, inv.date, inv.clientinscriptiononclient, c.corporatename, c.classification_id, SUM(((i.unitValue-i.discount)*i.amount)+i.ipi+i.icmss-(CASE WHEN i.suframavalue IS NULL THEN 0 ELSE i.suframavalue END))+inv.freightvalue as Faturado, SUM(amount) As Qtde, SUM(i.sim_valor_base) As Base, SUM(i.sim_royalties) As Royalties, inv.validated, AVG(CAST(i.sim_perc_royalties as double precision)) As Media," & vbCrLf
            ' RoyaltyDev multiplies each item's amount by getroyunitorigem called with the
            ' licensed id, the origin invoice number and series, the client and
            ' producteanonclient. It is separate from the Royalties column, which sums the item's
            ' own sim_royalties.
            strSQL &= "SUM(getroyunitorigem(inv.licensed_id, i.canceledinvoicenumber, i.canceledinvoiceserie, inv.clientinscriptiononclient,i.producteanonclient)*amount) As RoyaltyDev," & vbCrLf
            strSQL &= "SUM(sim_royalties_marketing) As MarketingDev," & vbCrLf
            strSQL &= "SUM(i.sim_royalties_adc) As RoyAdicional," & vbCrLf
            strSQL &= "nao_rateia_mkt," & vbCrLf
            strSQL &= "i.sim_regra_royalties," & vbCrLf
            strSQL &= "i.canceledinvoicenumber As NotaOrigem, i.canceledinvoiceserie As SerieOrigem," & vbCrLf
            ' Correlated subquery for the day of an invoice of the same licensed_id and client
            ' whose number equals the item's canceledinvoicenumber. The series is not compared,
            ' LIMIT 1 keeps one match if several exist, and the result is NULL when none exists.
            strSQL &= "(SELECT date_trunc('day', date)                   FROM invoice " & vbCrLf
            strSQL &= "                                                       LEFT JOIN invoice_item" & vbCrLf
            strSQL &= "                                                      ON invoice.id=invoice_item.invoice_id" & vbCrLf
            strSQL &= "                                                      WHERE invoice.licensed_id=inv.licensed_id AND invoice.number=i.canceledinvoicenumber AND clientinscriptiononclient=inv.clientinscriptiononclient GROUP BY number, date limit 1) As DataOrigem" & vbCrLf
            strSQL &= "FROM invoice inv" & vbCrLf
            strSQL &= "LEFT JOIN invoice_item i" & vbCrLf
            strSQL &= "ON inv.id=i.invoice_id" & vbCrLf
            strSQL &= "LEFT JOIN client c" & vbCrLf
            strSQL &= "ON inv.clientinscriptiononclient=c.inscription" & vbCrLf
            strSQL &= "LEFT JOIN sim_cfop cfop" & vbCrLf
            strSQL &= "ON CAST(i.cfopcode as integer)=cfop.sim_codigo" & vbCrLf
            strSQL &= "LEFT JOIN sim_tipo_nota tip" & vbCrLf
            strSQL &= "ON i.type_id=tip.id" & vbCrLf

            ' Preview path: takes exactly the invoice ids saved in fechamento_previa_notas for
            ' this licensed id and month with tipo 'D', with none of the filters of the other
            ' branch.
            If possuiPrevia Then
                strSQL &= " WHERE inv.id IN (SELECT invoice_id FROM fechamento_previa_notas WHERE licensed_id=" & idLicenciado & " AND mes_previa=" & cDateSQL(dataMes) & " AND tipo='D')" & vbCrLf
            Else
                ' Otherwise: invoices of this licensed id not yet attached to a fechamento, dated
                ' from licensed_qvw.data_mostra_bi through the last day of dataMes, not cancelled.
                ' Because the sim_tipo_nota conditions sit in WHERE, items with no matching type
                ' are dropped despite the LEFT JOIN.
                strSQL &= "WHERE inv.licensed_id = " & idLicenciado & vbCrLf
                strSQL &= "AND inv.fechamento_id IS NULL" & vbCrLf
                strSQL &= "AND date_trunc('day', inv.date)<=" & cDateSQL(lastDayOfMonth(dataMes)) & vbCrLf
                strSQL &= "AND date_trunc('day', inv.date)>=(SELECT data_mostra_bi FROM licensed_qvw WHERE licensed_id=" & idLicenciado & ")" & vbCrLf
                strSQL &= "AND inv.cancelled='f'" & vbCrLf
                strSQL &= "AND tip.sim_tipo_movimento='ENTRADA'" & vbCrLf
                strSQL &= "AND tip.sim_desconta_royalties<>'NÃO DEVOLVE'" & vbCrLf
            End If
            ' Grouping by origin note, royalty rule and nao_rateia_mkt splits one invoice into
            ' several grid rows when its items differ in any of these. The ORDER BY puts
            ' unvalidated invoices first, since PostgreSQL sorts false before true.
            strSQL &= "GROUP BY inv.id, inv.licensed_id, inv.number, inv.serie, inv.date, inv.clientinscriptiononclient,i.sim_regra_royalties, c.corporatename,c.classification_id, inv.validated, i.canceledinvoicenumber, i.canceledinvoiceserie, inv.freightvalue, i.nao_rateia_mkt" & vbCrLf
            strSQL &= "ORDER BY inv.validated, inv.date, inv.number, inv.serie, inv.clientinscriptiononclient,  c.corporatename" & vbCrLf

            Using read As IDataReader = getReader(conn, strSQL)
                Do While (read.Read())
                    dtgDevolucao.Rows.Add()
                    ' validated arrives as text. "False" shows image 2 with Tag 0, and anything
                    ' else, including NULL read as "", shows image 0 with Tag 1.
                    If read("validated") & "" = "False" Then
                        dtgDevolucao.Item("dValido", dtgDevolucao.RowCount - 1).Value = ImageListXML.Images(2)
                        dtgDevolucao.Item("dValido", dtgDevolucao.RowCount - 1).Tag = 0
                    Else
                        dtgDevolucao.Item("dValido", dtgDevolucao.RowCount - 1).Value = ImageListXML.Images(0)
                        dtgDevolucao.Item("dValido", dtgDevolucao.RowCount - 1).Tag = 1
                    End If

                    ' The cell shows the invoice number, while its Tag carries the invoice id.
                    dtgDevolucao.Item("dNota", dtgDevolucao.RowCount - 1).Value = mCInt(read("number") & "")
                    dtgDevolucao.Item("dNota", dtgDevolucao.RowCount - 1).Tag = mCInt(read("id"))
                    dtgDevolucao.Item("dSerie", dtgDevolucao.RowCount - 1).Value = read("serie") & ""
                    dtgDevolucao.Item("dData", dtgDevolucao.RowCount - 1).Value = read("date") & ""
                    dtgDevolucao.Item("dCnpj", dtgDevolucao.RowCount - 1).Value = read("clientinscriptiononclient") & ""
                    dtgDevolucao.Item("dCliente", dtgDevolucao.RowCount - 1).Value = read("corporatename") & ""
                    dtgDevolucao.Item("dFaturado", dtgDevolucao.RowCount - 1).Value = mCDec(read("Faturado"))
                    dtgDevolucao.Item("dClassificacao", dtgDevolucao.RowCount - 1).Value = mCInt(read("classification_id"))
                    dtgDevolucao.Item("dQtde", dtgDevolucao.RowCount - 1).Value = mCDec(read("Qtde"))

                    dtgDevolucao.Item("dBase", dtgDevolucao.RowCount - 1).Value = mCDec(read("Base"))

                    ' The unrounded value is what goes into creditado, dicSaldoCliente and
                    ' foraDoPrazo below. The grid cells and the group totals use the value rounded
                    ' to 2 places.
                    royaltiesDevolucao = mCDec(read("RoyaltyDev"))

                    dtgDevolucao.Item("dRegraRoy", dtgDevolucao.RowCount - 1).Value = read("sim_regra_royalties") & ""

                    dtgDevolucao.Item("dRoyalties", dtgDevolucao.RowCount - 1).Value = Math.Round(royaltiesDevolucao, 2)
                    ' dRoyaltiesNota keeps the rounded credit even when dRoyalties is zeroed
                    ' below, so the invoice's own figure stays visible on out-of-window rows.
                    dtgDevolucao.Item("dRoyaltiesNota", dtgDevolucao.RowCount - 1).Value = Math.Round(royaltiesDevolucao, 2)

                    ' dRoyCOB takes the summed sim_royalties_adc and feeds the royaltiesCob
                    ' reduction in the summary.
                    dtgDevolucao.Item("dRoyCOB", dtgDevolucao.RowCount - 1).Value = Math.Round(mCDec(read("RoyAdicional")), 2)
                    ' When nao_rateia_mkt is "True", the whole MarketingDev goes to dMarketing and
                    ' the three split columns get 0. Otherwise it is split by the four
                    ' percentages, each part rounded on its own, so parts can miss the whole by
                    ' cents. Example: MarketingDev 200 with 50, 20, 20 and 10 percent gives 100,
                    ' 40, 40 and 20.
                    If Not IsDBNull(read("nao_rateia_mkt")) AndAlso read("nao_rateia_mkt") = "True" Then
                        dtgDevolucao.Item("dMarketing", dtgDevolucao.RowCount - 1).Value = Math.Round(mCDec(read("MarketingDev")), 2)
                        dtgDevolucao.Item("dMktTrade", dtgDevolucao.RowCount - 1).Value = 0
                        dtgDevolucao.Item("dMktMidia", dtgDevolucao.RowCount - 1).Value = 0
                        dtgDevolucao.Item("dMktFranquia", dtgDevolucao.RowCount - 1).Value = 0
                    Else
                        dtgDevolucao.Item("dMarketing", dtgDevolucao.RowCount - 1).Value = Math.Round(mCDec(read("MarketingDev")) * percMktInstitucional / 100, 2)
                        dtgDevolucao.Item("dMktTrade", dtgDevolucao.RowCount - 1).Value = Math.Round(mCDec(read("MarketingDev")) * percMktTrade / 100, 2)
                        dtgDevolucao.Item("dMktMidia", dtgDevolucao.RowCount - 1).Value = Math.Round(mCDec(read("MarketingDev")) * percMktMidia / 100, 2)
                        dtgDevolucao.Item("dMktFranquia", dtgDevolucao.RowCount - 1).Value = Math.Round(mCDec(read("MarketingDev")) * percMktFranquia / 100, 2)
                    End If
                    dtgDevolucao.Item("dMedia", dtgDevolucao.RowCount - 1).Value = mCDec(read("Media"))

                    ' The origin columns are filled only when the row names an origin invoice.
                    ' dNotaOrigem's Tag holds the origin series, and the day count is left empty
                    ' when no origin date was found.
                    If Not read("NotaOrigem") & "" = "" Then
                        dtgDevolucao.Item("dNotaOrigem", dtgDevolucao.RowCount - 1).Value = read("NotaOrigem") & ""
                        dtgDevolucao.Item("dNotaOrigem", dtgDevolucao.RowCount - 1).Tag = read("SerieOrigem") & ""
                        If Not IsDBNull(read("DataOrigem")) Then
                            dtgDevolucao.Item("dDataOrigem", dtgDevolucao.RowCount - 1).Value = Format(CDate(read("DataOrigem")), "dd/MM/yyyy")
                            ' Counts calendar days from the origin date to the return date; for
                            ' example, origin 05/03 and return 20/03 give 15. Both dates are
                            ' parsed back from the displayed cell text with CDate, so the parse
                            ' follows the current culture's date format.
                            dtgDevolucao.Item("dDiasCorridos", dtgDevolucao.RowCount - 1).Value = DateDiff(DateInterval.Day, CDate(dtgDevolucao.Item("dDataOrigem", dtgDevolucao.RowCount - 1).Value), CDate(dtgDevolucao.Item("dData", dtgDevolucao.RowCount - 1).Value))
                        End If

                    End If

                    ' A row is out of window when its day count is strictly above txtDiasDevolucao
                    ' or when no count exists. With a limit of 30, a return after 30 days stays in
                    ' and one after 31 days goes out. Out-of-window rows have their royalty and
                    ' Media zeroed, are flagged in red and skip the group totals in the Else
                    ' branch.
                    If mCDec(dtgDevolucao.Item("dDiasCorridos", dtgDevolucao.RowCount - 1).Value) > mCDec(txtDiasDevolucao.Text) Or dtgDevolucao.Item("dDiasCorridos", dtgDevolucao.RowCount - 1).Value & "" = "" Then
                        dtgDevolucao.Item("dRoyalties", dtgDevolucao.RowCount - 1).Value = 0
                        dtgDevolucao.Item("dMedia", dtgDevolucao.RowCount - 1).Value = 0
                        dtgDevolucao.Item("dRoyalties", dtgDevolucao.RowCount - 1).Style.ForeColor = Color.Red
                        dtgDevolucao.Item("dRoyalties", dtgDevolucao.RowCount - 1).Style.Font = New Font("Trebuchet MS", 8, FontStyle.Bold)
                        dtgDevolucao.Item("dDiasCorridos", dtgDevolucao.RowCount - 1).Style.Font = New Font("Trebuchet MS", 8, FontStyle.Bold)
                        dtgDevolucao.Item("dDiasCorridos", dtgDevolucao.RowCount - 1).Style.ForeColor = Color.Red
                        dtgDevolucao.Item("dObs", dtgDevolucao.RowCount - 1).Style.ForeColor = Color.Red
                        dtgDevolucao.Item("dObs", dtgDevolucao.RowCount - 1).Value = "Devolução fora Do prazo"

                        ' Days strictly between txtDiasDevolucao and txtDiasTroca are credited to
                        ' the client instead. With limits 30 and 90, a return after 45 days is
                        ' credited, while one after 90 days or more goes to foraDoPrazo.
                        If mCDec(dtgDevolucao.Item("dDiasCorridos", dtgDevolucao.RowCount - 1).Value) > mCDec(txtDiasDevolucao.Text) And mCDec(dtgDevolucao.Item("dDiasCorridos", dtgDevolucao.RowCount - 1).Value) < mCDec(txtDiasTroca.Text) Then
                            dtgDevolucao.Item("dRoyalties", dtgDevolucao.RowCount - 1).Style.ForeColor = Color.Orange

                            dtgDevolucao.Item("dDiasCorridos", dtgDevolucao.RowCount - 1).Style.ForeColor = Color.Orange
                            dtgDevolucao.Item("dObs", dtgDevolucao.RowCount - 1).Style.ForeColor = Color.Orange
                            dtgDevolucao.Item("dObs", dtgDevolucao.RowCount - 1).Value = "Creditado cliente"

                            ' Keyed by the client's inscription text. The first return for a
                            ' client adds the key, and later ones add their unrounded RoyaltyDev
                            ' to it.
                            If dicSaldoCliente.ContainsKey(read("clientinscriptiononclient") & "") Then dicSaldoCliente(read("clientinscriptiononclient") & "") += mCDec(read("RoyaltyDev")) Else dicSaldoCliente.Add(read("clientinscriptiononclient") & "", mCDec(read("RoyaltyDev")))
                            ' On credited rows, the dRoyalties Tag keeps the summed sim_royalties
                            ' of the items, even though the cell value is 0.
                            dtgDevolucao.Item("dRoyalties", dtgDevolucao.RowCount - 1).Tag = mCDec(read("Royalties"))
                            creditado += mCDec(read("RoyaltyDev"))
                        Else
                            ' Returns at or beyond txtDiasTroca add their unrounded RoyaltyDev to
                            ' foraDoPrazo.
                            foraDoPrazo += mCDec(read("RoyaltyDev"))
                        End If
                    Else
                        ' In-window rows are totalled by classification_id. Faturado, Base and
                        ' Qtde come from the reader, while royalties, cobrança and marketing come
                        ' from the rounded grid cells set above.
                        If mCInt(read("classification_id")) = 6 Then
                            totalValorDevFranquias += mCDec(read("Faturado"))
                            totalBaseDevFranquias += mCDec(read("Base"))
                            totalQtdeDevFranquias += mCDec(read("Qtde"))
                            totalRoyaltiesDevFranquias += mCDec(dtgDevolucao.Item("dRoyalties", dtgDevolucao.RowCount - 1).Value)
                            totalRoyCobrancaDevFranquias += mCDec(dtgDevolucao.Item("dRoyCOB", dtgDevolucao.RowCount - 1).Value)
                            totalMarketingDevFranquias += dtgDevolucao.Item("dMarketing", dtgDevolucao.RowCount - 1).Value
                            totalMarketingTradeDevFranquias += dtgDevolucao.Item("dMktTrade", dtgDevolucao.RowCount - 1).Value
                            totalMarketingMidiaDevFranquias += dtgDevolucao.Item("dMktMidia", dtgDevolucao.RowCount - 1).Value
                            totalMarketingFranquiaDevFranquias += dtgDevolucao.Item("dMktFranquia", dtgDevolucao.RowCount - 1).Value
                        ElseIf mCInt(read("classification_id")) = 47 Then
                            totalValorDevExportacao += mCDec(read("Faturado"))
                            totalBaseDevExportacao += mCDec(read("Base"))
                            totalQtdeDevExportacao += mCDec(read("Qtde"))
                            totalRoyaltiesDevExportacao += mCDec(dtgDevolucao.Item("dRoyalties", dtgDevolucao.RowCount - 1).Value)
                            totalRoyCobrancaDevExportacao += mCDec(dtgDevolucao.Item("dRoyCOB", dtgDevolucao.RowCount - 1).Value)

                            totalMarketingDevExportacao += dtgDevolucao.Item("dMarketing", dtgDevolucao.RowCount - 1).Value
                            totalMarketingTradeDevExportacao += dtgDevolucao.Item("dMktTrade", dtgDevolucao.RowCount - 1).Value
                            totalMarketingMidiaDevExportacao += dtgDevolucao.Item("dMktMidia", dtgDevolucao.RowCount - 1).Value
                            totalMarketingFranquiaDevExportacao += dtgDevolucao.Item("dMktFranquia", dtgDevolucao.RowCount - 1).Value
                        Else
                            ' Every classification other than 6 and 47 lands in the Multimarcas
                            ' totals.
                            totalValorDevMultimarcas += mCDec(read("Faturado"))
                            totalBaseDevMultimarcas += mCDec(read("Base"))
                            totalQtdeDevMultimarcas += mCDec(read("Qtde"))
                            totalRoyaltiesDevMultimarcas += mCDec(dtgDevolucao.Item("dRoyalties", dtgDevolucao.RowCount - 1).Value)
                            totalRoyCobrancaDevMultimarcas += mCDec(dtgDevolucao.Item("dRoyCOB", dtgDevolucao.RowCount - 1).Value)

                            totalMarketingDevMultimarcas += dtgDevolucao.Item("dMarketing", dtgDevolucao.RowCount - 1).Value
                            totalMarketingTradeDevMultimarcas += dtgDevolucao.Item("dMktTrade", dtgDevolucao.RowCount - 1).Value
                            totalMarketingMidiaDevMultimarcas += dtgDevolucao.Item("dMktMidia", dtgDevolucao.RowCount - 1).Value
                            totalMarketingFranquiaDevMultimarcas += dtgDevolucao.Item("dMktFranquia", dtgDevolucao.RowCount - 1).Value
                        End If

                    End If
                    ' Compares the query's average percentage, not the Media cell, which may
                    ' already have been zeroed above. So the highlight appears on out-of-window
                    ' rows too.
                    If mCDec(read("Media")) < mCDec(txtRoyaltiesPadrao.Text) Then
                        dtgDevolucao.Item("dMedia", dtgDevolucao.RowCount - 1).Style.Font = New Font("Trebuchet MS", 8, FontStyle.Bold)
                        dtgDevolucao.Item("dMedia", dtgDevolucao.RowCount - 1).Style.ForeColor = Color.Red
                    End If
                Loop
                read.Close()
            End Using

            ' Summary rows are fixed: 0 is Multimarcas, 1 is Franquias, 2 is Exportacao and 3 is
            ' the sum of the three. These four columns (devolvido, qtdeDev, baseDev, royaltiesDev)
            ' are overwritten.
            dtgResumo.Item("devolvido", 0).Value = totalValorDevMultimarcas
            dtgResumo.Item("devolvido", 1).Value = totalValorDevFranquias
            dtgResumo.Item("devolvido", 2).Value = totalValorDevExportacao
            dtgResumo.Item("devolvido", 3).Value = totalValorDevMultimarcas + totalValorDevFranquias + totalValorDevExportacao

            dtgResumo.Item("qtdeDev", 0).Value = totalQtdeDevMultimarcas
            dtgResumo.Item("qtdeDev", 1).Value = totalQtdeDevFranquias
            dtgResumo.Item("qtdeDev", 2).Value = totalQtdeDevExportacao
            dtgResumo.Item("qtdeDev", 3).Value = totalQtdeDevMultimarcas + totalQtdeDevFranquias + totalQtdeDevExportacao

            dtgResumo.Item("baseDev", 0).Value = totalBaseDevMultimarcas
            dtgResumo.Item("baseDev", 1).Value = totalBaseDevFranquias
            dtgResumo.Item("baseDev", 2).Value = totalBaseDevExportacao
            dtgResumo.Item("baseDev", 3).Value = totalBaseDevMultimarcas + totalBaseDevFranquias + totalBaseDevExportacao

            dtgResumo.Item("royaltiesDev", 0).Value = totalRoyaltiesDevMultimarcas
            dtgResumo.Item("royaltiesDev", 1).Value = totalRoyaltiesDevFranquias
            dtgResumo.Item("royaltiesDev", 2).Value = totalRoyaltiesDevExportacao
            dtgResumo.Item("royaltiesDev", 3).Value = totalRoyaltiesDevMultimarcas + totalRoyaltiesDevFranquias + totalRoyaltiesDevExportacao

            ' The marketing columns are reduced with -=, so they must already hold the amounts the
            ' returns are netted against. Calling this method again without refilling them
            ' subtracts the returns a second time.
            dtgResumo.Item("cValorMarketing", 0).Value -= totalMarketingDevMultimarcas
            dtgResumo.Item("cValorMarketing", 1).Value -= totalMarketingDevFranquias
            dtgResumo.Item("cValorMarketing", 2).Value -= totalMarketingDevExportacao
            dtgResumo.Item("cValorMarketing", 3).Value -= (totalMarketingDevMultimarcas + totalMarketingDevFranquias + totalMarketingDevExportacao)

            dtgResumo.Item("cMktTrade", 0).Value -= totalMarketingTradeDevMultimarcas
            dtgResumo.Item("cMktTrade", 1).Value -= totalMarketingTradeDevFranquias
            dtgResumo.Item("cMktTrade", 2).Value -= totalMarketingTradeDevExportacao
            dtgResumo.Item("cMktTrade", 3).Value -= (totalMarketingTradeDevMultimarcas + totalMarketingTradeDevFranquias + totalMarketingTradeDevExportacao)

            dtgResumo.Item("cMktMidia", 0).Value -= totalMarketingMidiaDevMultimarcas
            dtgResumo.Item("cMktMidia", 1).Value -= totalMarketingMidiaDevFranquias
            dtgResumo.Item("cMktMidia", 2).Value -= totalMarketingMidiaDevExportacao
            dtgResumo.Item("cMktMidia", 3).Value -= (totalMarketingMidiaDevMultimarcas + totalMarketingMidiaDevFranquias + totalMarketingMidiaDevExportacao)

            dtgResumo.Item("cMktFranquia", 0).Value -= totalMarketingFranquiaDevMultimarcas
            dtgResumo.Item("cMktFranquia", 1).Value -= totalMarketingFranquiaDevFranquias
            dtgResumo.Item("cMktFranquia", 2).Value -= totalMarketingFranquiaDevExportacao
            dtgResumo.Item("cMktFranquia", 3).Value -= (totalMarketingFranquiaDevMultimarcas + totalMarketingFranquiaDevFranquias + totalMarketingFranquiaDevExportacao)

            ' royaltiesCob is reduced in the same way, by the rounded sim_royalties_adc of the
            ' in-window returns.
            dtgResumo.Item("royaltiesCob", 0).Value -= totalRoyCobrancaDevMultimarcas
            dtgResumo.Item("royaltiesCob", 1).Value -= totalRoyCobrancaDevFranquias
            dtgResumo.Item("royaltiesCob", 2).Value -= totalRoyCobrancaDevExportacao
            dtgResumo.Item("royaltiesCob", 3).Value -= (totalRoyCobrancaDevMultimarcas + totalRoyCobrancaDevFranquias + totalRoyCobrancaDevExportacao)

            ' Stores the combined in-window base of the three groups in the form field
            ' baseDevolucao, matching row 3 of baseDev.
            baseDevolucao = totalBaseDevMultimarcas + totalBaseDevFranquias + totalBaseDevExportacao

        End Using

    End Sub
End Class
