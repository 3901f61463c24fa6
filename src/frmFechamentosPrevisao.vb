' Builds a per-licensee, per-month royalty preview from invoices that are not yet tied to a
' closing. Loading the form fills the licensee list, and the Consultar button runs
' carregaFechamentos. That method first reads return totals into a dictionary, then reads billable
' sales totals with the same grouping, subtracting any matching returns from base, royalties and
' marketing. A highlighted TOTAL row is appended at the end, and the export button sends the grid
' as displayed to Excel.
Imports Npgsql

Public Class frmFechamentosPrevisao

    ''' <summary>
    ''' Shared query text; each method rebuilds it from scratch before running it, so nothing
    ''' carries over between calls.
    ''' </summary>
    Dim strSQL As String
    Private Sub frmFechamentosPrevisao_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Without the placeholder new row, RowCount - 1 always addresses the row just added, which
        ' the grid-filling code relies on.
        dtgDados.AllowUserToAddRows = False
        dtgDados.RowHeadersVisible = False
        carregarLicenciados()
    End Sub
    ''' <summary>
    ''' Rebuilds the licensee combo on each call: a blank entry first, then active licensees ordered
    ''' by name, each stored with its id so the query filter can read it back from SelectedItem.
    ''' </summary>
    Sub carregarLicenciados()
        cbxLicenciado.Items.Clear()
        cbxLicenciado.Items.Add("")
        Using AdapterCliente As NpgsqlConnection = ConexaoDB.GetConnection("")
            Dim reader As IDataReader
            AdapterCliente.Open()
            strSQL = "SELECT  id, name " & vbCrLf
            strSQL &= "FROM licensed" & vbCrLf
            strSQL &= " where active = 't'" & vbCrLf
            strSQL &= "ORDER BY name" & vbCrLf
            reader = getReader(AdapterCliente, strSQL)
            While reader.Read
                cbxLicenciado.Items.Add(New MeuItemData(reader("id"), reader("name")))
            End While
            ' The reader is closed before the Using block disposes the connection.
            reader.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Clears the grid and runs two grouped queries on one connection: returns are read first into
    ''' a dictionary, then sales rows are added and netted against them. Running it again discards
    ''' the previous results.
    ''' </summary>
    Sub carregaFechamentos()
        dtgDados.Rows.Clear()

        ' These totals are summed from the grid cells after netting, so the TOTAL row shows net
        ' base, royalties and marketing.
        Dim totFaturado As Double = 0
        Dim totBase As Double = 0
        Dim totDevolucao As Double = 0
        Dim totRoyalties As Double = 0
        Dim mMkt As Double = 0

        ' Returns are keyed by year-month-licensee so that each sales row can find its matching
        ' return in constant time.
        Dim listaDevolucao As New Dictionary(Of String, devolucaoPrevisao)
        strSQL = "SELECT l.id," & vbCrLf
        strSQL &= "l.name," & vbCrLf
        strSQL &= "to_char(inv.date, 'yyyy') as ano," & vbCrLf
        strSQL &= "to_char(inv.date, 'MM') as mes," & vbCrLf
        ' Billed value per item is (unitValue - discount) * amount + ipi + icmss - suframavalue,
        ' with a null suframavalue counted as 0. For example, 10, 2, 3, 1, 0.5 and null give 8*3 +
        ' 1 + 0.5 = 25.5.
        strSQL &= "SUM(((i.unitValue-i.discount)*i.amount)+i.ipi+i.icmss-(CASE WHEN i.suframavalue IS NULL THEN 0 ELSE i.suframavalue END)) as Faturado," & vbCrLf
        strSQL &= " SUM(amount) As Qtde, " & vbCrLf
        strSQL &= "SUM(i.sim_valor_base) As Base, " & vbCrLf
        strSQL &= "SUM(i.sim_royalties) As Royalties," & vbCrLf
        strSQL &= "SUM(i.sim_royalties_marketing) As Marketing," & vbCrLf
        strSQL &= " AVG(CAST(i.sim_perc_royalties as double precision)) As Media," & vbCrLf
        strSQL &= " SUM(i.discount*i.amount) As Desconto," & vbCrLf
        strSQL &= " SUM(i.cofins) As Cofins," & vbCrLf
        strSQL &= " SUM(i.icms) As Icms," & vbCrLf
        strSQL &= " SUM(i.icmss) As St," & vbCrLf
        strSQL &= " SUM(i.ipi) As Ipi," & vbCrLf
        strSQL &= " SUM(i.pis) As Pis" & vbCrLf
        strSQL &= "FROM invoice inv" & vbCrLf
        strSQL &= "LEFT JOIN invoice_item i" & vbCrLf
        strSQL &= "ON inv.id=i.invoice_id" & vbCrLf
        strSQL &= "LEFT JOIN client c" & vbCrLf
        strSQL &= "ON inv.clientinscriptiononclient=c.inscription" & vbCrLf
        strSQL &= "LEFT JOIN sim_cfop cfop" & vbCrLf
        strSQL &= "ON i.cfopcode=CAST(cfop.sim_codigo As Character Varying)" & vbCrLf
        strSQL &= "LEFT JOIN sim_tipo_nota tip" & vbCrLf
        strSQL &= "ON i.type_id=tip.id" & vbCrLf
        strSQL &= "left join licensed l" & vbCrLf
        strSQL &= "on l.id=inv.licensed_id " & vbCrLf

        ' Truncating to the day makes both picker dates inclusive whole days, whatever time the
        ' invoice carries.
        strSQL &= "WHERE date_trunc('day', inv.date)>=" & GalrovioMod.cDateSQL(dtpInicial.Value) & vbCrLf
        strSQL &= "AND date_trunc('day', inv.date)<=" & GalrovioMod.cDateSQL(dtpFinal.Value)
        ' The blank first item added in carregarLicenciados means all licensees, and no filter is applied for it.
        If cbxLicenciado.Text.ToString <> "" Then
            strSQL &= " AND inv.licensed_id=" & DirectCast(cbxLicenciado.SelectedItem, MeuItemData).Valor
        End If
        strSQL &= " " & vbCrLf
        ' Only invoices with no closing id, or with the value -10, are considered.
        strSQL &= "AND (inv.fechamento_id IS NULL or inv.fechamento_id=-10)" & vbCrLf
        ' Builds the invoice's first-of-month text, for example "<year>-03-01", and drops months
        ' already present in fechamento_licenciado for that same licensee.
        strSQL &= "AND to_char(inv.date, 'yyyy') ||'-'||to_char(inv.date, 'MM') ||'-'||'01' NOT IN (SELECT TO_CHAR(mes_fechamento, 'yyyy-MM-dd') FROM fechamento_licenciado WHERE licensed_id=inv.licensed_id)" & vbCrLf
        strSQL &= "AND inv.cancelled='f'" & vbCrLf
        strSQL &= "and l.active ='t'" & vbCrLf
        ' This query keeps only ENTRADA movement types, excluding those marked 'NÃO DEVOLVE', so
        ' it yields the returns that reduce royalties.
        strSQL &= "AND tip.sim_tipo_movimento='ENTRADA'" & vbCrLf
        strSQL &= "AND tip.sim_desconta_royalties<>'NÃO DEVOLVE' " & vbCrLf
        ' Grouping by licensee, year and month yields one row per dictionary key, which the Add
        ' call below depends on.
        strSQL &= "GROUP BY l.name, l.id, ano, mes" & vbCrLf
        strSQL &= "ORDER BY l.name"

        ' Both readers share this connection; the first is closed before the second query runs.
        Using AdapterCliente As NpgsqlConnection = ConexaoDB.GetConnection("")
            AdapterCliente.Open()
            Using devolucao As IDataReader = getReader(AdapterCliente, strSQL)
                While devolucao.Read
                    Dim sdev As New devolucaoPrevisao
                    sdev.licensed_id = devolucao("id")
                    sdev.ano = devolucao("ano")
                    sdev.mes = devolucao("mes")
                    sdev.base = mCDec(devolucao("Base"))
                    sdev.faturado = mCDec(devolucao("Faturado"))
                    sdev.royalties = mCDec(devolucao("Royalties"))
                    sdev.marketing = mCDec(devolucao("Marketing"))
                    ' This key must match the one built in the sales loop below exactly. Both use the zero-padded
                    ' to_char text, giving a form like "<year>-03-15" for March and licensee 15.
                    ' Add throws on a duplicate key, and the GROUP BY keeps one row per licensee,
                    ' year and month.
                    listaDevolucao.Add(sdev.ano & "-" & sdev.mes & "-" & sdev.licensed_id.ToString, sdev)
                End While
                devolucao.Close()
            End Using
            ' Same columns, joins, date, licensee and closing filters as the returns query, so
            ' keys and figures line up; only the movement filter differs.
            strSQL = "SELECT l.id," & vbCrLf
            strSQL &= "l.name," & vbCrLf
            strSQL &= "to_char(inv.date, 'yyyy') as ano," & vbCrLf
            strSQL &= "to_char(inv.date, 'MM') as mes," & vbCrLf
            strSQL &= "SUM(((i.unitValue-i.discount)*i.amount)+i.ipi+i.icmss-(CASE WHEN i.suframavalue IS NULL THEN 0 ELSE i.suframavalue END)) as Faturado," & vbCrLf
            strSQL &= " SUM(amount) As Qtde, " & vbCrLf
            strSQL &= "SUM(i.sim_valor_base) As Base, " & vbCrLf
            strSQL &= "SUM(i.sim_royalties) As Royalties," & vbCrLf
            strSQL &= "SUM(i.sim_royalties_marketing) As Marketing," & vbCrLf
            strSQL &= " AVG(CAST(i.sim_perc_royalties as double precision)) As Media," & vbCrLf
            strSQL &= " SUM(i.discount*i.amount) As Desconto," & vbCrLf
            strSQL &= " SUM(i.cofins) As Cofins," & vbCrLf
            strSQL &= " SUM(i.icms) As Icms," & vbCrLf
            strSQL &= " SUM(i.icmss) As St," & vbCrLf
            strSQL &= " SUM(i.ipi) As Ipi," & vbCrLf
            strSQL &= " SUM(i.pis) As Pis" & vbCrLf
            strSQL &= "FROM invoice inv" & vbCrLf
            strSQL &= "LEFT JOIN invoice_item i" & vbCrLf
            strSQL &= "ON inv.id=i.invoice_id" & vbCrLf
            strSQL &= "LEFT JOIN client c" & vbCrLf
            strSQL &= "ON inv.clientinscriptiononclient=c.inscription" & vbCrLf
            strSQL &= "LEFT JOIN sim_cfop cfop" & vbCrLf
            strSQL &= "ON i.cfopcode=CAST(cfop.sim_codigo As Character Varying)" & vbCrLf
            strSQL &= "LEFT JOIN sim_tipo_nota tip" & vbCrLf
            strSQL &= "ON i.type_id=tip.id" & vbCrLf
            strSQL &= "left join licensed l" & vbCrLf
            strSQL &= "on l.id=inv.licensed_id " & vbCrLf

            strSQL &= "WHERE date_trunc('day', inv.date)>=" & GalrovioMod.cDateSQL(dtpInicial.Value) & vbCrLf
            strSQL &= "AND date_trunc('day', inv.date)<=" & GalrovioMod.cDateSQL(dtpFinal.Value)
            If cbxLicenciado.Text.ToString <> "" Then
                strSQL &= " AND inv.licensed_id=" & DirectCast(cbxLicenciado.SelectedItem, MeuItemData).Valor
            End If
            strSQL &= " " & vbCrLf
            strSQL &= "AND (inv.fechamento_id IS NULL or inv.fechamento_id=-10)" & vbCrLf
            strSQL &= "AND to_char(inv.date, 'yyyy') ||'-'||to_char(inv.date, 'MM') ||'-'||'01' NOT IN (SELECT TO_CHAR(mes_fechamento, 'yyyy-MM-dd') FROM fechamento_licenciado WHERE licensed_id=inv.licensed_id)" & vbCrLf
            ' Drops a licensee entirely if it has any manual closing dated inside the selected
            ' range, not just in the matching month.
            strSQL &= "and (select count(flm.licensed_id) from fechamento_licenciado_manual flm where licensed_id =l.id and mes_fechamento>=" & GalrovioMod.cDateSQL(dtpInicial.Value) & " and mes_fechamento<=" & GalrovioMod.cDateSQL(dtpFinal.Value) & ")=0" & vbCrLf
            strSQL &= "And inv.cancelled='f'" & vbCrLf
            strSQL &= "And l.active ='t'" & vbCrLf
            ' A sales item counts if its type is SAIDA with royalty charging set, or if its CFOP
            ' is 5910 or 6910 on an invoice whose bonificacao_autorizada is false.
            strSQL &= "And ((tip.sim_tipo_movimento='SAIDA' AND tip.sim_cobra_royalties='t')" & vbCrLf
            strSQL &= "     Or (i.cfopcode IN ('5910','6910') AND inv.bonificacao_autorizada='f')" & vbCrLf
            strSQL &= ")" & vbCrLf
            strSQL &= "" & vbCrLf
            strSQL &= "GROUP BY l.name, l.id, ano, mes" & vbCrLf
            strSQL &= "ORDER BY l.name"

            Using reader As IDataReader = getReader(AdapterCliente, strSQL)
                While reader.Read
                    ' Each row is added empty and then filled cell by cell through the RowCount -
                    ' 1 index.
                    dtgDados.Rows.Add()
                    dtgDados(licenciado.Index, dtgDados.RowCount - 1).Value = reader("name") & ""
                    ' The licensee id is kept in the cell Tag while the cell shows the name.
                    dtgDados(licenciado.Index, dtgDados.RowCount - 1).Tag = reader("id")
                    dtgDados(ano.Index, dtgDados.RowCount - 1).Value = mCInt(reader("ano"))
                    ' The zero-padded month text is converted to a number, and getNomeMes turns
                    ' that number into the displayed month name.
                    dtgDados(mes.Index, dtgDados.RowCount - 1).Value = getNomeMes(mCInt(reader("mes")))
                    dtgDados(faturado.Index, dtgDados.RowCount - 1).Value = mCDec(reader("Faturado"))
                    dtgDados(base.Index, dtgDados.RowCount - 1).Value = mCDec(reader("Base"))
                    dtgDados(royalties.Index, dtgDados.RowCount - 1).Value = mCDec(reader("Royalties"))

                    dtgDados(cMktInstitucional.Index, dtgDados.RowCount - 1).Value = mCDec(reader("Marketing"))
                    Dim chave As String
                    ' Built from the same raw year, month and id text as the returns key, so the
                    ' two keys match character for character.
                    chave = reader("ano") & "-" & reader("mes") & "-" & reader("id").ToString

                    ' Billed value stays gross, while the return's billed value goes to its own
                    ' column and its base, royalties and marketing are subtracted. For example,
                    ' base 1000 with a return base of 200 shows 800. A month with returns but no
                    ' sales gets no row at all.
                    If listaDevolucao.ContainsKey(chave) Then
                        dtgDados(devolucao.Index, dtgDados.RowCount - 1).Value = listaDevolucao(chave).faturado
                        dtgDados(base.Index, dtgDados.RowCount - 1).Value -= listaDevolucao(chave).base
                        dtgDados(royalties.Index, dtgDados.RowCount - 1).Value -= listaDevolucao(chave).royalties
                        dtgDados(cMktInstitucional.Index, dtgDados.RowCount - 1).Value -= listaDevolucao(chave).marketing

                    End If
                    totFaturado += mCDec(dtgDados(faturado.Index, dtgDados.RowCount - 1).Value)
                    ' When no return matched, the return cell was never set, so this adds mCDec of
                    ' an empty cell value.
                    totDevolucao += mCDec(dtgDados(devolucao.Index, dtgDados.RowCount - 1).Value)
                    totBase += mCDec(dtgDados(base.Index, dtgDados.RowCount - 1).Value)
                    totRoyalties += mCDec(dtgDados(royalties.Index, dtgDados.RowCount - 1).Value)
                    mMkt += mCDec(dtgDados(cMktInstitucional.Index, dtgDados.RowCount - 1).Value)
                End While
                reader.Close()
            End Using
        End Using
        ' The total row is added after all data rows, so it always ends up last; its year and
        ' month cells are left empty.
        dtgDados.Rows.Add()
        dtgDados.Rows(dtgDados.RowCount - 1).DefaultCellStyle.BackColor = Color.LightGreen
        dtgDados.Rows(dtgDados.RowCount - 1).DefaultCellStyle.Font = New Font("Trebuchet MS", 8, FontStyle.Bold)

        dtgDados(licenciado.Index, dtgDados.RowCount - 1).Value = "TOTAL:"
        dtgDados(faturado.Index, dtgDados.RowCount - 1).Value = totFaturado
        dtgDados(devolucao.Index, dtgDados.RowCount - 1).Value = totDevolucao
        dtgDados(base.Index, dtgDados.RowCount - 1).Value = totBase
        dtgDados(royalties.Index, dtgDados.RowCount - 1).Value = totRoyalties
        dtgDados(cMktInstitucional.Index, dtgDados.RowCount - 1).Value = mMkt
    End Sub
    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        ' Each click rebuilds the grid from the current dates and licensee selection.
        carregaFechamentos()
    End Sub

    Private Sub btnExportarExcel_Click(sender As Object, e As EventArgs) Handles btnExportarExcel.Click
        ' The export includes the highlighted TOTAL row, because it reads the grid exactly as it
        ' is shown.
        GalrovioMod.exportarExcel(dtgDados, True)
    End Sub
End Class
