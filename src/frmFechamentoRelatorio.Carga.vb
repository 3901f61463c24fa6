Imports Npgsql

''' <summary>
''' frmFechamentoRelatorio's reading of a stored closing (fechamento_licenciado of idLicenciado in
''' dataMes, with its sale and return notes) and its grid and button handlers. The summary rows
''' split the notes by client classification as frmFechamentoLicenciado does (6 FRANQUIAS,
''' 47 EXPORTAÇÃO, the rest MULTIMARCAS); returns out of the deadline stay out of the totals. The
''' total of royalties is the closing's balance plus the month's financial adjustments, less its
''' advances.
''' </summary>
Partial Public Class frmFechamentoRelatorio

    ''' <summary>
    ''' With AllowUserToAddRows off, no blank new-row exists, so dtgResumo's fixed indexes 0 to 3
    ''' and the rows handed to the spreadsheet are data rows only.
    ''' </summary>
    Private Sub frmFechamentoRelatorio_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dtgResumo.AllowUserToAddRows = False
        dtgVendas.AllowUserToAddRows = False
        dtgDevolucao.AllowUserToAddRows = False
        dtgRegraVenda.AllowUserToAddRows = False
        dtgRegraDev.AllowUserToAddRows = False
        dtgAjusteFinanceiro.AllowUserToAddRows = False
        carregaFechamento()
    End Sub

    ''' <summary>
    ''' Rebuilds every grid from scratch. It reads the closing header, sums sales and returns into
    ''' the summary rows, fills the note lists and per-rule rows, then the adjustments and advances
    ''' that make up lblTotal.
    ''' </summary>
    Public Sub carregaFechamento()
        ' Both stay 0 when no closing row is found, which leaves the default-rule gap and the
        ' total without a closing balance.
        Dim saldoRoyalties As Double = 0
        Dim percPadrao As Double = 0
        dtgResumo.Rows.Clear()
        dtgVendas.Rows.Clear()
        dtgDevolucao.Rows.Clear()
        dtgRegraVenda.Rows.Clear()
        dtgRegraDev.Rows.Clear()
        dtgAjusteFinanceiro.Rows.Clear()
        ' Four fixed rows; the CASE used below returns only 0, 1 or 2, which become these row
        ' indexes, and row 3 receives the totals.
        For i = 0 To 3
            dtgResumo.Rows.Add()
        Next
        dtgResumo("tipo", 0).Value = "MULTIMARCAS:"
        dtgResumo("tipo", 1).Value = "FRANQUIAS:"
        dtgResumo("tipo", 2).Value = "EXPORTAÇÃO:"
        dtgResumo("tipo", 3).Value = "TOTAL:"
        ' Three fixed rows, filled by position from the closing's foradoprazo, creditado and
        ' debitado columns.
        dtgRegraDev.Rows.Add("DEVOLUÇÃO FORA DO PRAZO:", 0)
        dtgRegraDev.Rows.Add("CREDITADO SALDO CLIENTES:", 0)
        dtgRegraDev.Rows.Add("DEBITADO SALDO CLIENTES:", 0)

        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            ' comando binds @fech from idFechamento when the command is created, so the commands
            ' created after this read carry the id read here. When no row is found idFechamento is
            ' not reassigned and keeps the value it already held.
            Using cmd = comando(conn, "SELECT * FROM fechamento_licenciado WHERE licensed_id=@lic AND mes_fechamento=@mes"), dr = cmd.ExecuteReader()
                If dr.Read() Then
                    idFechamento = mCInt(dr("id"))
                    txtNotaFiscal.Text = dr("nota_fiscal") & ""
                    percPadrao = mCDec(dr("perc_royalties_padrao"))
                    txtRoyaltiesPadrao.Text = percPadrao
                    txtDiasTroca.Text = mCDec(dr("diastroca"))
                    txtDiasDevolucao.Text = mCDec(dr("diasdevolucao"))
                    dtgRegraDev("valorRoyalties", 0).Value = mCDec(dr("foradoprazo"))
                    dtgRegraDev("valorRoyalties", 1).Value = mCDec(dr("creditado"))
                    dtgRegraDev("valorRoyalties", 2).Value = mCDec(dr("debitado"))
                    valorPirataria = mCDec(dr("valor_pirataria"))
                    valorMktInstitucional = mCDec(dr("valor_marketing"))
                    saldoRoyalties = mCDec(dr("royalties_saldo"))
                End If
            End Using

            Dim sqlLinha As String = "CASE WHEN classification_id=6 THEN 1 WHEN classification_id=47 THEN 2 ELSE 0 END"
            Using cmd = comando(conn, "SELECT " & sqlLinha & " AS linha, SUM(valor_faturado) AS fat, SUM(qtde) AS qtde, SUM(base) AS base, SUM(royalties_cobrado) AS roy, SUM(sim_royalties_adc) AS adc," &
                                      " SUM(desconto) AS desconto, SUM(cofins) AS cofins, SUM(icms) AS icms, SUM(st) AS st, SUM(ipi) AS ipi, SUM(pis) AS pis, SUM(frete) AS frete" &
                                      " FROM fechamento_notas_venda WHERE fechamento_id=@fech GROUP BY 1"), dr = cmd.ExecuteReader()
                While dr.Read()
                    Dim l As Integer = dr("linha")
                    ' Each entry pairs a grid column with a query alias split on ':', e.g.
                    ' "royaltiesCob:adc" writes SUM(sim_royalties_adc) into royaltiesCob.
                    For Each coluna In {"faturado:fat", "qtdeFat:qtde", "base:base", "royaltiesFat:roy", "royaltiesCob:adc", "desconto:desconto", "cofins:cofins", "icms:icms", "st:st", "ipi:ipi", "pis:pis", "frete:frete"}
                        dtgResumo(coluna.Split(":"c)(0), l).Value = mCDec(dr(coluna.Split(":"c)(1)))
                    Next
                End While
            End Using
            ' Only returns whose observacao is null or empty are summed here.
            Using cmd = comando(conn, "SELECT " & sqlLinha & " AS linha, SUM(valor_devolucao) AS dev, SUM(qtde) AS qtde, SUM(base) AS base, SUM(royalties_devolvidos) AS roy, SUM(royalties_adicional) AS adc" &
                                      " FROM fechamento_notas_devolucao WHERE fechamento_id=@fech AND COALESCE(observacao, '')='' GROUP BY 1"), dr = cmd.ExecuteReader()
                While dr.Read()
                    Dim l As Integer = dr("linha")
                    dtgResumo("devolvido", l).Value = mCDec(dr("dev"))
                    dtgResumo("qtdeDev", l).Value = mCDec(dr("qtde"))
                    dtgResumo("baseDev", l).Value = mCDec(dr("base"))
                    dtgResumo("royaltiesDev", l).Value = mCDec(dr("roy"))
                    ' The returned additional royalties are subtracted from the sales additional
                    ' already placed in the same row, e.g. 100 charged on sales and 30 returned
                    ' leave 70.
                    dtgResumo("royaltiesCob", l).Value = mCDec(dtgResumo("royaltiesCob", l).Value) - mCDec(dr("adc"))
                End While
            End Using
            ' Row 3 is the sum of rows 0 to 2 for each column; the balance and average below are
            ' computed per row afterwards, so TOTAL gets its own ratio rather than a sum of
            ' ratios.
            For Each coluna In {"faturado", "devolvido", "qtdeFat", "qtdeDev", "base", "baseDev", "royaltiesFat", "royaltiesDev", "royaltiesCob", "desconto", "cofins", "icms", "st", "ipi", "pis", "frete"}
                dtgResumo(coluna, 3).Value = mCDec(dtgResumo(coluna, 0).Value) + mCDec(dtgResumo(coluna, 1).Value) + mCDec(dtgResumo(coluna, 2).Value)
            Next
            For l = 0 To 3
                ' Balance = billed royalties - returned royalties + charged additional, e.g. 1000
                ' - 200 + 70 = 870.
                dtgResumo("royaltiesSaldo", l).Value = mCDec(dtgResumo("royaltiesFat", l).Value) - mCDec(dtgResumo("royaltiesDev", l).Value) + mCDec(dtgResumo("royaltiesCob", l).Value)
                ' Average rate as a percentage of the base, rounded to two decimals, e.g. 1000 /
                ' 20000 gives 5.00; with a base of 0 or less the cell stays empty, avoiding a
                ' division by zero.
                If mCDec(dtgResumo("base", l).Value) > 0 Then dtgResumo("media", l).Value = Math.Round(100 * mCDec(dtgResumo("royaltiesFat", l).Value) / mCDec(dtgResumo("base", l).Value), 2)
            Next
            ' Piracy and marketing values are shown only on the TOTAL row.
            dtgResumo("cValorPirataria", 3).Value = valorPirataria
            dtgResumo("cValorMarketing", 3).Value = valorMktInstitucional

            Using cmd = comando(conn, "SELECT * FROM fechamento_notas_venda WHERE fechamento_id=@fech ORDER BY date, number, serie"), dr = cmd.ExecuteReader()
                While dr.Read()
                    ' Values are added by position, so their order must follow the column order of
                    ' dtgVendas.
                    dtgVendas.Rows.Add(dr("number") & "", dr("serie") & "", Format(CDate(dr("date")), "dd/MM/yyyy"), dr("inscription") & "", dr("corporatename") & "", mCDec(dr("qtde")),
                                       mCDec(dr("valor_faturado")), mCDec(dr("base")), mCDec(dr("royalties_nota")), mCDec(dr("royalties_cobrado")), mCDec(dr("media_royalties")),
                                       mCDec(dr("sim_royalties_adc")), dr("observacao") & "", mCInt(dr("classification_id")), mCDec(dr("desconto")), mCDec(dr("cofins")),
                                       mCDec(dr("st")), mCDec(dr("icms")), mCDec(dr("ipi")), mCDec(dr("pis")), mCDec(dr("frete")))
                End While
            End Using
            Using cmd = comando(conn, "SELECT * FROM fechamento_notas_devolucao WHERE fechamento_id=@fech ORDER BY date, number, serie"), dr = cmd.ExecuteReader()
                While dr.Read()
                    dtgDevolucao.Rows.Add(dr("number") & "", dr("serie") & "", Format(CDate(dr("date")), "dd/MM/yyyy"), dr("inscription") & "", dr("corporatename") & "", mCDec(dr("qtde")),
                                          mCDec(dr("valor_devolucao")), mCDec(dr("base")), mCDec(dr("royalties_nota")), mCDec(dr("royalties_devolvidos")), mCDec(dr("media_royalties")),
                                          dr("nota_origem") & "", If(IsDBNull(dr("data_nota_origem")), "", Format(CDate(dr("data_nota_origem")), "dd/MM/yyyy")),
                                          mCInt(dr("diascorridos")), dr("observacao") & "")
                End While
            End Using

            ' Maps each rule name (empty for the default rule) to its row index in dtgRegraVenda,
            ' so the returns query can fill the same row.
            Dim regras As New Dictionary(Of String, Integer)
            Using cmd = comando(conn, "SELECT COALESCE(regra_royalties, '') AS regra, AVG(media_royalties) AS perc, SUM(base) AS base, SUM(royalties_cobrado) AS roy" &
                                      " FROM fechamento_notas_venda WHERE fechamento_id=@fech GROUP BY 1 ORDER BY 1"), dr = cmd.ExecuteReader()
                While dr.Read()
                    ' GROUP BY gives each rule once, so Add meets no duplicate key here. The last
                    ' column is the royalties the base would yield at the default percentage minus
                    ' those charged, e.g. base 10000 at 5% with 450 charged gives 50.
                    regras.Add(dr("regra"), dtgRegraVenda.Rows.Add(If(dr("regra") = "", "PADRÃO", dr("regra")), Format(mCDec(dr("perc")), "N2"), mCDec(dr("base")), mCDec(dr("roy")), 0, 0,
                                                                   mCDec(dr("base")) * percPadrao / 100 - mCDec(dr("roy"))))
                End While
            End Using
            Using cmd = comando(conn, "SELECT COALESCE(regra_royalties, '') AS regra, SUM(base) AS base, SUM(royalties_devolvidos) AS roy" &
                                      " FROM fechamento_notas_devolucao WHERE fechamento_id=@fech AND COALESCE(observacao, '')='' GROUP BY 1 ORDER BY 1"), dr = cmd.ExecuteReader()
                While dr.Read()
                    ' A rule that has returns but no sales gets a new row with zero sales columns
                    ' before its return values are written.
                    If Not regras.ContainsKey(dr("regra")) Then regras.Add(dr("regra"), dtgRegraVenda.Rows.Add(If(dr("regra") = "", "PADRÃO", dr("regra")), "", 0, 0, 0, 0, 0))
                    dtgRegraVenda("baseDevolucao", regras(dr("regra"))).Value = mCDec(dr("base"))
                    dtgRegraVenda("roydev", regras(dr("regra"))).Value = mCDec(dr("roy"))
                End While
            End Using

            ' Each stays 0 when no adjustment of that type exists for the month.
            Dim acrescimo As Double = 0
            Dim desconto As Double = 0
            Using cmd = comando(conn, "SELECT tipo, SUM(valor) AS valor FROM fechamento_ajuste WHERE licensed_id=@lic AND mes_fechamento=@mes GROUP BY tipo"), dr = cmd.ExecuteReader()
                While dr.Read()
                    ' GROUP BY tipo yields at most one row per type, so each assignment happens at
                    ' most once; types other than A and D are ignored.
                    If dr("tipo") & "" = "A" Then acrescimo = mCDec(dr("valor"))
                    If dr("tipo") & "" = "D" Then desconto = mCDec(dr("valor"))
                End While
            End Using
            dtgAjusteFinanceiro.Rows.Add("Desconto:", desconto, Nothing, "Acréscimo:", acrescimo, Nothing)
            ' SUM over no rows yields NULL in PostgreSQL, which is then passed to mCDec.
            Using cmd = comando(conn, "SELECT SUM(valor) FROM fechamento_antecipacao WHERE licensed_id=@lic AND mes_fechamento=@mes")
                totalAntecipado = mCDec(cmd.ExecuteScalar())
            End Using
            ' E.g. balance 870 + increase 100 - discount 50 - advances 300 = 620.00.
            lblTotal.Text = Format(saldoRoyalties + acrescimo - desconto - totalAntecipado, "N2")
        End Using
    End Sub

    Private Sub btnGerarRelatorio_Click(sender As Object, e As EventArgs) Handles btnGerarRelatorio.Click
        ' The title embeds the current licensee, month, nota fiscal and total text, and the grids
        ' are passed in the order summary, rules, return rules, sales, returns.
        RelatorioFechamento.gerarPlanilha("RelatorioFechamento", "Fechamento: " & txtLicenciado.Text & " - " & txtAnoMes.Text & " - Nota Fiscal: " & txtNotaFiscal.Text & " - Total de Royalties: " & lblTotal.Text,
                                          dtgResumo, dtgRegraVenda, dtgRegraDev, dtgVendas, dtgDevolucao)
    End Sub

    Private Sub dtgAjusteFinanceiro_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgAjusteFinanceiro.CellClick
        If e.RowIndex < 0 Then Exit Sub
        ' Only the two include-adjustment columns react; the clicked one decides whether an
        ' increase ("A") or a discount ("D") is opened.
        If e.ColumnIndex <> incluirAcrescimo.Index AndAlso e.ColumnIndex <> incluirDesconto.Index Then Exit Sub
        If Not validaPermissao("fechamento_edit") Then Exit Sub
        ' A fresh default instance, so type, month and licensee from an earlier click do not carry
        ' over.
        frmAjusteFinanceiro.Dispose()
        frmAjusteFinanceiro.tipo = If(e.ColumnIndex = incluirAcrescimo.Index, "A", "D")
        frmAjusteFinanceiro.dataMes = dataMes
        frmAjusteFinanceiro.licensed_id = idLicenciado
        frmAjusteFinanceiro.Show()
    End Sub

    Private Sub dtgVendas_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgVendas.CellDoubleClick
        ' Sales pass Nothing as the client, so the lookup matches on number and series only;
        ' returns also pass the CNPJ column.
        If e.RowIndex >= 0 Then detalhaNota(dtgVendas("vNota", e.RowIndex).Value, dtgVendas("vSerie", e.RowIndex).Value, Nothing)
    End Sub

    Private Sub dtgDevolucao_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDevolucao.CellDoubleClick
        If e.RowIndex >= 0 Then detalhaNota(dtgDevolucao("dNota", e.RowIndex).Value, dtgDevolucao("dSerie", e.RowIndex).Value, dtgDevolucao("dCnpj", e.RowIndex).Value)
    End Sub

    ''' <summary>Opens, read-only, the invoice of this closing with that number and series (and client, for a return).</summary>
    Private Sub detalhaNota(numero As String, serie As String, inscription As String)
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            ' Numbers are compared after stripping leading zeros, so "000123" matches "123"; a
            ' null @inscription turns off the client filter, and LIMIT 1 keeps a single match
            ' within this licensee and closing.
            Using cmd = comando(conn, "SELECT inv.id, inv.number, inv.serie, inv.date, inv.validated, inv.clientinscriptiononclient, inv.eletronickey, inv.freightvalue, c.corporatename" &
                                      " FROM invoice inv LEFT JOIN client c ON c.inscription=inv.clientinscriptiononclient" &
                                      " WHERE inv.licensed_id=@lic AND inv.fechamento_id=@fech AND ltrim(inv.number, '0')=ltrim(@numero, '0') AND inv.serie=@serie" &
                                      " AND (@inscription::text IS NULL OR inv.clientinscriptiononclient=@inscription) LIMIT 1")
                cmd.Parameters.AddWithValue("@numero", numero)
                cmd.Parameters.AddWithValue("@serie", serie)
                ' Typed explicitly as Text so the null value still has a type for the ::text IS
                ' NULL test; Nothing becomes DBNull.Value.
                cmd.Parameters.Add("@inscription", NpgsqlTypes.NpgsqlDbType.Text).Value = If(CObj(inscription), DBNull.Value)
                Using dr = cmd.ExecuteReader()
                    ' When no invoice matches, nothing is opened.
                    If Not dr.Read() Then Exit Sub
                    frmDetalhaItensNota.Dispose()
                    frmDetalhaItensNota.licenciado = idLicenciado
                    frmDetalhaItensNota.fechamentoId = idFechamento
                    frmDetalhaItensNota.idInvoice = mCInt(dr("id"))
                    frmDetalhaItensNota.nota = dr("number") & ""
                    frmDetalhaItensNota.serie = dr("serie") & ""
                    frmDetalhaItensNota.dataNota = dr("date")
                    ' validated is compared by its string form, so only "True" sets the flag.
                    frmDetalhaItensNota.notaValidada = dr("validated") & "" = "True"
                    frmDetalhaItensNota.inscription = dr("clientinscriptiononclient") & ""
                    frmDetalhaItensNota.txtLicenciado.Text = txtLicenciado.Text
                    frmDetalhaItensNota.txtNota.Text = dr("number") & ""
                    frmDetalhaItensNota.txtData.Text = dr("date") & ""
                    frmDetalhaItensNota.txtCnpj.Text = dr("clientinscriptiononclient") & ""
                    frmDetalhaItensNota.txtNomeCliente.Text = dr("corporatename") & ""
                    frmDetalhaItensNota.txtChaveNFE.Text = dr("eletronickey") & ""
                    frmDetalhaItensNota.txtValorFrete.Text = mCDec(dr("freightvalue"))
                    frmDetalhaItensNota.leitura = True
                    frmDetalhaItensNota.Show()
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>Issues the royalties or the marketing note of this closing; the royalties number is the closing's nota fiscal.</summary>
    Private Sub btnEmitirNota_Click(sender As Object, e As EventArgs) Handles btnEmitirNota.Click, btnEmitirNotaMkt.Click
        ' One handler serves both buttons, and the sender picks the note type; an empty number
        ' from emitirNota means nothing was issued and the handler stops.
        Dim tipo As String = If(sender Is btnEmitirNota, "Royalties", "Marketing")
        Dim numero As String = emitirNota(tipo, idFechamento)
        If numero = "" Then Exit Sub
        If tipo = "Royalties" Then txtNotaFiscal.Text = numero
        MsgBox("Nota de " & tipo & " emitida: " & numero, MsgBoxStyle.Information)
    End Sub

    ''' <summary>A command with @lic, @mes and @fech set to this report's licensee, month and closing.</summary>
    Private Function comando(conn As NpgsqlConnection, sql As String) As NpgsqlCommand
        ' Every command gets all three parameters, whether or not its SQL uses them, and the
        ' values are bound at creation, so a command built before idFechamento changes keeps the
        ' earlier id.
        Dim cmd As New NpgsqlCommand(sql, conn)
        cmd.Parameters.AddWithValue("@lic", idLicenciado)
        cmd.Parameters.AddWithValue("@mes", dataMes.Date)
        cmd.Parameters.AddWithValue("@fech", idFechamento)
        Return cmd
    End Function

End Class
