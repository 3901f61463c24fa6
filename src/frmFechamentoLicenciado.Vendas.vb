Imports Npgsql

Partial Public Class frmFechamentoLicenciado
    Inherits Form


#Region "Vendas"
    Sub montaGridVendas()
        dtgVendas.Rows.Clear()
        ' Adding rows must stay off: with the placeholder new-row present, RowCount - 1 would
        ' point at the placeholder instead of the row just added by Rows.Add.
        dtgVendas.AllowUserToAddRows = False
        dtgVendas.AllowUserToResizeRows = False

        Dim faturadoEmpresa As Double = 0
        Dim qtdeEmpresa As Double = 0
        Dim faturadoFranquia As Double = 0
        Dim qtdeFranquia As Double = 0
        Dim baseEmpresa As Double = 0
        Dim baseFranquia As Double = 0
        Dim royaltiesEmpresa As Double = 0
        Dim royaltiesFranquia As Double = 0
        Dim royaltiesAdcEmpresa As Double = 0
        Dim royaltiesAdcFranquia As Double = 0
        Dim marketingEmp As Double = 0
        Dim marketingFran As Double = 0
        Dim MktTradeEmp As Double = 0
        Dim MktTradeFran As Double = 0
        Dim MktMidiaEmp As Double = 0
        Dim MktMidiaFran As Double = 0
        Dim MktFranquiaEmp As Double = 0
        Dim MktFranquiaFran As Double = 0
        Dim pisEmp As Double = 0
        Dim pisFran As Double = 0
        Dim cofinsEmp As Double = 0
        Dim cofinsFran As Double = 0
        Dim stEmp As Double = 0
        Dim stFran As Double = 0
        Dim ipiEmp As Double = 0
        Dim ipiFran As Double = 0
        Dim descontoEmp As Double = 0
        Dim descontoFran As Double = 0
        Dim icmsEmp As Double = 0
        Dim icmsFran As Double = 0
        Dim freteEmp As Double = 0
        Dim freteFran As Double = 0


        Dim faturadoEmpresaAdicional As Double = 0
        Dim qtdeEmpresaAdicional As Double = 0
        Dim baseEmpresaAdicional As Double = 0
        Dim royaltiesEmpresaAdicional As Double = 0
        Dim royaltiesAdcEmpresaAdicional As Double = 0
        Dim marketingEmpAdicional As Double = 0
        Dim MktTradeEmpAdicional As Double = 0
        Dim MktMidiaEmpAdicional As Double = 0
        Dim MktFranquiaEmpAdicional As Double = 0
        Dim pisEmpAdicional As Double = 0
        Dim cofinsEmpAdicional As Double = 0
        Dim stEmpAdicional As Double = 0
        Dim ipiEmpAdicional As Double = 0
        Dim descontoEmpAdicional As Double = 0
        Dim icmsEmpAdicional As Double = 0
        Dim freteEmpAdicional As Double = 0

        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            strSQL = "SELECT inv.id, inv.number," & vbCrLf
            strSQL &= "inv.serie," & vbCrLf
            strSQL &= "  inv.date," & vbCrLf
            strSQL &= " c.inscription," & vbCrLf
            strSQL &= " c.corporatename," & vbCrLf
            strSQL &= " c.classification_id," & vbCrLf
            ' Freight is added once per result row, not per item. The GROUP BY also splits on the
            ' item rule columns, so one invoice can return several rows, each carrying the full
            ' freight. A missing SUFRAMA value counts as 0 here.
            strSQL &= "SUM(((i.unitValue-i.discount)*i.amount)+i.ipi+i.icmss-(CASE WHEN i.suframavalue IS NULL THEN 0 ELSE i.suframavalue END))+inv.freightvalue as Faturado," & vbCrLf
            strSQL &= " SUM(amount) As Qtde, " & vbCrLf
            strSQL &= "SUM(i.sim_valor_base) As Base, " & vbCrLf
            strSQL &= "SUM(i.sim_royalties) As Royalties," & vbCrLf
            strSQL &= "SUM(i.sim_royalties_marketing) As Marketing," & vbCrLf
            strSQL &= "SUM(i.sim_royalties_adc) As RoyaltiesAdicional," & vbCrLf
            strSQL &= "SUM(i.sim_valor_cob_final) As ValorCobFinal," & vbCrLf
            strSQL &= "inv.validated," & vbCrLf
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
            ' With a preview, the invoice set comes only from fechamento_previa_notas for this
            ' licensee, month and type 'V'. No date, cancellation or closing filter applies on
            ' this path.
            If possuiPrevia = True Then
                strSQL &= " WHERE inv.id IN (SELECT invoice_id FROM fechamento_previa_notas WHERE licensed_id=" & idLicenciado & " AND mes_previa=" & cDateSQL(dataMes) & " AND tipo='V')" & vbCrLf
                strSQL &= "AND ((tip.sim_tipo_movimento='SAIDA' AND tip.sim_cobra_royalties='t')" & vbCrLf
                ' The two gift options are exclusive in effect. controlaBrinde adds codes
                ' 5910/6910 only when the bonus is not authorized. cobraBrinde alone adds
                ' 5910/6910/6949 unconditionally.
                If controlaBrinde = True Then
                    strSQL &= "     OR (i.cfopcode IN ('5910','6910') AND inv.bonificacao_autorizada='f')" & vbCrLf
                End If
                If cobraBrinde = True And Not controlaBrinde = True Then
                    strSQL &= "     OR (i.cfopcode IN ('5910','6910','6949'))" & vbCrLf
                End If
                ' Closes the OR group opened by the royalty-bearing SAIDA condition, so the gift
                ' clauses never escape the licensee and date filters.
                strSQL &= ")" & vbCrLf
            Else
                strSQL &= "WHERE inv.licensed_id = " & idLicenciado & vbCrLf
                ' The window runs from one month before dataMes up to the last day of dataMes's
                ' month. It keeps only invoices not yet tied to a closing and not cancelled.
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
            ' Grouping by the three rule columns and nao_rateia_mkt gives one row per invoice and
            ' rule combination. Consecutive rows may therefore share an invoice number, which is
            ' what the repeat check below relies on.
            strSQL &= "GROUP BY inv.id, inv.number, inv.serie, inv.date, c.inscription, c.corporatename, c.classification_id, inv.validated, inv.freightvalue, i.sim_regra_royalties, i.sim_regra_mkt_royalties, i.sim_regra_royalties_adc, i.nao_rateia_mkt" & vbCrLf
            ' Rows of one invoice come out adjacent because number and serie follow validated and
            ' date. Unvalidated invoices sort first, so they consume client credit before
            ' validated ones.
            strSQL &= "ORDER BY inv.validated, inv.date, inv.number, inv.serie, c.inscription, c.corporatename"

            Dim ultimaNota As String = ""
            Dim notaRepetida As Boolean = False
            Using rsVendas As IDataReader = getReader(conn, strSQL)
                Do While rsVendas.Read
                    dtgVendas.Rows.Add()
                    ' Only the literal "False" shows the pending icon. A null validated
                    ' concatenates to "", so it is shown as valid with Tag 1.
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
                    ' vRoyalties keeps the gross amount. vRoyaltiesCobrado starts equal to it and
                    ' is lowered below when client credit is used.
                    dtgVendas.Item("vRoyaltiesCobrado", dtgVendas.RowCount - 1).Value = Ultis.mCDec(rsVendas("Royalties"))
                    dtgVendas.Item("vRoyaltiesCob", dtgVendas.RowCount - 1).Value = Ultis.mCDec(rsVendas("RoyaltiesAdicional"))
                    ' The Tag carries the average additional-royalty percentage of the row's
                    ' items.
                    dtgVendas.Item("vRoyaltiesCob", dtgVendas.RowCount - 1).Tag = Ultis.mCDec(rsVendas("MediaAdc"))


                    dtgVendas.Item("vRegraAdc", dtgVendas.RowCount - 1).Value = rsVendas("RegraAdicional") & ""
                    dtgVendas.Item("vDesconto", dtgVendas.RowCount - 1).Value = Ultis.mCDec(rsVendas("Desconto"))
                    dtgVendas.Item("vCofins", dtgVendas.RowCount - 1).Value = Ultis.mCDec(rsVendas("Cofins"))
                    ' When the row is flagged not to split marketing, the whole amount stays in
                    ' vMarketing. Otherwise it is split by the four configured percentages; e.g.
                    ' 200 at 40/30/20/10 gives 80, 60, 40 and 20. The parts only add back to the
                    ' total if the percentages sum to 100.
                    If Not IsDBNull(rsVendas("nao_rateia_mkt")) AndAlso rsVendas("nao_rateia_mkt") = "True" Then
                        dtgVendas.Item("vMarketing", dtgVendas.RowCount - 1).Value = Ultis.mCDec(rsVendas("Marketing"))
                        dtgVendas.Item("vMktTrade", dtgVendas.RowCount - 1).Value = 0
                        dtgVendas.Item("vMktMidia", dtgVendas.RowCount - 1).Value = 0
                        dtgVendas.Item("vMktFranquia", dtgVendas.RowCount - 1).Value = 0
                    Else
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

                    Dim valorRoyaltis As Double = Ultis.mCDec(rsVendas("Royalties"))
                    dtgVendas.Item("vMedia", dtgVendas.RowCount - 1).Value = Ultis.mCDec(rsVendas("Media"))
                    ' The rule name travels in the Tag so the displayed average can be traced to
                    ' its rule.
                    dtgVendas.Item("vMedia", dtgVendas.RowCount - 1).Tag = rsVendas("Regra") & ""
                    ' Rows whose average royalty percentage is below the standard typed on screen
                    ' are shown bold red.
                    If Ultis.mCDec(rsVendas("Media")) < Ultis.mCDec(Me.txtRoyaltiesPadrao.Text) Then
                        dtgVendas.Item("vMedia", dtgVendas.RowCount - 1).Style.Font = New Font("Trebuchet MS", 8, FontStyle.Bold)
                        dtgVendas.Item("vMedia", dtgVendas.RowCount - 1).Style.ForeColor = Color.Red
                    End If

                    ' Client credit in dicSaldoCliente is consumed row by row in query order and
                    ' carried across rows of this call. This method mutates both the dictionary
                    ' and debitado, so they must be set before each call, or credit is applied
                    ' twice.
                    If dicSaldoCliente.ContainsKey(rsVendas("inscription") & "") Then
                        If Ultis.mCDec(dicSaldoCliente(rsVendas("inscription") & "")) > 0 Then
                            ' Full cover: nothing is charged and the balance drops by the
                            ' royalties. Partial cover: the balance is used up. E.g. balance 100
                            ' against royalties 150 charges 50, adds 100 to debitado and leaves
                            ' the balance at 0.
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


                    ' valorRoyaltis is now net of client credit. The Dictionary indexer throws on
                    ' a missing key, so dicRegraRoy must already hold every rule name that can
                    ' appear.
                    If (rsVendas("Regra") & "") <> "" Then
                        dicRegraRoy(rsVendas("Regra") & "") += valorRoyaltis
                    End If


                    ' Classification 6 totals feed summary row 1 (FRANQUIAS), 47 feeds row 2
                    ' (EXPORTAÇÃO), and every other value, including null converted by mCInt,
                    ' feeds row 0 (MULTIMARCAS).
                    If Ultis.mCInt(rsVendas("classification_id")) = 6 Then
                        faturadoEmpresa += Ultis.mCDec(rsVendas("Faturado"))
                        If notaRepetida = True Then
                            faturadoEmpresa -= Ultis.mCDec(rsVendas("Frete"))
                        End If


                        baseEmpresa += Ultis.mCDec(rsVendas("Base"))
                        qtdeEmpresa += Ultis.mCDec(rsVendas("Qtde"))
                        ' Category royalties use the credit-reduced amount, so royaltiesFat in the
                        ' summary is net of client credit. The marketing totals are read back from
                        ' the grid cells just filled.
                        royaltiesEmpresa += valorRoyaltis
                        royaltiesAdcEmpresa += Ultis.mCDec(rsVendas("RoyaltiesAdicional"))
                        marketingEmp += dtgVendas.Item("vMarketing", dtgVendas.RowCount - 1).Value
                        MktTradeEmp += dtgVendas.Item("vMktTrade", dtgVendas.RowCount - 1).Value
                        MktMidiaEmp += dtgVendas.Item("vMktMidia", dtgVendas.RowCount - 1).Value
                        MktFranquiaEmp += dtgVendas.Item("vMktFranquia", dtgVendas.RowCount - 1).Value
                        pisEmp += Ultis.mCDec(rsVendas("Pis"))
                        cofinsEmp += Ultis.mCDec(rsVendas("Cofins"))
                        descontoEmp += Ultis.mCDec(rsVendas("Desconto"))
                        stEmp += Ultis.mCDec(rsVendas("St"))
                        ipiEmp += Ultis.mCDec(rsVendas("Ipi"))
                        freteEmp += Ultis.mCDec(rsVendas("Frete"))
                        icmsEmp += Ultis.mCDec(rsVendas("Icms"))
                    ElseIf Ultis.mCInt(rsVendas("classification_id")) = 47 Then
                        faturadoEmpresaAdicional += Ultis.mCDec(rsVendas("Faturado"))
                        If notaRepetida = True Then
                            faturadoEmpresaAdicional -= Ultis.mCDec(rsVendas("Frete"))
                        End If

                        baseEmpresaAdicional += Ultis.mCDec(rsVendas("Base"))
                        qtdeEmpresaAdicional += Ultis.mCDec(rsVendas("Qtde"))
                        royaltiesEmpresaAdicional += valorRoyaltis
                        royaltiesAdcEmpresaAdicional += Ultis.mCDec(rsVendas("RoyaltiesAdicional"))
                        marketingEmpAdicional += dtgVendas.Item("vMarketing", dtgVendas.RowCount - 1).Value
                        MktTradeEmpAdicional += dtgVendas.Item("vMktTrade", dtgVendas.RowCount - 1).Value
                        MktMidiaEmpAdicional += dtgVendas.Item("vMktMidia", dtgVendas.RowCount - 1).Value
                        MktFranquiaEmpAdicional += dtgVendas.Item("vMktFranquia", dtgVendas.RowCount - 1).Value
                        pisEmpAdicional += Ultis.mCDec(rsVendas("Pis"))
                        cofinsEmpAdicional += Ultis.mCDec(rsVendas("Cofins"))
                        descontoEmpAdicional += Ultis.mCDec(rsVendas("Desconto"))
                        stEmpAdicional += Ultis.mCDec(rsVendas("St"))
                        ipiEmpAdicional += Ultis.mCDec(rsVendas("Ipi"))
                        freteEmpAdicional += Ultis.mCDec(rsVendas("Frete"))
                        icmsEmpAdicional += Ultis.mCDec(rsVendas("Icms"))
                    Else
                        faturadoFranquia += Ultis.mCDec(rsVendas("Faturado"))
                        If notaRepetida = True Then
                            faturadoFranquia -= Ultis.mCDec(rsVendas("Frete"))
                        End If
                        baseFranquia += Ultis.mCDec(rsVendas("Base"))
                        qtdeFranquia += Ultis.mCDec(rsVendas("Qtde"))
                        royaltiesFranquia += valorRoyaltis
                        royaltiesAdcFranquia += Ultis.mCDec(rsVendas("RoyaltiesAdicional"))
                        marketingFran += dtgVendas.Item("vMarketing", dtgVendas.RowCount - 1).Value
                        MktTradeFran += dtgVendas.Item("vMktTrade", dtgVendas.RowCount - 1).Value
                        MktMidiaFran += dtgVendas.Item("vMktMidia", dtgVendas.RowCount - 1).Value
                        MktFranquiaFran += dtgVendas.Item("vMktFranquia", dtgVendas.RowCount - 1).Value
                        pisFran += Ultis.mCDec(rsVendas("Pis"))
                        cofinsFran += Ultis.mCDec(rsVendas("Cofins"))
                        descontoFran += Ultis.mCDec(rsVendas("Desconto"))
                        stFran += Ultis.mCDec(rsVendas("St"))
                        ipiFran += Ultis.mCDec(rsVendas("Ipi"))
                        freteFran += Ultis.mCDec(rsVendas("Frete"))
                        icmsFran += Ultis.mCDec(rsVendas("Icms"))
                    End If
                Loop
                rsVendas.Close()
            End Using


            ' dtgResumo must already have at least four rows; this method only fills them.
            dtgResumo.Item("tipo", 0).Value = "MULTIMARCAS:"
            dtgResumo.Item("tipo", 1).Value = "FRANQUIAS:"
            dtgResumo.Item("tipo", 2).Value = "EXPORTAÇÃO:"
            dtgResumo.Item("tipo", 3).Value = "TOTAL:"

            ' Variable names and labels differ: the Franquia sums go to MULTIMARCAS, Empresa to
            ' FRANQUIAS, EmpresaAdicional to EXPORTAÇÃO.
            dtgResumo.Item("faturado", 0).Value = faturadoFranquia
            dtgResumo.Item("faturado", 1).Value = faturadoEmpresa
            dtgResumo.Item("faturado", 2).Value = faturadoEmpresaAdicional
            dtgResumo.Item("faturado", 3).Value = faturadoFranquia + faturadoEmpresa + faturadoEmpresaAdicional

            dtgResumo.Item("qtdeFat", 0).Value = qtdeFranquia
            dtgResumo.Item("qtdeFat", 1).Value = qtdeEmpresa
            dtgResumo.Item("qtdeFat", 2).Value = qtdeEmpresaAdicional
            dtgResumo.Item("qtdeFat", 3).Value = qtdeFranquia + qtdeEmpresa + qtdeEmpresaAdicional

            dtgResumo.Item("base", 0).Value = baseFranquia
            dtgResumo.Item("base", 1).Value = baseEmpresa
            dtgResumo.Item("base", 2).Value = baseEmpresaAdicional
            dtgResumo.Item("base", 3).Value = baseFranquia + baseEmpresa + baseEmpresaAdicional

            dtgResumo.Item("royaltiesFat", 0).Value = royaltiesFranquia
            dtgResumo.Item("royaltiesFat", 1).Value = royaltiesEmpresa
            dtgResumo.Item("royaltiesFat", 2).Value = royaltiesEmpresaAdicional
            dtgResumo.Item("royaltiesFat", 3).Value = royaltiesFranquia + royaltiesEmpresa + royaltiesEmpresaAdicional

            ' royaltiesCob and the marketing columns use += and keep whatever the cells already
            ' held. The other columns are overwritten.
            dtgResumo.Item("royaltiesCob", 0).Value += royaltiesAdcFranquia
            dtgResumo.Item("royaltiesCob", 1).Value += royaltiesAdcEmpresa
            dtgResumo.Item("royaltiesCob", 2).Value += royaltiesAdcEmpresaAdicional
            dtgResumo.Item("royaltiesCob", 3).Value += royaltiesAdcFranquia + royaltiesAdcEmpresa + royaltiesAdcEmpresaAdicional

            ' The balance must be computed after royaltiesCob is updated above. royaltiesDev is
            ' read as it stands in the grid and is not set here.
            dtgResumo.Item("royaltiesSaldo", 0).Value = Ultis.mCDec(dtgResumo.Item("royaltiesFat", 0).Value) - Ultis.mCDec(dtgResumo.Item("royaltiesDev", 0).Value) + Ultis.mCDec(dtgResumo.Item("royaltiesCob", 0).Value)
            dtgResumo.Item("royaltiesSaldo", 1).Value = Ultis.mCDec(dtgResumo.Item("royaltiesFat", 1).Value) - Ultis.mCDec(dtgResumo.Item("royaltiesDev", 1).Value) + Ultis.mCDec(dtgResumo.Item("royaltiesCob", 1).Value)
            dtgResumo.Item("royaltiesSaldo", 2).Value = Ultis.mCDec(dtgResumo.Item("royaltiesFat", 2).Value) - Ultis.mCDec(dtgResumo.Item("royaltiesDev", 2).Value) + Ultis.mCDec(dtgResumo.Item("royaltiesCob", 2).Value)
            dtgResumo.Item("royaltiesSaldo", 3).Value = Ultis.mCDec(dtgResumo.Item("royaltiesFat", 3).Value) - Ultis.mCDec(dtgResumo.Item("royaltiesDev", 3).Value) + Ultis.mCDec(dtgResumo.Item("royaltiesCob", 3).Value)

            dtgResumo.Item("cValorMarketing", 0).Value += marketingFran
            dtgResumo.Item("cValorMarketing", 1).Value += marketingEmp
            dtgResumo.Item("cValorMarketing", 2).Value += marketingEmpAdicional
            dtgResumo.Item("cValorMarketing", 3).Value += marketingFran + marketingEmp + marketingEmpAdicional

            dtgResumo.Item("cMktTrade", 0).Value += MktTradeFran
            dtgResumo.Item("cMktTrade", 1).Value += MktTradeEmp
            dtgResumo.Item("cMktTrade", 2).Value += MktTradeEmpAdicional
            dtgResumo.Item("cMktTrade", 3).Value += MktTradeFran + MktTradeEmp + MktTradeEmpAdicional

            dtgResumo.Item("cMktMidia", 0).Value += MktMidiaFran
            dtgResumo.Item("cMktMidia", 1).Value += MktMidiaEmp
            dtgResumo.Item("cMktMidia", 2).Value += MktMidiaEmpAdicional
            dtgResumo.Item("cMktMidia", 3).Value += MktMidiaFran + MktMidiaEmp + MktMidiaEmpAdicional


            dtgResumo.Item("cMktFranquia", 0).Value += MktFranquiaFran
            dtgResumo.Item("cMktFranquia", 1).Value += MktFranquiaEmp
            dtgResumo.Item("cMktFranquia", 2).Value += MktFranquiaEmpAdicional
            dtgResumo.Item("cMktFranquia", 3).Value += MktFranquiaFran + MktFranquiaEmp + MktFranquiaEmpAdicional

            ' The percentage is royalties over base, rounded to 2 places; e.g. 1,250 over 25,000
            ' gives 5. A zero or negative base leaves the previous value untouched rather than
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

            dtgResumo.Item("desconto", 0).Value = descontoFran
            dtgResumo.Item("desconto", 1).Value = descontoEmp
            dtgResumo.Item("desconto", 2).Value = descontoEmpAdicional
            dtgResumo.Item("desconto", 3).Value = descontoFran + descontoEmp + descontoEmpAdicional

            dtgResumo.Item("cofins", 0).Value = cofinsFran
            dtgResumo.Item("cofins", 1).Value = cofinsEmp
            dtgResumo.Item("cofins", 2).Value = cofinsEmpAdicional
            dtgResumo.Item("cofins", 3).Value = cofinsFran + cofinsEmp + cofinsEmpAdicional

            dtgResumo.Item("icms", 0).Value = icmsFran
            dtgResumo.Item("icms", 1).Value = icmsEmp
            dtgResumo.Item("icms", 2).Value = icmsEmpAdicional
            dtgResumo.Item("icms", 3).Value = icmsFran + icmsEmp + icmsEmpAdicional

            dtgResumo.Item("st", 0).Value = stFran
            dtgResumo.Item("st", 1).Value = stEmp
            dtgResumo.Item("st", 2).Value = stEmpAdicional
            dtgResumo.Item("st", 3).Value = stFran + stEmp + stEmpAdicional

            dtgResumo.Item("ipi", 0).Value = ipiFran
            dtgResumo.Item("ipi", 1).Value = ipiEmp
            dtgResumo.Item("ipi", 2).Value = ipiEmpAdicional
            dtgResumo.Item("ipi", 3).Value = ipiFran + ipiEmp + ipiEmpAdicional

            dtgResumo.Item("pis", 0).Value = pisFran
            dtgResumo.Item("pis", 1).Value = pisEmp
            dtgResumo.Item("pis", 2).Value = pisEmpAdicional
            dtgResumo.Item("pis", 3).Value = pisFran + pisEmp + pisEmpAdicional

            dtgResumo.Item("frete", 0).Value = freteFran
            dtgResumo.Item("frete", 1).Value = freteEmp
            dtgResumo.Item("frete", 2).Value = freteEmpAdicional
            dtgResumo.Item("frete", 3).Value = freteFran + freteEmp + freteEmpAdicional

            dtgResumo.Item("frete", 3).Value = freteFran + freteEmp + freteEmpAdicional
            ' The base total is not affected by client credit, unlike the royalty totals.
            baseFaturamento = baseEmpresa + baseFranquia + baseEmpresaAdicional
        End Using
    End Sub

#End Region



End Class
