' Loads one licensee's closing settings and the month's royalty, marketing, piracy and return
' figures from PostgreSQL into form fields and grids, for the month held in dataMes. getCfgMkt,
' getCfgBonificacaoBrinde and verificaPrevia only set shared fields. carregaPreviaFechamento and
' montaGridRegrasVendas read those fields later, so the loaders have to run first for their values
' to take effect. carregaPreviaFechamento drives the rest: it reads tax flags and calls the grid
' builders and carregaAntecipacao. It then combines row 3 of dtgResumo with the financial
' adjustments into the marketing, piracy and royalties totals. Each query opens its own connection
' and builds its SQL by concatenating idLicenciado and dates.
Imports Newtonsoft.Json
Imports Npgsql

Partial Public Class frmFechamentoLicenciado
    Inherits Form

    ''' <summary>
    ''' Sets the marketing values only when dataMes falls between firstDayOfMonth of the configured
    ''' start and lastDayOfMonth of the configured end, and sets the piracy values the same way. A
    ''' missing date or a month outside the period leaves the existing field values as they were,
    ''' because nothing is reset here.
    ''' </summary>
    Public Sub getCfgMkt()
        Using db As NpgsqlConnection = ConexaoDB.GetConnection("")
            db.Open()
            strSQL = "SELECT " &
                "sim_verbapublicidade, " &
                "perc_marketing, " &
                "perc_midia , " &
                "perc_trade, " &
                "perc_franquias , " &
                "perc_institucional, " &
                "sim_verba_pirataria, " &
                "perc_pirataria, " &
                "emite_nota_mkt_institucional, " &
                "data_inicial_marketing, " &
                "data_final_marketing, " &
                "data_inicial_pirataria, " &
                "data_final_pirataria " &
                "FROM licensed WHERE id=" & idLicenciado
            Using reader As IDataReader = getReader(db, strSQL)
                While reader.Read
                    If Not IsDBNull(reader!data_inicial_marketing) Then
                        If Not IsDBNull(reader!data_final_marketing) Then
                            If dataMes >= firstDayOfMonth(reader!data_inicial_marketing) And dataMes <= lastDayOfMonth(reader!data_final_marketing) Then
                                ' Concatenating with "" turns a database null into an empty
                                ' string, so a null column counts as not emitting the note. The
                                ' flag is only ever switched on here, never back off.
                                If (reader!emite_nota_mkt_institucional & "") = "True" Then
                                    emiteNotaMktInstitucional = True
                                End If
                                verbaMarketing = mCDec(reader!sim_verbapublicidade)
                                percMarketing = mCDec(reader!perc_marketing)
                                percMktInstitucional = mCDec(reader!perc_institucional)
                                percMktTrade = mCDec(reader!perc_trade)
                                percMktMidia = mCDec(reader!perc_midia)
                                percMktFranquia = mCDec(reader!perc_franquias)
                            End If
                        End If
                    End If
                    If Not IsDBNull(reader!data_inicial_pirataria) Then
                        If Not IsDBNull(reader!data_final_pirataria) Then
                            If dataMes >= firstDayOfMonth(reader!data_inicial_pirataria) And dataMes <= lastDayOfMonth(reader!data_final_pirataria) Then
                                verbaPirataria = mCDec(reader!sim_verba_pirataria)
                                percPirataria = mCDec(reader!perc_pirataria)
                            End If
                        End If
                    End If
                End While
                reader.Close()
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Both flags are cleared before the query, so a missing licensee row or null columns leave
    ''' them False.
    ''' </summary>
    Public Sub getCfgBonificacaoBrinde()
        Using db As NpgsqlConnection = ConexaoDB.GetConnection("")
            db.Open()
            cobraBrinde = False
            controlaBrinde = False
            strSQL = "SELECT " &
                "cobrabrinde, " &
                "controlabrinde " &
                "FROM licensed WHERE id=" & idLicenciado
            Using reader As IDataReader = getReader(db, strSQL)
                While reader.Read
                    If Not IsDBNull(reader!cobrabrinde) Then
                        ' The column is compared with the text "True", so any other stored value
                        ' keeps the flag off.
                        If reader!cobrabrinde = "True" Then
                            cobraBrinde = True
                        End If
                    End If
                    If Not IsDBNull(reader!controlabrinde) Then

                        If reader!controlabrinde = "True" Then
                            controlaBrinde = True
                        End If
                    End If
                End While
                reader.Close()
            End Using

        End Using
    End Sub
    ''' <summary>
    ''' Counts the preview rows saved for this licensee and month. possuiPrevia is only switched on
    ''' here, never cleared. montaGridRegrasVendas uses it to choose between the saved invoice list
    ''' and the date-range filter.
    ''' </summary>
    Public Sub verificaPrevia()
        Using db As NpgsqlConnection = ConexaoDB.GetConnection("")
            db.Open()
            strSQL = "SELECT COUNT(licensed_id) " &
                "FROM fechamento_previa " &
                " WHERE licensed_id=" & idLicenciado & " AND mes_previa=" & cDateSQL(dataMes)
            Using reader As IDataReader = getReader(db, strSQL)
                Dim total As Integer = 0
                While reader.Read
                    total = mCInt(reader(0))
                    If total > 0 Then
                        possuiPrevia = True
                    End If
                End While
                reader.Close()
            End Using
        End Using
    End Sub
    Public Sub filtracelula()
        ' Uses the grid's current cell and does nothing without one.
        If dtgVendas.CurrentCell Is Nothing Then Exit Sub
        FiltraValorCelula(dtgVendas, dtgVendas.CurrentCell.Value, dtgVendas.CurrentCell.ColumnIndex)

    End Sub
    ''' <summary>
    ''' Filters dtgVendas on text typed for the current cell's column. The method does nothing when
    ''' no cell is selected.
    ''' </summary>
    Public Sub digitarTexto()
        If dtgVendas.CurrentCell Is Nothing Then Exit Sub
        FiltraValorDigitado(dtgVendas, dtgVendas.CurrentCell.ColumnIndex)

    End Sub
    ''' <summary>
    ''' Removes every filter from dtgVendas.
    ''' </summary>
    Public Sub exibirtudo()
        mostrarTudo(dtgVendas)
    End Sub
    ''' <summary>
    ''' Same as filtracelula, applied to the returns grid.
    ''' </summary>
    Public Sub filtracelulaDev()
        If dtgDevolucao.CurrentCell Is Nothing Then Exit Sub
        FiltraValorCelula(dtgDevolucao, dtgDevolucao.CurrentCell.Value, dtgDevolucao.CurrentCell.ColumnIndex)
    End Sub
    Public Sub digitarTextoDev()
        If dtgDevolucao.CurrentCell Is Nothing Then Exit Sub
        FiltraValorDigitado(dtgDevolucao, dtgDevolucao.CurrentCell.ColumnIndex)
    End Sub
    Public Sub exibirtudoDev()

        mostrarTudo(dtgDevolucao)
    End Sub
    ''' <summary>
    ''' Adds each customer's non-zero balance to dicSaldoCliente, keyed by inscription. The
    ''' dictionary is not cleared first, so entries from earlier calls stay.
    ''' </summary>
    Public Sub carregaCreditos()
        Using db As NpgsqlConnection = ConexaoDB.GetConnection("")
            db.Open()
            strSQL = "SELECT saldo, inscription" & vbNewLine &
                " FROM fechamento_saldo s" & vbNewLine &
                " WHERE licensed_id=" & idLicenciado & vbNewLine &
                " AND saldo<>0" & vbNewLine
            Using reader As IDataReader = getReader(db, strSQL)
                While reader.Read
                    dicSaldoCliente.Add(reader!inscription, mCDec(reader!saldo))
                End While
                reader.Close()
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Reads the default royalty percentage, the return and exchange days, and the tax-deduction
    ''' flags. It then rebuilds the rule, adjustment, return and sales grids and computes the
    ''' summary totals shown in dtgResumo, dtgRegraVenda, dtgRegraDev and lblTotal.
    ''' </summary>
    Public Sub carregaPreviaFechamento()
        Using db As NpgsqlConnection = ConexaoDB.GetConnection("")
            db.Open()
            strSQL = "SELECT " &
                "sim_royalties, " &
                "sim_diasdevolucao, " &
                "sim_diastroca, " &
                "sim_descontaipi, sim_descontaicms, sim_descontast, sim_descontapis, sim_descontacofins, sim_descontadesconto, sim_descontafrete " &
                "FROM licensed WHERE id=" & idLicenciado
            Using reader As IDataReader = getReader(db, strSQL)
                While reader.Read
                    ' The numbers go into text boxes because later steps read them back:
                    ' txtDiasDevolucao decides whether returns are loaded, and txtRoyaltiesPadrao
                    ' fills the default rule row.
                    txtRoyaltiesPadrao.Text = mCDec(reader!sim_royalties)
                    txtDiasDevolucao.Text = mCDec(reader!sim_diasdevolucao)
                    txtDiasTroca.Text = mCDec(reader!sim_diastroca)
                    'Os impostos cadastrados no licenciado são os impostos a serem descontados
                    If Not IsDBNull(reader!sim_descontaicms) Then
                        If reader!sim_descontaicms = True Then
                            exibeicms = True
                        End If
                    End If
                    If Not IsDBNull(reader!sim_descontacofins) Then
                        If reader!sim_descontacofins = True Then
                            exibeCofins = True
                        End If
                    End If
                    If Not IsDBNull(reader!sim_descontast) Then
                        If reader!sim_descontast = True Then
                            exibeSt = True
                        End If
                    End If
                    If Not IsDBNull(reader!sim_descontapis) Then
                        If reader!sim_descontapis = True Then
                            exibePis = True
                        End If
                    End If
                    If Not IsDBNull(reader!sim_descontaipi) Then
                        If reader!sim_descontaipi = True Then
                            exibeIpi = True
                        End If
                    End If
                    If Not IsDBNull(reader!sim_descontafrete) Then
                        If reader!sim_descontafrete = True Then
                            exibeFrete = True
                        End If
                    End If
                    If Not IsDBNull(reader!sim_descontadesconto) Then
                        If reader!sim_descontadesconto = True Then
                            exibeDesconto = True
                        End If
                    End If
                End While
                reader.Close()
            End Using
        End Using
        ' These counters start at zero before the grids are built; at the end they fill the three
        ' rows of dtgRegraDev.
        debitado = 0
        creditado = 0
        foraDoPrazo = 0
        ' Order matters. montaGridRegrasVendas fills dicRegraRoy, which the loop further down
        ' reads, and carregaAntecipacao sets totalAntecipado, which is subtracted from royalties.
        montaGridRegrasVendas()
        montaGridAjustes()
        carregaAntecipacao()
        ' Each tax column is shown only when the licensee deducts that tax. The flags are only set
        ' to True in this method, so one shown stays shown on later calls.
        dtgResumo.Columns("cofins").Visible = exibeCofins
        dtgResumo.Columns("icms").Visible = exibeicms
        dtgResumo.Columns("st").Visible = exibeSt
        dtgResumo.Columns("desconto").Visible = exibeDesconto
        dtgResumo.Columns("ipi").Visible = exibeIpi
        dtgResumo.Columns("pis").Visible = exibePis
        dtgResumo.Columns("frete").Visible = exibeFrete
        dtgResumo.AllowUserToAddRows = False
        ' The summary always has exactly four rows. The totals below all read or write row index
        ' 3.
        dtgResumo.Rows.Clear()
        dtgResumo.Rows.Add()
        dtgResumo.Rows.Add()
        dtgResumo.Rows.Add()
        dtgResumo.Rows.Add()


        ' The returns grid is only built when the licensee has a positive return period, for
        ' example 30 days.
        If mCDec(txtDiasDevolucao.Text) > 0 Then
            montaGridDevolucao()
        End If
        montaGridVendas()


        Dim totalMkt As Double = 0
        Dim totalMktAcrescimo As Double = 0
        Dim valorMktCalculado As Double = 0
        ' The marketing value is the row-3 amount plus the marketing surcharge minus the marketing
        ' discount from the first adjustment row, for example 1000 + 50 - 20 = 1030. Tag is
        ' cleared first so no value from a previous run survives.
        totalMkt = mCDec(dtgResumo("cValorMarketing", 3).Value)
        dtgResumo("cValorMarketing", 3).Tag = 0
        valorMktCalculado = totalMkt + mCDec(dtgAjusteFinanceiro(cMktAcrescimoValor.Index, 0).Value) - mCDec(dtgAjusteFinanceiro(cMktDescValor.Index, 0).Value)
        ' A result of exactly zero leaves the original row-3 amount in the cell instead of
        ' overwriting it.
        If valorMktCalculado = 0.0 Then
            'não faz nada
        Else
            dtgResumo("cValorMarketing", 3).Value = valorMktCalculado
        End If
        ' When the licensee does not emit the institutional marketing note, the computed amount is
        ' kept in Tag and every visible marketing cell in the four rows is set to zero.
        If emiteNotaMktInstitucional = False Then
            dtgResumo("cValorMarketing", 3).Tag = dtgResumo("cValorMarketing", 3).Value
            dtgResumo("cValorMarketing", 3).Value = 0
            dtgResumo("cValorMarketing", 0).Value = 0
            dtgResumo("cValorMarketing", 1).Value = 0
            dtgResumo("cValorMarketing", 2).Value = 0
        End If

        ' VERIFICA SE O LICENCIADO COBRA PIRATARIA
        Dim totalPirataria = verbaPirataria
        ' A piracy percentage overrides the fixed budget and applies to net sales: with
        ' baseFaturamento 10000, baseDevolucao 2000 and 1.5 percent, the total is 8000 * 1.5 / 100
        ' = 120.
        If percPirataria > 0 Then
            totalPirataria = (baseFaturamento - baseDevolucao) * percPirataria / 100
        End If
        ' Only a positive piracy total is written, so zero or negative results leave the cell as
        ' built.
        If totalPirataria > 0 Then
            dtgResumo("cValorPirataria", 3).Value = totalPirataria
        End If
        Dim totalRoyalties As Double = 0
        ' Royalties due are the row-3 balance plus the financial surcharge, minus the financial
        ' discount and the month's advances: 5000 + 100 - 50 - 800 = 4250, which ends up in
        ' lblTotal.
        totalRoyalties = mCDec(dtgResumo("royaltiesSaldo", 3).Value)
        totalRoyalties += mCDec(dtgAjusteFinanceiro("acrescimoFinanceiro", 0).Value)
        totalRoyalties -= mCDec(dtgAjusteFinanceiro("descontoFinanceiro", 0).Value)
        totalRoyalties -= totalAntecipado

        ' For each rule key in dicRegraRoy, the value is written into valorVenda of every
        ' dtgRegraVenda row whose regra text equals that key.
        For Each valor In dicRegraRoy
            For i = 0 To dtgRegraVenda.RowCount - 1
                If valor.Key = dtgRegraVenda("regra", i).Value Then
                    dtgRegraVenda("valorVenda", i).Value = valor.Value
                End If
            Next
        Next
        Dim valorNaoPadrao As Double = 0

        ' The rule values are summed so the default row can show what is left of the royalty base.
        If dtgRegraVenda.RowCount > 0 Then
            For i = 0 To dtgRegraVenda.RowCount - 1
                valorNaoPadrao += mCDec(dtgRegraVenda("valorVenda", i).Value)
            Next
        End If
        ' With no rule rows, valorNaoPadrao is still zero, so the single default row shows the
        ' whole royaltiesFat amount from row 3 together with the default percentage.
        If dtgRegraVenda.RowCount = 0 Then
            dtgRegraVenda.Rows.Add()
            dtgRegraVenda("regra", dtgRegraVenda.RowCount - 1).Value = "REGRA PADRÃO:"
            dtgRegraVenda("percentual", dtgRegraVenda.RowCount - 1).Value = txtRoyaltiesPadrao.Text
            dtgRegraVenda("valorVenda", dtgRegraVenda.RowCount - 1).Value = mCDec(dtgResumo("royaltiesFat", 3).Value) - valorNaoPadrao
            dtgRegraVenda("valorVenda", dtgRegraVenda.RowCount - 1).Style.Format = "N2"
        End If


        ' Three fixed rows, in the order out-of-term returns, credited customer balance and
        ' debited customer balance.
        dtgRegraDev.Rows.Clear()
        dtgRegraDev.AllowUserToAddRows = False
        dtgRegraDev.Rows.Add()
        dtgRegraDev.Rows.Add()
        dtgRegraDev.Rows.Add()
        dtgRegraDev("regraDevolucao", 0).Value = "DEVOLUÇÃO FORA DO PRAZO:"
        dtgRegraDev("regraDevolucao", 1).Value = "CREDITADO SALDO CLIENTES:"
        dtgRegraDev("regraDevolucao", 2).Value = "DEBITADO SALDO CLIENTES:"

        dtgRegraDev("valorRoyalties", 0).Value = foraDoPrazo
        dtgRegraDev("valorRoyalties", 1).Value = creditado
        dtgRegraDev("valorRoyalties", 2).Value = debitado


        lblTotal.Text = Format(totalRoyalties, "N2")
    End Sub
    ''' <summary>
    ''' Reads the annual turnover and royalty minimums for the licensee, year and month of
    ''' application. Each minimum is the annual figure times its percentage, for example 120000 * 10
    ''' / 100 = 12000. A message box warns when baseFaturamento, or row-3 royalty balance, is below
    ''' that minimum. When several rows match, the last row read wins.
    ''' </summary>
    Public Sub verificaMinimoGarantido()
        Dim totalFaturamento As Double = 0
        Dim totalRoyalties As Double = 0
        Dim minimoGarantidoFaturamento As Double = 0
        Dim minimoGarantidoRoyalties As Double = 0
        strSQL = "SELECT faturamento_anual, " &
            "royalties_anual " &
            "FROM licensed_minimo_garantido " &
            "WHERE licensed_id=" & idLicenciado & " AND " &
            "ano=" & dataMes.Year & " AND " &
            "mes_aplicacao=" & dataMes.Month
        Using db As NpgsqlConnection = ConexaoDB.GetConnection("")
            db.Open()
            Using reader As IDataReader = getReader(db, strSQL)
                While reader.Read
                    totalFaturamento = mCDec(reader!faturamento_anual)
                    totalRoyalties = mCDec(reader!royalties_anual)
                End While
                reader.Close()
            End Using
            ' The percentages are only read when at least one annual figure is positive. A zero
            ' percentage leaves that minimum at zero, and then no warning is shown.
            If totalFaturamento > 0 Or totalRoyalties > 0 Then
                strSQL = "SELECT percentual_faturamento, percentual_royalties" & vbNewLine &
                    " FROM licensed_minimo_garantido" & vbNewLine &
                    "  WHERE licensed_id=" & idLicenciado & vbNewLine &
                    " And ano = " & dataMes.Year & vbNewLine &
                    " And mes_aplicacao = " & dataMes.Month & vbNewLine
                Using reader As IDataReader = getReader(db, strSQL)
                    While reader.Read
                        If mCDec(reader!percentual_faturamento) > 0 Then
                            minimoGarantidoFaturamento = totalFaturamento * (mCDec(reader!percentual_faturamento) / 100)

                        End If
                        If mCDec(reader!percentual_royalties) > 0 Then
                            minimoGarantidoRoyalties = totalRoyalties * (mCDec(reader!percentual_royalties) / 100)
                        End If
                    End While
                    reader.Close()
                End Using
            End If

            If minimoGarantidoFaturamento > 0 Then
                If minimoGarantidoFaturamento > baseFaturamento Then
                    MsgBox("O licenciado possui um mínimo garantido de faturamento de R$ " & Format(minimoGarantidoFaturamento, "N2") & " que não foi atingido neste mês")
                End If
            End If
            If minimoGarantidoRoyalties > 0 Then
                If minimoGarantidoRoyalties > mCDec(dtgResumo("royaltiesSaldo", 3).Value) Then
                    MsgBox("O licenciado possui um mínimo garantido de royalties de R$ " & Format(minimoGarantidoRoyalties, "N2") & " que não foi atingido neste mês")
                End If
            End If
        End Using
    End Sub
    ''' <summary>
    ''' Overwrites totalAntecipado with the summed advances recorded for this licensee and closing
    ''' month. carregaPreviaFechamento subtracts this from royalties.
    ''' </summary>
    Public Sub carregaAntecipacao()
        strSQL = "SELECT SUM(valor) FROM " &
            "fechamento_antecipacao WHERE licensed_id=" & idLicenciado & " And " &
            "mes_fechamento=" & cDateSQL(dataMes)
        Using db As NpgsqlConnection = ConexaoDB.GetConnection("")
            db.Open()
            Using reader As IDataReader = getReader(db, strSQL)
                While reader.Read
                    totalAntecipado = mCDec(reader(0))
                End While
                reader.Close()
            End Using
        End Using


    End Sub
    ''' <summary>
    ''' Rebuilds dtgRegraVenda with one row per combination of item royalty percentage, royalty rule
    ''' and licensee default percentage. Each row has summed base and royalties. The method also
    ''' registers each rule in dicRegraRoy at zero.
    ''' </summary>
    Public Sub montaGridRegrasVendas()

        dtgRegraVenda.Rows.Clear()
        dtgRegraVenda.AllowUserToAddRows = False
        dtgRegraVenda.AllowUserToResizeRows = False
        dicRegraRoy.Clear()

        Using db As NpgsqlConnection = ConexaoDB.GetConnection("")
            db.Open()
            strSQL = "select i.sim_perc_royalties , i.sim_regra_royalties, SUM(i.sim_valor_base) As Valor_Base, SUM(i.sim_royalties) As Royalties,l.sim_royalties As perc_padrao" & vbNewLine
            strSQL &= " FROM invoice inv " & vbNewLine
            strSQL &= " LEFT JOIN invoice_item i " & vbNewLine
            strSQL &= " ON inv.id=i.invoice_id " & vbNewLine
            strSQL &= "LEFT JOIN sim_cfop cfop" & vbNewLine
            strSQL &= "ON i.sim_cfop_id=cfop.id" & vbNewLine
            strSQL &= "LEFT JOIN sim_tipo_nota tip" & vbNewLine
            strSQL &= "ON i.type_id=tip.id" & vbNewLine
            strSQL &= "LEFT JOIN licensed l" & vbNewLine
            strSQL &= "ON inv.licensed_id=l.id" & vbNewLine
            ' With a saved preview, exactly the sales invoices listed for that preview are used.
            ' Otherwise the query takes this licensee's invoices dated from one month before
            ' dataMes up to the last day of its month that are not cancelled and not yet closed.
            ' Those invoices must also have a CFOP code of 5000 or more, an outgoing type that
            ' charges royalties, and a rule.
            If possuiPrevia Then
                strSQL &= " WHERE inv.id IN (SELECT invoice_id FROM fechamento_previa_notas WHERE licensed_id=" & idLicenciado & " And mes_previa=" & cDateSQL(dataMes) & " And tipo='V')" & vbNewLine
            Else
                strSQL &= " WHERE inv.licensed_id = " & idLicenciado & vbNewLine
                strSQL &= " AND date_trunc('day', inv.date)>=" & cDateSQL(dataMes.AddMonths(-1)) & vbNewLine
                strSQL &= " AND date_trunc('day', inv.date)<=" & cDateSQL(lastDayOfMonth(dataMes)) & vbNewLine
                strSQL &= " AND cfop.sim_codigo>=5000" & vbNewLine
                ' In PostgreSQL a null concatenated with '' stays null, so this condition drops
                ' items whose rule is null as well as items whose rule is empty.
                strSQL &= " AND i.sim_regra_royalties||''<>''" & vbNewLine
                strSQL &= "AND inv.cancelled='f'" & vbNewLine
                strSQL &= "And inv.fechamento_id Is NULL" & vbNewLine
                strSQL &= "AND cfop.sim_codigo>=5000" & vbNewLine
                strSQL &= "AND tip.sim_tipo_movimento='SAIDA'" & vbNewLine
                strSQL &= "AND tip.sim_cobra_royalties='t'" & vbNewLine
            End If
            strSQL &= " GROUP BY i.sim_perc_royalties, i.sim_regra_royalties, l.sim_royalties" & vbNewLine

            Using reader As IDataReader = getReader(db, strSQL)
                While reader.Read
                    Dim regra As String
                    ' The dictionary key is the rule name, or the percentage followed by "%" when
                    ' the item has no rule.
                    regra = reader!sim_regra_royalties & ""
                    If regra = "" Then
                        regra = reader!sim_perc_royalties & "%"
                    End If
                    dtgRegraVenda.Rows.Add()
                    ' The grid shows "PADRÃO" for items without a rule, while the dictionary uses
                    ' the percentage key built above.
                    dtgRegraVenda("regra", dtgRegraVenda.RowCount - 1).Value = IIf(("" & reader!sim_regra_royalties = ""), "PADRÃO", "" & reader!sim_regra_royalties)
                    ' The stored percentage has its dot replaced by a comma before mCDec converts
                    ' it. The next lines reformat it with two decimals.
                    dtgRegraVenda("percentual", dtgRegraVenda.RowCount - 1).Value = mCDec(Replace(reader!sim_perc_royalties, ".", ","))
                    dtgRegraVenda("percentual", dtgRegraVenda.RowCount - 1).Value = mCDec(Replace(reader!sim_perc_royalties, ".", ","))
                    dtgRegraVenda("percentual", dtgRegraVenda.RowCount - 1).Value = Format(dtgRegraVenda("percentual", dtgRegraVenda.RowCount - 1).Value, "N2")
                    dtgRegraVenda("valorVenda", dtgRegraVenda.RowCount - 1).Value = mCDec(reader!Royalties)
                    dtgRegraVenda("valorVenda", dtgRegraVenda.RowCount - 1).Style.Format = "N2"

                    ' The exempted amount is what the default rate would charge minus the
                    ' royalties actually charged: a base of 10000 at a default of 8 percent gives
                    ' 800, and with 500 charged, 300 is shown.
                    dtgRegraVenda("cIsentado", dtgRegraVenda.RowCount - 1).Value = (mCDec(reader!Valor_Base) * mCDec(reader!perc_padrao) / 100) - mCDec(reader!Royalties)
                    dtgRegraVenda("cIsentado", dtgRegraVenda.RowCount - 1).Style.Format = "N2"
                    ' The rule is registered with zero. carregaPreviaFechamento later copies each
                    ' key's value into the grid rows whose regra matches it.
                    dicRegraRoy(regra) = 0
                End While
                reader.Close()
            End Using
        End Using
    End Sub
End Class
