' Loads one licensee's sales invoices for the closing. It fills dtgVendas with one row per invoice
' and royalty-rule group, and writes per-category totals into the four rows of dtgResumo.
' montaGridVendas builds a SQL query whose filter depends on possuiPrevia, controlaBrinde and
' cobraBrinde, then reads it through getReader. Each row draws down client balances in
' dicSaldoCliente, adds what remains of its royalties to dicRegraRoy and feeds the totals for its
' classification. The method reads and changes form-level state shared with the rest of the class:
' dicSaldoCliente, debitado, the marketing percentages and baseFaturamento.
Imports Npgsql

Partial Public Class frmFechamentoLicenciado
    Inherits Form


#Region "Vendas"
    ''' <summary>
    ''' Rebuilds the sales grid from scratch on every call. The summary grid dtgResumo is only
    ''' partly rebuilt: some of its columns are assigned, while the royalties-charged and marketing
    ''' columns are added to. That means dtgResumo needs at least four rows before this runs, and
    ''' whatever those added-to cells already hold is part of the final figures.
    ''' </summary>
    Sub montaGridVendas()
        ' Clearing first keeps rows from an earlier call from mixing with the new result set,
        ' because every later cell write targets RowCount - 1.
        dtgVendas.Rows.Clear()
        dtgVendas.AllowUserToAddRows = False
        dtgVendas.AllowUserToResizeRows = False

        ' Running totals for the MULTIMARCAS and FRANQUIAS summary rows. Each pair is filled from
        ' the same reader row, depending on classification_id.
        Dim faturadoFranquias As Double = 0
        Dim qtdeFranquias As Double = 0
        Dim faturadoMultimarcas As Double = 0
        Dim qtdeMultimarcas As Double = 0
        Dim baseFranquias As Double = 0
        Dim baseMultimarcas As Double = 0
        Dim royaltiesFranquias As Double = 0
        Dim royaltiesMultimarcas As Double = 0
        Dim royaltiesAdcFranquias As Double = 0
        Dim royaltiesAdcMultimarcas As Double = 0
        Dim marketingFranquias As Double = 0
        Dim marketingMultimarcas As Double = 0
        Dim MktTradeFranquias As Double = 0
        Dim MktTradeMultimarcas As Double = 0
        Dim MktMidiaFranquias As Double = 0
        Dim MktMidiaMultimarcas As Double = 0
        Dim MktFranquiaFranquias As Double = 0
        Dim MktFranquiaMultimarcas As Double = 0
        Dim pisFranquias As Double = 0
        Dim pisMultimarcas As Double = 0
        Dim cofinsFranquias As Double = 0
        Dim cofinsMultimarcas As Double = 0
        Dim stFranquias As Double = 0
        Dim stMultimarcas As Double = 0
        Dim ipiFranquias As Double = 0
        Dim ipiMultimarcas As Double = 0
        Dim descontoFranquias As Double = 0
        Dim descontoMultimarcas As Double = 0
        Dim icmsFranquias As Double = 0
        Dim icmsMultimarcas As Double = 0
        Dim freteFranquias As Double = 0
        Dim freteMultimarcas As Double = 0


        ' Running totals for the EXPORTAÇÃO summary row, fed only by rows whose classification_id
        ' is 47.
        Dim faturadoExportacao As Double = 0
        Dim qtdeExportacao As Double = 0
        Dim baseExportacao As Double = 0
        Dim royaltiesExportacao As Double = 0
        Dim royaltiesAdcExportacao As Double = 0
        Dim marketingExportacao As Double = 0
        Dim MktTradeExportacao As Double = 0
        Dim MktMidiaExportacao As Double = 0
        Dim MktFranquiaExportacao As Double = 0
        Dim pisExportacao As Double = 0
        Dim cofinsExportacao As Double = 0
        Dim stExportacao As Double = 0
        Dim ipiExportacao As Double = 0
        Dim descontoExportacao As Double = 0
        Dim icmsExportacao As Double = 0
        Dim freteExportacao As Double = 0

        ' The connection is disposed at the end of the Using block, after the reader and every
        ' summary write have finished.
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            strSQL = "SELECT inv.id, inv.number," & vbCrLf
            strSQL &= "inv.serie," & vbCrLf
            strSQL &= "  inv.date," & vbCrLf
            strSQL &= " c.inscription," & vbCrLf
            strSQL &= " c.corporatename," & vbCrLf
            strSQL &= " c.classification_id," & vbCrLf
            ' Per group, Faturado is the items' net value, (unit - discount) * amount, plus IPI
            ' and ST, minus SUFRAMA (null counts as 0), plus the invoice freight once. Example:
            ' unit 10, discount 1 and amount 5 give 45; IPI 3 and ST 2 make 50; freight 8 gives
            ' 58.
            strSQL &= "SUM(((i.unitValue-i.discount)*i.amount)+i.ipi+i.icmss-(CASE WHEN i.suframavalue IS NULL THEN 0 ELSE i.suframavalue END))+inv.freightvalue as Faturado," & vbCrLf
            strSQL &= " SUM(amount) As Qtde, " & vbCrLf
            strSQL &= "SUM(i.sim_valor_base) As Base, " & vbCrLf
            strSQL &= "SUM(i.sim_royalties) As Royalties," & vbCrLf
            strSQL &= "SUM(i.sim_royalties_marketing) As Marketing," & vbCrLf
            strSQL &= "SUM(i.sim_royalties_adc) As RoyaltiesAdicional," & vbCrLf
            strSQL &= "SUM(i.sim_valor_cob_final) As ValorCobFinal," & vbCrLf
            strSQL &= "inv.validated," & vbCrLf
            ' The four AVG columns are mean item percentages for each group. They are not weighted
            ' by value, so a small item counts as much as a large one.
            strSQL &= " AVG(CAST(i.sim_perc_royalties_adc as double precision)) As MediaAdc," & vbCrLf
            strSQL &= " AVG(CAST(i.sim_perc_royalties as double precision)) As Media," & vbCrLf
            strSQL &= " AVG(CAST(i.sim_perc_mkt_royalties as double precision)) As MediaMkt," & vbCrLf
            strSQL &= " AVG(CAST(i.sim_perc_cob_final as double precision)) As MediaCob," & vbCrLf
            strSQL &= " SUM(i.discount*i.amount) As Desconto," & vbCrLf
            strSQL &= " SUM(i.cofins) As Cofins," & vbCrLf
            strSQL &= " SUM(i.icms) As Icms," & vbCrLf
            strSQL &= " SUM(i.icmss) As St," & vbCrLf
            strSQL &= " SUM(i.ipi) As Ipi," & vbCrLf
            strSQL &= " SUM(i.pis) As Pis," & vbCrLf
            strSQL &= " inv.freightvalue As Frete," & vbCrLf
            strSQL &= " i.sim_regra_royalties As Regra," & vbCrLf
            strSQL &= " i.sim_regra_mkt_royalties As RegraMkt," & vbCrLf
            strSQL &= " i.sim_regra_royalties_adc As RegraAdicional," & vbCrLf
            ' nao_rateia_mkt is grouped on, so items that differ only in this flag end up on
            ' separate grid rows.
            strSQL &= " i.nao_rateia_mkt" & vbCrLf
            strSQL &= "FROM invoice inv" & vbCrLf
            strSQL &= "LEFT JOIN invoice_item i" & vbCrLf
            strSQL &= "ON inv.id=i.invoice_id" & vbCrLf
            strSQL &= "LEFT JOIN client c" & vbCrLf
            strSQL &= "ON inv.clientinscriptiononclient=c.inscription" & vbCrLf
            strSQL &= "LEFT JOIN sim_cfop cfop" & vbCrLf
            strSQL &= "ON i.cfopcode=CAST(cfop.sim_codigo As Character Varying)" & vbCrLf
            strSQL &= "LEFT JOIN sim_tipo_nota tip" & vbCrLf
            strSQL &= "ON i.type_id=tip.id" & vbCrLf
            ' With a preview stored for this licensee and month, the invoice list comes from
            ' fechamento_previa_notas (tipo 'V'). The date, cancelled and fechamento_id filters of
            ' the other branch do not apply here.
            If possuiPrevia = True Then
                strSQL &= " WHERE inv.id IN (SELECT invoice_id FROM fechamento_previa_notas WHERE licensed_id=" & idLicenciado & " AND mes_previa=" & cDateSQL(dataMes) & " AND tipo='V')" & vbCrLf
                strSQL &= "AND ((tip.sim_tipo_movimento='SAIDA' AND tip.sim_cobra_royalties='t')" & vbCrLf
                ' With controlaBrinde on, CFOP 5910/6910 items are counted only when the invoice's
                ' bonificacao_autorizada is false.
                If controlaBrinde = True Then
                    strSQL &= "     OR (i.cfopcode IN ('5910','6910') AND inv.bonificacao_autorizada='f')" & vbCrLf
                End If
                ' cobraBrinde adds its wider CFOP list only when controlaBrinde is off, so at most
                ' one of the two extra OR clauses ever goes into the query.
                If cobraBrinde = True And Not controlaBrinde = True Then
                    strSQL &= "     OR (i.cfopcode IN ('5910','6910','6949'))" & vbCrLf
                End If
                strSQL &= ")" & vbCrLf
            Else
                strSQL &= "WHERE inv.licensed_id = " & idLicenciado & vbCrLf
                ' The window runs from one month before dataMes through the last day of dataMes's
                ' month. Invoices already tied to a closing (fechamento_id set) or cancelled are
                ' left out.
                strSQL &= "AND date_trunc('day', inv.date)>=" & cDateSQL(dataMes.AddMonths(-1)) & vbCrLf
                strSQL &= "AND date_trunc('day', inv.date)<=" & cDateSQL(Ultis.lastDayOfMonth(dataMes)) & vbCrLf
                strSQL &= "AND inv.fechamento_id IS NULL" & vbCrLf
                strSQL &= "AND inv.cancelled='f'" & vbCrLf
                strSQL &= "AND ((tip.sim_tipo_movimento='SAIDA' AND tip.sim_cobra_royalties='t')" & vbCrLf
                If controlaBrinde = True Then
                    strSQL &= "     OR (i.cfopcode IN ('5910','6910') AND inv.bonificacao_autorizada='f')" & vbCrLf
                End If
                If cobraBrinde = True And Not controlaBrinde = True Then
                    strSQL &= "     OR (i.cfopcode IN ('5910','6910','6949'))" & vbCrLf
                End If
                strSQL &= ")" & vbCrLf
            End If
            ' The item's rule columns are part of the grouping, so an invoice whose items carry
            ' different royalty or marketing rules comes back as several rows. Each of those rows
            ' carries the full freightvalue.
            strSQL &= "GROUP BY inv.id, inv.number, inv.serie, inv.date, c.inscription, c.corporatename, c.classification_id, inv.validated, inv.freightvalue, i.sim_regra_royalties, i.sim_regra_mkt_royalties, i.sim_regra_royalties_adc, i.nao_rateia_mkt" & vbCrLf
            ' inv.validated, date and number lead the ordering, so rows of the same invoice come
            ' out next to each other; the repeated-invoice check depends on that. The order also
            ' decides which invoices use up a client's balance first.
            strSQL &= "ORDER BY inv.validated, inv.date, inv.number, inv.serie, c.inscription, c.corporatename"

            ' ultimaNota holds the previous row's invoice number. It starts empty, so the first
            ' row is never flagged as a repeat.
            Dim ultimaNota As String = ""
            Dim notaRepetida As Boolean = False
            Using rsVendas As IDataReader = getReader(conn, strSQL)
                Do While rsVendas.Read
                    dtgVendas.Rows.Add()
                    ' Only the exact text "False" marks a row as not validated, with image 2 and
                    ' Tag 0. A null validated becomes an empty string and falls into the validated
                    ' branch.
                    If rsVendas("validated") & "" = "False" Then
                        dtgVendas.Item("vValido", dtgVendas.RowCount - 1).Value = ImageListXML.Images(2)
                        dtgVendas.Item("vValido", dtgVendas.RowCount - 1).Tag = 0
                    Else
                        dtgVendas.Item("vValido", dtgVendas.RowCount - 1).Value = ImageListXML.Images(0)
                        dtgVendas.Item("vValido", dtgVendas.RowCount - 1).Tag = 1
                    End If
                    notaRepetida = False
                    ' notaRepetida is True when this row repeats the previous row's invoice number.
                    ' Its freight was already counted, so it is taken out of Faturado here and in
                    ' the category totals.
                    If ultimaNota = rsVendas("number") & "" Then
                        notaRepetida = True
                    End If
                    ultimaNota = rsVendas("number") & ""
                    dtgVendas.Item("vNota", dtgVendas.RowCount - 1).Value = Ultis.mCInt(rsVendas("number") & "")
                    ' The cell Tag keeps the invoice id, while Value shows the number.
                    dtgVendas.Item("vNota", dtgVendas.RowCount - 1).Tag = Ultis.mCInt(rsVendas("id"))
                    dtgVendas.Item("vSerie", dtgVendas.RowCount - 1).Value = rsVendas("serie") & ""
                    dtgVendas.Item("vData", dtgVendas.RowCount - 1).Value = rsVendas("date") & ""
                    dtgVendas.Item("vCnpj", dtgVendas.RowCount - 1).Value = rsVendas("inscription") & ""
                    dtgVendas.Item("vCliente", dtgVendas.RowCount - 1).Value = rsVendas("corporatename") & ""
                    dtgVendas.Item("vFaturado", dtgVendas.RowCount - 1).Value = Ultis.mCDec(rsVendas("Faturado"))
                    If notaRepetida = True Then
                        dtgVendas.Item("vFaturado", dtgVendas.RowCount - 1).Value -= Ultis.mCDec(rsVendas("Frete"))
                    End If

                    dtgVendas.Item("vClassificacao", dtgVendas.RowCount - 1).Value = Ultis.mCInt(rsVendas("classification_id"))
                    dtgVendas.Item("vBase", dtgVendas.RowCount - 1).Value = Ultis.mCDec(rsVendas("Base"))
                    dtgVendas.Item("vRoyalties", dtgVendas.RowCount - 1).Value = Ultis.mCDec(rsVendas("Royalties"))
                    ' vRoyaltiesCobrado starts out equal to the royalties. The client-balance step
                    ' further down may lower it, while vRoyalties keeps the original amount.
                    dtgVendas.Item("vRoyaltiesCobrado", dtgVendas.RowCount - 1).Value = Ultis.mCDec(rsVendas("Royalties"))
                    dtgVendas.Item("vRoyaltiesCob", dtgVendas.RowCount - 1).Value = Ultis.mCDec(rsVendas("RoyaltiesAdicional"))
                    ' The average additional-royalty percentage is kept in the Tag of the
                    ' additional-royalties cell, not in a column of its own.
                    dtgVendas.Item("vRoyaltiesCob", dtgVendas.RowCount - 1).Tag = Ultis.mCDec(rsVendas("MediaAdc"))


                    dtgVendas.Item("vRegraAdc", dtgVendas.RowCount - 1).Value = rsVendas("RegraAdicional") & ""
                    dtgVendas.Item("vDesconto", dtgVendas.RowCount - 1).Value = Ultis.mCDec(rsVendas("Desconto"))
                    dtgVendas.Item("vCofins", dtgVendas.RowCount - 1).Value = Ultis.mCDec(rsVendas("Cofins"))
                    ' When the group is flagged not to split marketing, the whole amount goes to
                    ' vMarketing and the three other marketing columns get 0.
                    If Not IsDBNull(rsVendas("nao_rateia_mkt")) AndAlso rsVendas("nao_rateia_mkt") = "True" Then
                        dtgVendas.Item("vMarketing", dtgVendas.RowCount - 1).Value = Ultis.mCDec(rsVendas("Marketing"))
                        dtgVendas.Item("vMktTrade", dtgVendas.RowCount - 1).Value = 0
                        dtgVendas.Item("vMktMidia", dtgVendas.RowCount - 1).Value = 0
                        dtgVendas.Item("vMktFranquia", dtgVendas.RowCount - 1).Value = 0
                    Else
                        ' Otherwise Marketing is split by the form's percentages. Example:
                        ' Marketing 200 with percMktInstitucional 40 and percMktTrade 25 gives 80
                        ' and 50.
                        dtgVendas.Item("vMarketing", dtgVendas.RowCount - 1).Value = Ultis.mCDec(rsVendas("Marketing")) * percMktInstitucional / 100
                        dtgVendas.Item("vMktTrade", dtgVendas.RowCount - 1).Value = Ultis.mCDec(rsVendas("Marketing")) * percMktTrade / 100
                        dtgVendas.Item("vMktMidia", dtgVendas.RowCount - 1).Value = Ultis.mCDec(rsVendas("Marketing")) * percMktMidia / 100
                        dtgVendas.Item("vMktFranquia", dtgVendas.RowCount - 1).Value = Ultis.mCDec(rsVendas("Marketing")) * percMktFranquia / 100
                    End If
                    dtgVendas.Item("vRegraMkt", dtgVendas.RowCount - 1).Value = rsVendas("RegraMkt") & ""
                    dtgVendas.Item("vQtde", dtgVendas.RowCount - 1).Value = Ultis.mCDec(rsVendas("Qtde"))
                    dtgVendas.Item("vIcms", dtgVendas.RowCount - 1).Value = Ultis.mCDec(rsVendas("Icms"))
                    dtgVendas.Item("vIpi", dtgVendas.RowCount - 1).Value = Ultis.mCDec(rsVendas("Ipi"))
                    dtgVendas.Item("vPis", dtgVendas.RowCount - 1).Value = Ultis.mCDec(rsVendas("Pis"))
                    dtgVendas.Item("vSt", dtgVendas.RowCount - 1).Value = Ultis.mCDec(rsVendas("St"))
                    dtgVendas.Item("vFrete", dtgVendas.RowCount - 1).Value = Ultis.mCDec(rsVendas("Frete"))

                    ' valorRoyaltis starts as this row's royalties and is cut by any client
                    ' balance. The reduced value is what goes into the rule totals and the
                    ' category totals.
                    Dim valorRoyaltis As Double = Ultis.mCDec(rsVendas("Royalties"))
                    dtgVendas.Item("vMedia", dtgVendas.RowCount - 1).Value = Ultis.mCDec(rsVendas("Media"))
                    dtgVendas.Item("vMedia", dtgVendas.RowCount - 1).Tag = rsVendas("Regra") & ""
                    ' Rows whose average royalty percentage is below the value in
                    ' txtRoyaltiesPadrao are shown in bold red.
                    If Ultis.mCDec(rsVendas("Media")) < Ultis.mCDec(Me.txtRoyaltiesPadrao.Text) Then
                        dtgVendas.Item("vMedia", dtgVendas.RowCount - 1).Style.Font = New Font("Trebuchet MS", 8, FontStyle.Bold)
                        dtgVendas.Item("vMedia", dtgVendas.RowCount - 1).Style.ForeColor = Color.Red
                    End If

                    ' A positive client balance is used up against royalties row by row, and the
                    ' dictionary is updated in place so later rows see what is left. Example:
                    ' balance 100 and royalties 60 give charged 0, debitado +60 and balance 40.
                    ' Balance 30 and royalties 60 give charged 30, debitado +30, valorRoyaltis 30
                    ' and balance 0.
                    If dicSaldoCliente.ContainsKey(rsVendas("inscription") & "") Then
                        If Ultis.mCDec(dicSaldoCliente(rsVendas("inscription") & "")) > 0 Then
                            If dicSaldoCliente(rsVendas("inscription") & "") >= Ultis.mCDec(rsVendas("Royalties")) Then
                                dtgVendas.Item("vRoyaltiesCobrado", dtgVendas.RowCount - 1).Value = 0
                                debitado += valorRoyaltis
                                dicSaldoCliente(rsVendas("inscription") & "") = dicSaldoCliente(rsVendas("inscription") & "") - valorRoyaltis
                                valorRoyaltis = 0
                            Else
                                dtgVendas.Item("vRoyaltiesCobrado", dtgVendas.RowCount - 1).Value = valorRoyaltis - dicSaldoCliente(rsVendas("inscription") & "")
                                debitado += dicSaldoCliente(rsVendas("inscription") & "")
                                valorRoyaltis = valorRoyaltis - dicSaldoCliente(rsVendas("inscription") & "")
                                dicSaldoCliente(rsVendas("inscription") & "") = 0
                            End If
                            dtgVendas.Item("vObs", dtgVendas.RowCount - 1).Value = "Debitado cliente"
                        End If
                    End If


                    ' The royalties left after the client balance are added to the total for the
                    ' row's rule, and rows with no rule are skipped. The rule text must already be
                    ' a key in dicRegraRoy.
                    If (rsVendas("Regra") & "") <> "" Then
                        dicRegraRoy(rsVendas("Regra") & "") += valorRoyaltis
                    End If


                    ' classification_id 6 feeds the FRANQUIAS row, 47 feeds EXPORTAÇÃO and every
                    ' other value, including whatever mCInt returns for a null, feeds MULTIMARCAS.
                    If Ultis.mCInt(rsVendas("classification_id")) = 6 Then
                        faturadoFranquias += Ultis.mCDec(rsVendas("Faturado"))
                        If notaRepetida = True Then
                            faturadoFranquias -= Ultis.mCDec(rsVendas("Frete"))
                        End If


                        baseFranquias += Ultis.mCDec(rsVendas("Base"))
                        qtdeFranquias += Ultis.mCDec(rsVendas("Qtde"))
                        royaltiesFranquias += valorRoyaltis
                        royaltiesAdcFranquias += Ultis.mCDec(rsVendas("RoyaltiesAdicional"))
                        ' The marketing totals are read back from the grid cells, so they follow
                        ' the split or no-split choice made above for this row.
                        marketingFranquias += dtgVendas.Item("vMarketing", dtgVendas.RowCount - 1).Value
                        MktTradeFranquias += dtgVendas.Item("vMktTrade", dtgVendas.RowCount - 1).Value
                        MktMidiaFranquias += dtgVendas.Item("vMktMidia", dtgVendas.RowCount - 1).Value
                        MktFranquiaFranquias += dtgVendas.Item("vMktFranquia", dtgVendas.RowCount - 1).Value
                        pisFranquias += Ultis.mCDec(rsVendas("Pis"))
                        cofinsFranquias += Ultis.mCDec(rsVendas("Cofins"))
                        descontoFranquias += Ultis.mCDec(rsVendas("Desconto"))
                        stFranquias += Ultis.mCDec(rsVendas("St"))
                        ipiFranquias += Ultis.mCDec(rsVendas("Ipi"))
                        ' Freight is added in full for every row, repeated invoices included,
                        ' unlike Faturado, which takes it out again for repeats.
                        freteFranquias += Ultis.mCDec(rsVendas("Frete"))
                        icmsFranquias += Ultis.mCDec(rsVendas("Icms"))
                    ElseIf Ultis.mCInt(rsVendas("classification_id")) = 47 Then
                        faturadoExportacao += Ultis.mCDec(rsVendas("Faturado"))
                        If notaRepetida = True Then
                            faturadoExportacao -= Ultis.mCDec(rsVendas("Frete"))
                        End If

                        baseExportacao += Ultis.mCDec(rsVendas("Base"))
                        qtdeExportacao += Ultis.mCDec(rsVendas("Qtde"))
                        royaltiesExportacao += valorRoyaltis
                        royaltiesAdcExportacao += Ultis.mCDec(rsVendas("RoyaltiesAdicional"))
                        marketingExportacao += dtgVendas.Item("vMarketing", dtgVendas.RowCount - 1).Value
                        MktTradeExportacao += dtgVendas.Item("vMktTrade", dtgVendas.RowCount - 1).Value
                        MktMidiaExportacao += dtgVendas.Item("vMktMidia", dtgVendas.RowCount - 1).Value
                        MktFranquiaExportacao += dtgVendas.Item("vMktFranquia", dtgVendas.RowCount - 1).Value
                        pisExportacao += Ultis.mCDec(rsVendas("Pis"))
                        cofinsExportacao += Ultis.mCDec(rsVendas("Cofins"))
                        descontoExportacao += Ultis.mCDec(rsVendas("Desconto"))
                        stExportacao += Ultis.mCDec(rsVendas("St"))
                        ipiExportacao += Ultis.mCDec(rsVendas("Ipi"))
                        freteExportacao += Ultis.mCDec(rsVendas("Frete"))
                        icmsExportacao += Ultis.mCDec(rsVendas("Icms"))
                    Else
                        faturadoMultimarcas += Ultis.mCDec(rsVendas("Faturado"))
                        If notaRepetida = True Then
                            faturadoMultimarcas -= Ultis.mCDec(rsVendas("Frete"))
                        End If
                        baseMultimarcas += Ultis.mCDec(rsVendas("Base"))
                        qtdeMultimarcas += Ultis.mCDec(rsVendas("Qtde"))
                        royaltiesMultimarcas += valorRoyaltis
                        royaltiesAdcMultimarcas += Ultis.mCDec(rsVendas("RoyaltiesAdicional"))
                        marketingMultimarcas += dtgVendas.Item("vMarketing", dtgVendas.RowCount - 1).Value
                        MktTradeMultimarcas += dtgVendas.Item("vMktTrade", dtgVendas.RowCount - 1).Value
                        MktMidiaMultimarcas += dtgVendas.Item("vMktMidia", dtgVendas.RowCount - 1).Value
                        MktFranquiaMultimarcas += dtgVendas.Item("vMktFranquia", dtgVendas.RowCount - 1).Value
                        pisMultimarcas += Ultis.mCDec(rsVendas("Pis"))
                        cofinsMultimarcas += Ultis.mCDec(rsVendas("Cofins"))
                        descontoMultimarcas += Ultis.mCDec(rsVendas("Desconto"))
                        stMultimarcas += Ultis.mCDec(rsVendas("St"))
                        ipiMultimarcas += Ultis.mCDec(rsVendas("Ipi"))
                        freteMultimarcas += Ultis.mCDec(rsVendas("Frete"))
                        icmsMultimarcas += Ultis.mCDec(rsVendas("Icms"))
                    End If
                Loop
                rsVendas.Close()
            End Using


            ' Row indexes are fixed: 0 MULTIMARCAS, 1 FRANQUIAS, 2 EXPORTAÇÃO, 3 TOTAL. Every
            ' column below writes its TOTAL row as the sum of the three category values.
            dtgResumo.Item("tipo", 0).Value = "MULTIMARCAS:"
            dtgResumo.Item("tipo", 1).Value = "FRANQUIAS:"
            dtgResumo.Item("tipo", 2).Value = "EXPORTAÇÃO:"
            dtgResumo.Item("tipo", 3).Value = "TOTAL:"

            dtgResumo.Item("faturado", 0).Value = faturadoMultimarcas
            dtgResumo.Item("faturado", 1).Value = faturadoFranquias
            dtgResumo.Item("faturado", 2).Value = faturadoExportacao
            dtgResumo.Item("faturado", 3).Value = faturadoMultimarcas + faturadoFranquias + faturadoExportacao

            dtgResumo.Item("qtdeFat", 0).Value = qtdeMultimarcas
            dtgResumo.Item("qtdeFat", 1).Value = qtdeFranquias
            dtgResumo.Item("qtdeFat", 2).Value = qtdeExportacao
            dtgResumo.Item("qtdeFat", 3).Value = qtdeMultimarcas + qtdeFranquias + qtdeExportacao

            dtgResumo.Item("base", 0).Value = baseMultimarcas
            dtgResumo.Item("base", 1).Value = baseFranquias
            dtgResumo.Item("base", 2).Value = baseExportacao
            dtgResumo.Item("base", 3).Value = baseMultimarcas + baseFranquias + baseExportacao

            dtgResumo.Item("royaltiesFat", 0).Value = royaltiesMultimarcas
            dtgResumo.Item("royaltiesFat", 1).Value = royaltiesFranquias
            dtgResumo.Item("royaltiesFat", 2).Value = royaltiesExportacao
            dtgResumo.Item("royaltiesFat", 3).Value = royaltiesMultimarcas + royaltiesFranquias + royaltiesExportacao

            ' Here and in the marketing columns below, += keeps any value already in the cell and
            ' adds this method's amounts to it.
            dtgResumo.Item("royaltiesCob", 0).Value += royaltiesAdcMultimarcas
            dtgResumo.Item("royaltiesCob", 1).Value += royaltiesAdcFranquias
            dtgResumo.Item("royaltiesCob", 2).Value += royaltiesAdcExportacao
            dtgResumo.Item("royaltiesCob", 3).Value += royaltiesAdcMultimarcas + royaltiesAdcFranquias + royaltiesAdcExportacao

            ' Balance = invoiced royalties - royaltiesDev + royaltiesCob, with royaltiesDev read
            ' as it stands in the grid. Example: 1000 - 150 + 50 = 900.
            dtgResumo.Item("royaltiesSaldo", 0).Value = Ultis.mCDec(dtgResumo.Item("royaltiesFat", 0).Value) - Ultis.mCDec(dtgResumo.Item("royaltiesDev", 0).Value) + Ultis.mCDec(dtgResumo.Item("royaltiesCob", 0).Value)
            dtgResumo.Item("royaltiesSaldo", 1).Value = Ultis.mCDec(dtgResumo.Item("royaltiesFat", 1).Value) - Ultis.mCDec(dtgResumo.Item("royaltiesDev", 1).Value) + Ultis.mCDec(dtgResumo.Item("royaltiesCob", 1).Value)
            dtgResumo.Item("royaltiesSaldo", 2).Value = Ultis.mCDec(dtgResumo.Item("royaltiesFat", 2).Value) - Ultis.mCDec(dtgResumo.Item("royaltiesDev", 2).Value) + Ultis.mCDec(dtgResumo.Item("royaltiesCob", 2).Value)
            dtgResumo.Item("royaltiesSaldo", 3).Value = Ultis.mCDec(dtgResumo.Item("royaltiesFat", 3).Value) - Ultis.mCDec(dtgResumo.Item("royaltiesDev", 3).Value) + Ultis.mCDec(dtgResumo.Item("royaltiesCob", 3).Value)

            dtgResumo.Item("cValorMarketing", 0).Value += marketingMultimarcas
            dtgResumo.Item("cValorMarketing", 1).Value += marketingFranquias
            dtgResumo.Item("cValorMarketing", 2).Value += marketingExportacao
            dtgResumo.Item("cValorMarketing", 3).Value += marketingMultimarcas + marketingFranquias + marketingExportacao

            dtgResumo.Item("cMktTrade", 0).Value += MktTradeMultimarcas
            dtgResumo.Item("cMktTrade", 1).Value += MktTradeFranquias
            dtgResumo.Item("cMktTrade", 2).Value += MktTradeExportacao
            dtgResumo.Item("cMktTrade", 3).Value += MktTradeMultimarcas + MktTradeFranquias + MktTradeExportacao

            dtgResumo.Item("cMktMidia", 0).Value += MktMidiaMultimarcas
            dtgResumo.Item("cMktMidia", 1).Value += MktMidiaFranquias
            dtgResumo.Item("cMktMidia", 2).Value += MktMidiaExportacao
            dtgResumo.Item("cMktMidia", 3).Value += MktMidiaMultimarcas + MktMidiaFranquias + MktMidiaExportacao


            dtgResumo.Item("cMktFranquia", 0).Value += MktFranquiaMultimarcas
            dtgResumo.Item("cMktFranquia", 1).Value += MktFranquiaFranquias
            dtgResumo.Item("cMktFranquia", 2).Value += MktFranquiaExportacao
            dtgResumo.Item("cMktFranquia", 3).Value += MktFranquiaMultimarcas + MktFranquiaFranquias + MktFranquiaExportacao

            ' The average is royalties over base as a percentage, rounded to 2 places. Example:
            ' 450 / 9000 gives 5.00. A base of zero or less leaves the cell untouched and avoids
            ' dividing by zero.
            If Ultis.mCDec(dtgResumo.Item("base", 0).Value) > 0 Then
                dtgResumo.Item("media", 0).Value = Math.Round(100 * Ultis.mCDec(dtgResumo.Item("royaltiesFat", 0).Value) / Ultis.mCDec(dtgResumo.Item("base", 0).Value), 2)
            End If
            If Ultis.mCDec(dtgResumo.Item("base", 1).Value) > 0 Then
                dtgResumo.Item("media", 1).Value = Math.Round(100 * Ultis.mCDec(dtgResumo.Item("royaltiesFat", 1).Value) / Ultis.mCDec(dtgResumo.Item("base", 1).Value), 2)
            End If
            If Ultis.mCDec(dtgResumo.Item("base", 2).Value) > 0 Then
                dtgResumo.Item("media", 2).Value = Math.Round(100 * Ultis.mCDec(dtgResumo.Item("royaltiesFat", 2).Value) / Ultis.mCDec(dtgResumo.Item("base", 2).Value), 2)
            End If
            If Ultis.mCDec(dtgResumo.Item("base", 3).Value) > 0 Then
                dtgResumo.Item("media", 3).Value = Math.Round(100 * Ultis.mCDec(dtgResumo.Item("royaltiesFat", 3).Value) / Ultis.mCDec(dtgResumo.Item("base", 3).Value), 2)
            End If

            dtgResumo.Item("desconto", 0).Value = descontoMultimarcas
            dtgResumo.Item("desconto", 1).Value = descontoFranquias
            dtgResumo.Item("desconto", 2).Value = descontoExportacao
            dtgResumo.Item("desconto", 3).Value = descontoMultimarcas + descontoFranquias + descontoExportacao

            dtgResumo.Item("cofins", 0).Value = cofinsMultimarcas
            dtgResumo.Item("cofins", 1).Value = cofinsFranquias
            dtgResumo.Item("cofins", 2).Value = cofinsExportacao
            dtgResumo.Item("cofins", 3).Value = cofinsMultimarcas + cofinsFranquias + cofinsExportacao

            dtgResumo.Item("icms", 0).Value = icmsMultimarcas
            dtgResumo.Item("icms", 1).Value = icmsFranquias
            dtgResumo.Item("icms", 2).Value = icmsExportacao
            dtgResumo.Item("icms", 3).Value = icmsMultimarcas + icmsFranquias + icmsExportacao

            dtgResumo.Item("st", 0).Value = stMultimarcas
            dtgResumo.Item("st", 1).Value = stFranquias
            dtgResumo.Item("st", 2).Value = stExportacao
            dtgResumo.Item("st", 3).Value = stMultimarcas + stFranquias + stExportacao

            dtgResumo.Item("ipi", 0).Value = ipiMultimarcas
            dtgResumo.Item("ipi", 1).Value = ipiFranquias
            dtgResumo.Item("ipi", 2).Value = ipiExportacao
            dtgResumo.Item("ipi", 3).Value = ipiMultimarcas + ipiFranquias + ipiExportacao

            dtgResumo.Item("pis", 0).Value = pisMultimarcas
            dtgResumo.Item("pis", 1).Value = pisFranquias
            dtgResumo.Item("pis", 2).Value = pisExportacao
            dtgResumo.Item("pis", 3).Value = pisMultimarcas + pisFranquias + pisExportacao

            dtgResumo.Item("frete", 0).Value = freteMultimarcas
            dtgResumo.Item("frete", 1).Value = freteFranquias
            dtgResumo.Item("frete", 2).Value = freteExportacao
            dtgResumo.Item("frete", 3).Value = freteMultimarcas + freteFranquias + freteExportacao

            dtgResumo.Item("frete", 3).Value = freteMultimarcas + freteFranquias + freteExportacao
            ' The combined base of all three categories is kept in a form-level field for use
            ' outside this method.
            baseFaturamento = baseFranquias + baseMultimarcas + baseExportacao
        End Using
    End Sub

#End Region



End Class
