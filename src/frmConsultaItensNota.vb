' Windows form that lists invoice items from a PostgreSQL database, filtered by date range,
' licensee, movement type, checked note types, cancellation and product reference. On load it
' fills the filter lists from the licensed and sim_tipo_nota tables and attaches a filter context
' menu to the grid. The Consultar button builds one SQL string from the filters, fills a grid row
' per item while summing each column, then reformats the numeric cells and appends a highlighted
' totals row. The helpers for filtering, exporting and reading values live outside this class.
Imports Npgsql
Public Class frmConsultaItensNota
    Public licenciado As Integer
    Public nota As String
    Public dataNota As Date
    Public serie As String
    ''' <summary>
    ''' Shared query buffer: Load and btnConsultar_Click each rebuild it by plain assignment before
    ''' appending, so no earlier text carries over.
    ''' </summary>
    Dim strSQL As String
    Private Sub frmConsultaItensNota_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dtgDados.AllowUserToAddRows = False
        dtgDados.ReadOnly = True
        dtgDados.AllowUserToResizeRows = False

        cbxConexao.Items.Clear()
        cbxConexao.Items.Add("OFICIAL")
        cbxConexao.Items.Add("HOMOLOGACAO")
        cbxConexao.Text = "OFICIAL"

        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()

            ' A blank first entry lets the user pick no licensee; btnConsultar_Click then adds no
            ' licensee condition.
            cbxLicenciado.Items.Add("")

            strSQL = "SELECT  id, name " & vbNewLine
            strSQL += "FROM licensed" & vbNewLine
            strSQL += "ORDER BY name" & vbNewLine
            Dim rsLic As IDataReader
            rsLic = GalrovioMod.getReader(conn, strSQL)
            While rsLic.Read
                ' Entries take the form "id-name", for example "12-ACME"; the query later reads
                ' the id back by splitting on the first "-".
                cbxLicenciado.Items.Add(rsLic("id") & "-" & rsLic("name"))
            End While
            rsLic.Close()
            cbxTipoMovimento.Items.Clear()
            ' The blank entry means no movement filter; only ENTRADA or SAIDA add a condition on
            ' tip.sim_tipo_movimento.
            cbxTipoMovimento.Items.Add("")
            cbxTipoMovimento.Items.Add("ENTRADA")
            cbxTipoMovimento.Items.Add("SAIDA")
            cbxTipoMovimento.Text = ""
            chkTiposDeNotas.Items.Clear()
            strSQL = "SELECT id, sim_tipo FROM sim_tipo_nota ORDER BY sim_tipo "
            rsLic = GalrovioMod.getReader(conn, strSQL)
            While rsLic.Read
                chkTiposDeNotas.Items.Add(rsLic("id") & "-" & rsLic("sim_tipo"))
            End While
            rsLic.Close()
            ' Default range runs from one month before today to today.
            dtpInicial.Value = (Today.AddMonths(-1))
            dtpFinal.Value = Today
        End Using

        Dim contexto As New ContextMenuStrip
        contexto.Items.Add("Pesquisar esta célula.")
        ' Each handler is attached to the item just added, found at Count - 1, so every Add must
        ' come before its AddHandler.
        AddHandler contexto.Items(contexto.Items.Count() - 1).Click, Sub() filtracelula()
        contexto.Items.Add("Digitar texto para pesquisa.")
        AddHandler contexto.Items(contexto.Items.Count() - 1).Click, Sub() digitarTexto()
        contexto.Items.Add("Mostrar tudo.")
        AddHandler contexto.Items(contexto.Items.Count() - 1).Click, Sub() exibirtudo()
        dtgDados.ContextMenuStrip = contexto

    End Sub
    ''' <summary>
    ''' This relies on a current cell, and does nothing when the grid has none.
    ''' </summary>
    Sub filtracelula()
        If dtgDados.CurrentCell Is Nothing Then Exit Sub
        FiltraValorCelula(dtgDados, dtgDados.CurrentCell.Value, dtgDados.CurrentCell.ColumnIndex)
    End Sub

    ''' <summary>
    ''' Filtering by typed text needs the current cell's column, so it also does nothing when the
    ''' grid has no current cell.
    ''' </summary>
    Sub digitarTexto()
        If dtgDados.CurrentCell Is Nothing Then Exit Sub
        FiltraValorDigitado(dtgDados, dtgDados.CurrentCell.ColumnIndex)
    End Sub

    Sub exibirtudo()
        mostrarTudo(dtgDados)
    End Sub

    Private Sub btnExportarExcel_Click(sender As Object, e As EventArgs) Handles btnExportarExcel.Click
        exportarExcel(dtgDados, True)
    End Sub

    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        Dim rsNota As IDataReader
        Dim x As Integer
        Dim qtde = 0.0
        Dim icms = 0.0
        Dim cofins = 0.0
        Dim pis = 0.0
        Dim ipi = 0.0
        Dim st = 0.0
        Dim total = 0.0
        Dim tBaseCalc = 0.0
        Dim tTotalRoy = 0.0
        ' Clears earlier results, including the old totals row, so repeated searches don't stack.
        dtgDados.Rows.Clear()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            strSQL = "SELECT lic.name As licenca, cli.corporatename as Cliente, inv.number as nota, inv.date, pro.reference," & vbNewLine
            strSQL += "     pro.galroviocode," & vbNewLine
            strSQL += "     pro.description," & vbNewLine
            strSQL += "     item.icms," & vbNewLine
            strSQL += "     item.ipi," & vbNewLine
            strSQL += "     item.cofins," & vbNewLine
            strSQL += "     item.icmss," & vbNewLine
            strSQL += "     item.pis," & vbNewLine
            strSQL += "     item.amount," & vbNewLine
            strSQL += "     item.discount," & vbNewLine
            strSQL += "     item.unitValue," & vbNewLine
            strSQL += "     item.sim_royalties," & vbNewLine
            strSQL += "     item.sim_valor_base," & vbNewLine
            strSQL += "     item.sim_royalties_produto," & vbNewLine
            strSQL += "     item.sim_royalties_cliente," & vbNewLine
            strSQL += "     item.sim_regra_royalties As Regra," & vbNewLine
            strSQL += "     item.sim_perc_royalties As Perc" & vbNewLine
            strSQL += "FROM invoice inv" & vbNewLine
            ' LEFT JOINs keep invoices that have no items, and items whose product, client or rule
            ' rows are missing; those rows show empty text and zero-valued columns.
            strSQL += "LEFT JOIN invoice_item item" & vbNewLine
            strSQL += "ON inv.id=item.invoice_id" & vbNewLine
            strSQL += "LEFT JOIN licensed lic" & vbNewLine
            strSQL += "ON lic.id=inv.licensed_id" & vbNewLine
            strSQL += "LEFT JOIN client cli" & vbNewLine
            strSQL += "ON cli.id=inv.client_id" & vbNewLine
            strSQL += "LEFT JOIN sim_tipo_nota tip" & vbNewLine
            strSQL += "ON tip.id=item.type_id" & vbNewLine
            strSQL += "LEFT JOIN sim_regra_royalties_produto regpro" & vbNewLine
            strSQL += "ON regpro.id=item.sim_regra_royalties_produto_id" & vbNewLine
            strSQL += "LEFT JOIN sim_regra_royalties_cliente regcli" & vbNewLine
            strSQL += "ON regcli.id=item.sim_regra_royalties_cliente_id" & vbNewLine
            strSQL += "LEFT JOIN sim_regra_royalties_pxc regpxc" & vbNewLine
            strSQL += "ON regpxc.id=item.sim_regra_royalties_pxc_id" & vbNewLine
            strSQL += "LEFT JOIN product pro" & vbNewLine
            strSQL += "ON item.product_id=pro.id" & vbNewLine
            ' "WHERE 1=1" lets every optional filter below begin with AND, whichever of them are
            ' active.
            strSQL += "WHERE 1=1" & vbNewLine
            If dtpInicial.Text <> "" Then
                strSQL += "AND inv.date>=" & cTimeStampSQL(dtpInicial.Text) & vbNewLine
            End If
            If dtpFinal.Text <> "" Then
                strSQL += "AND inv.date<=" & cTimeStampSQL(dtpFinal.Text) & vbNewLine
            End If
            If cbxLicenciado.Text <> "" Then
                ' Takes the text before the first "-" of the chosen "id-name" entry, so "12-ACME"
                ' adds "AND inv.licensed_id=12".
                strSQL += "AND inv.licensed_id=" & Split(cbxLicenciado.Text, "-")(0) & vbNewLine
            End If
            If cbxTipoMovimento.Text <> "" Then
                ' Because tip is reached by a LEFT JOIN, items with no matching note type have
                ' NULL here and drop out whenever this filter or the type list below is used.
                strSQL += "AND tip.sim_tipo_movimento=" & cSQLString(cbxTipoMovimento.Text) & vbNewLine
            End If
            If chkTiposDeNotas.CheckedItems.Count > 0 Then
                strSQL += "AND tip.id IN ("
                x = 0
                ' The counter x puts a comma before every id but the first, so checking "3-X" and
                ' "7-Y" yields an IN list of the two ids 3 and 7, each passed through cSQLString.
                For Each itm In chkTiposDeNotas.CheckedItems
                    If x > 0 Then
                        strSQL += ","
                    End If
                    x = x + 1
                    strSQL += cSQLString(Split(itm, "-")(0))
                Next
                strSQL += ")" & vbNewLine
            End If
            If chkCanceladas.Checked = False Then
                strSQL += "AND inv.cancelled='f'" & vbNewLine
            End If
            If txtReferencia.Text <> "" Then
                ' The typed reference is upper-cased, has single quotes doubled and is wrapped in
                ' % so it matches anywhere in pro.reference; PostgreSQL LIKE is case-sensitive, so
                ' only references stored with the same letters match.
                strSQL += " AND pro.reference LIKE '%" & Replace(UCase(txtReferencia.Text), "'", "''") & "%'" & vbNewLine
            End If
            strSQL += " ORDER BY inv.date, inv.number"

            rsNota = getReader(conn, strSQL)
            Dim vTot As Double
            While rsNota.Read
                dtgDados.Rows.Add()
                ' Concatenating with "" turns a NULL column into an empty string before it reaches
                ' the cell.
                dtgDados("licenca", dtgDados.RowCount() - 1).Value = "" & rsNota("licenca")
                dtgDados("numero", dtgDados.RowCount() - 1).Value = "" & rsNota("nota")
                dtgDados("cliente", dtgDados.RowCount() - 1).Value = "" & rsNota("cliente")
                dtgDados("data", dtgDados.RowCount() - 1).Value = "" & rsNota("date")
                dtgDados("referencia", dtgDados.RowCount() - 1).Value = "" & rsNota("reference")
                dtgDados("referenciaGalrovio", dtgDados.RowCount() - 1).Value = "" & rsNota("galroviocode")
                dtgDados("descricao", dtgDados.RowCount() - 1).Value = "" & rsNota("description")

                ' Line value subtracts the discount per unit before multiplying by quantity: unit
                ' value 10, discount 2, amount 3 gives (10 - 2) * 3 = 24.
                vTot = (mCDec(rsNota("unitValue")) - mCDec(rsNota("discount"))) * mCDec(rsNota("amount"))

                ' ICMS, COFINS and IPI are rates applied to the line value: an ICMS of 18 on 24
                ' gives 18 * 24 / 100 = 4.32. PIS and ST are copied as read, with no rate applied.
                dtgDados("icms", dtgDados.RowCount() - 1).Value = mCDec(rsNota("icms")) * vTot / 100
                dtgDados("cofins", dtgDados.RowCount() - 1).Value = mCDec(rsNota("cofins")) * vTot / 100
                dtgDados("pis", dtgDados.RowCount() - 1).Value = mCDec(rsNota("pis"))
                dtgDados("ipi", dtgDados.RowCount() - 1).Value = mCDec(rsNota("ipi")) * vTot / 100
                dtgDados("st", dtgDados.RowCount() - 1).Value = mCDec(rsNota("icmss"))
                dtgDados("qtde", dtgDados.RowCount() - 1).Value = mCInt(rsNota("amount"))
                dtgDados("valorUnitario", dtgDados.RowCount() - 1).Value = mCDec(rsNota("unitValue"))
                dtgDados("desconto", dtgDados.RowCount() - 1).Value = mCDec(rsNota("discount"))
                dtgDados("valorTotal", dtgDados.RowCount() - 1).Value = vTot
                dtgDados("royalties", dtgDados.RowCount() - 1).Value = mCDec(rsNota("sim_royalties"))
                dtgDados("baseCalc", dtgDados.RowCount() - 1).Value = mCDec(rsNota("sim_valor_base"))
                dtgDados("percentual", dtgDados.RowCount() - 1).Value = mCDec(rsNota("Perc"))
                ' A non-empty rule name paints the percentage and rule cells OrangeRed; a NULL or
                ' empty rule shows "PADRÃO" in the default colour.
                If rsNota("Regra") & "" <> "" Then
                    dtgDados("percentual", dtgDados.RowCount() - 1).Style.ForeColor = Drawing.Color.OrangeRed
                    dtgDados("regra", dtgDados.RowCount() - 1).Style.ForeColor = Drawing.Color.OrangeRed
                    dtgDados("regra", dtgDados.RowCount() - 1).Value = rsNota("Regra") & ""
                Else
                    dtgDados("regra", dtgDados.RowCount() - 1).Value = "PADRÃO"

                End If
                ' Totals are summed from the numeric cell values just written, which is why this
                ' must happen before the N2 formatting pass below turns those cells into strings.
                icms += dtgDados("icms", dtgDados.RowCount() - 1).Value
                cofins += dtgDados("cofins", dtgDados.RowCount() - 1).Value
                pis += dtgDados("pis", dtgDados.RowCount() - 1).Value
                ipi += dtgDados("ipi", dtgDados.RowCount() - 1).Value
                st += dtgDados("st", dtgDados.RowCount() - 1).Value
                total += dtgDados("valorTotal", dtgDados.RowCount() - 1).Value
                tBaseCalc += dtgDados("baseCalc", dtgDados.RowCount() - 1).Value
                tTotalRoy += dtgDados("royalties", dtgDados.RowCount() - 1).Value
                qtde += dtgDados("qtde", dtgDados.RowCount() - 1).Value
            End While
            rsNota.Close()
            ' Runs only over the data rows, since the totals row is not yet added; quantity,
            ' discount and percentage keep their raw values.
            For x = 0 To dtgDados.RowCount - 1
                dtgDados("icms", x).Value = Format(mCDec(dtgDados("icms", x).Value), "N2")
                dtgDados("cofins", x).Value = Format(mCDec(dtgDados("cofins", x).Value), "N2")
                dtgDados("pis", x).Value = Format(mCDec(dtgDados("pis", x).Value), "N2")
                dtgDados("ipi", x).Value = Format(mCDec(dtgDados("ipi", x).Value), "N2")
                dtgDados("st", x).Value = Format(mCDec(dtgDados("st", x).Value), "N2")
                dtgDados("valorUnitario", x).Value = Format(mCDec(dtgDados("valorUnitario", x).Value), "N2")
                dtgDados("valorTotal", x).Value = Format(mCDec(dtgDados("valorTotal", x).Value), "N2")
                dtgDados("baseCalc", x).Value = Format(mCDec(dtgDados("baseCalc", x).Value), "N2")
                dtgDados("royalties", x).Value = Format(mCDec(dtgDados("royalties", x).Value), "N2")
            Next
            ' Totals row is added after formatting so its already formatted strings aren't
            ' formatted a second time, and it is styled apart by colour and bold font.
            dtgDados.Rows.Add()
            dtgDados.Rows(dtgDados.RowCount() - 1).DefaultCellStyle.BackColor = Color.LightGreen
            dtgDados.Rows(dtgDados.RowCount() - 1).DefaultCellStyle.Font = New Font("Trebuchet MS", 8, FontStyle.Bold)
            dtgDados("referencia", dtgDados.RowCount() - 1).Value = "TOTAL:"
            dtgDados("icms", dtgDados.RowCount() - 1).Value = Format(icms, "N2")
            dtgDados("cofins", dtgDados.RowCount() - 1).Value = Format(cofins, "N2")
            dtgDados("pis", dtgDados.RowCount() - 1).Value = Format(pis, "N2")
            dtgDados("ipi", dtgDados.RowCount() - 1).Value = Format(ipi, "N2")
            dtgDados("st", dtgDados.RowCount() - 1).Value = Format(st, "N2")
            dtgDados("valorTotal", dtgDados.RowCount() - 1).Value = Format(total, "N2")
            dtgDados("baseCalc", dtgDados.RowCount() - 1).Value = Format(tBaseCalc, "N2")
            dtgDados("royalties", dtgDados.RowCount() - 1).Value = Format(tTotalRoy, "N2")
            ' Quantity total is written as a number, not as an N2 string like the other totals.
            dtgDados("qtde", dtgDados.RowCount() - 1).Value = CDbl(qtde)
        End Using
        ' Resizing comes last so column widths fit the formatted values and the totals row.
        dtgDados.AutoResizeColumns()
    End Sub

    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub cbxLicenciado_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxLicenciado.SelectedIndexChanged

    End Sub
End Class
