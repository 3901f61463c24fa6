' Queries commission closings for a date range, optionally narrowed to one licensee and one
' commissioned person, and lists them in dtgDados with a green totals row at the end. On load,
' both filter combo boxes are filled with a blank entry followed by MeuItemData items.
' btnConsultar_Click then builds one UNION query over integrated closings, manual closings and
' manual commission entries, and appends the same date and filter clauses to each branch. Each
' grid row keeps hidden keys in cell Tags: the licensee id on "licenciado", the closing date on
' "ano" and the closing id on "mes". The double-click handler and the recalculation button read
' these Tags back to open detail forms, delete manual entries or rerun the commission calculation.
Imports Npgsql

Public Class frmConsultaComissoes

    ''' <summary>
    ''' Shared query buffer for every method on the form; each method starts it with a plain
    ''' assignment before appending, so only the latest query text is kept.
    ''' </summary>
    Dim strSQL As String

    Private Sub frmConsultaComissoes_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' AllowUserToAddRows must stay False, because btnConsultar_Click writes to row RowCount -
        ' 1 right after Rows.Add; an extra placeholder row for new entries would shift that index.
        dtgDados.ReadOnly = True
        dtgDados.AllowUserToAddRows = False
        dtgDados.AllowUserToResizeRows = False

        ' Both filter lists are filled before the user can query, since btnConsultar_Click reads
        ' their selected items.
        Call carregarComissionados()
        CarregaLicenciados()

    End Sub
    ''' <summary>
    ''' The blank first item lets the user clear the licensee filter; btnConsultar_Click treats an
    ''' empty Text as no filter. The other items are sorted by name.
    ''' </summary>
    Private Sub CarregaLicenciados()

        cbxLicenciado.Items.Clear()
        cbxLicenciado.Items.Add("")

        Using conn = GetConnection("")
            conn.Open()

            strSQL = "Select  id, name " & vbCrLf
            strSQL += "FROM licensed" & vbCrLf
            strSQL += "ORDER BY name" & vbCrLf

            Dim drLicenciados As IDataReader
            drLicenciados = getReader(conn, strSQL)

            While drLicenciados.Read

                ' MeuItemData pairs the database id with the display name, and btnConsultar_Click
                ' casts SelectedItem back to read Valor.
                cbxLicenciado.Items.Add(New MeuItemData(drLicenciados.Item("id"), CStr(drLicenciados.Item("name"))))

            End While
            ' The reader is closed inside the Using block, before the connection is disposed.
            drLicenciados.Close()

        End Using

    End Sub


    ''' <summary>
    ''' Fills the commissioned-person filter the same way as CarregaLicenciados, but with no ORDER
    ''' BY, so items appear in whatever order the database returns.
    ''' </summary>
    Public Sub carregarComissionados()

        'limpa combobox
        cbxComissionados.Items.Clear()
        cbxComissionados.Items.Add("")

        Using conn = ConexaoDB.GetConnection("")
            conn.Open()

            'declarar uma sql pra fazer a busca
            strSQL = "SELECT id, name FROM comissionados "

            Using Reader As IDataReader = GalrovioMod.getReader(conn, strSQL)

                'carrega o combobox
                While Reader.Read
                    cbxComissionados.Items.Add(New MeuItemData(Reader.Item("id"), CStr(Reader.Item("name"))))

                End While
                Reader.Close()
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Rebuilds the whole grid from scratch on each call; the manual-entry delete calls it again to
    ''' refresh.
    ''' </summary>
    Sub btnConsultar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConsultar.Click

        dtgDados.Rows.Clear()

        ' The key is the closing month value alone, so each month's fixed amount is added to
        ' totalFixo only once. Example: two rows for March, each with Fixo 500, show 500 twice,
        ' but the second one is red with a tooltip and the total is 500.
        Dim comissionadosFaturados As New Dictionary(Of String, Double)
        Dim totalFixo As Double
        totalFixo = 0

        ' The outer SELECT regroups the union t and sums Valor over rows that match on every other
        ' column. The three branches are integrated closings (Tipo INTEGRADO, with their closing
        ' id), manual closings (id 0) and loose manual entries (id 0, with zero amounts and an
        ' observation). UNION rather than UNION ALL drops rows that are exact duplicates.
        strSQL = "SELECT nomeComissionado, mes_fechamento, id_fechamento, licensed_id, name, SUM(Valor) As Valor, Faturamento, Devolucao, royalties, Ajuste, Fixo as Fixo, Tipo, Nota, observacao FROM" & vbCrLf
        strSQL += "(SELECT c.name as nomeComissionado, f.mes_fechamento, f.fechamento_id as id_fechamento, f.licensed_id, l.name, SUM(valor_comissao) As Valor, f.faturado As Faturamento, f.devolvido As Devolucao, f.royalties, " & vbCrLf
        ' Fixo is the person's fixed commission for that month. Ajuste counts adjustment records,
        ' and the grid only checks whether that count is above zero.
        strSQL += "(SELECT SUM(valor) FROM fechamento_comissao_fixa WHERE comissionado_id=cc.comissionado_id AND mes_fechamento=f.mes_fechamento) as Fixo," & vbCrLf
        strSQL += "(SELECT COUNT(id) FROM fechamento_ajuste WHERE licensed_id=f.licensed_id AND mes_fechamento=f.mes_fechamento) as Ajuste," & vbCrLf
        strSQL += "'INTEGRADO' as Tipo," & vbCrLf
        strSQL += "(SELECT nota_fiscal FROM fechamento_licenciado WHERE licensed_id=f.licensed_id AND mes_fechamento=f.mes_fechamento) As Nota," & vbCrLf
        strSQL += "NULL as observacao" & vbCrLf
        strSQL += "FROM fechamento_licenciado_comissoes f" & vbCrLf
        strSQL += "LEFT JOIN licensed l" & vbCrLf
        strSQL += "ON l.id=f.licensed_id" & vbCrLf
        strSQL += "LEFT JOIN comissionados_comissoes cc" & vbCrLf
        strSQL += "ON cc.id=f.comissao_id" & vbCrLf
        strSQL += "LEFT JOIN comissionados c" & vbCrLf
        strSQL += "ON f.comissionado_id=c.id" & vbCrLf
        strSQL += "WHERE 1=1" & vbCrLf
        ' The range is widened to whole months. Example: a start of 15 March and an end of 10 May
        ' query from 1 March to 31 May.
        strSQL += "AND f.mes_fechamento >=" & "" & cDateSQL(Ultis.firstDayOfMonth(dtpInicial.Value)) & "" & vbCrLf
        strSQL += "AND f.mes_fechamento <=" & "" & cDateSQL(Ultis.lastDayOfMonth(dtpFinal.Value)) & "" & vbCrLf

        ' Each branch has its own WHERE clause, so the licensee and person filters are appended
        ' three times. A blank selection gives an empty Text and adds no filter.
        If cbxLicenciado.Text <> "" Then
            strSQL += "AND f.licensed_id=" & DirectCast(cbxLicenciado.SelectedItem, MeuItemData).Valor & "" & vbCrLf
        End If
        If cbxComissionados.Text <> "" Then
            strSQL += "AND f.comissionado_id=" & DirectCast(cbxComissionados.SelectedItem, MeuItemData).Valor & "" & vbCrLf
        End If

        strSQL += "GROUP BY c.name, f.mes_fechamento, f.fechamento_id, f.licensed_id, l.name, f.faturado, f.devolvido, f.royalties, cc.comissionado_id" & vbCrLf
        strSQL += "UNION" & vbCrLf
        ' The literal 0 in place of id_fechamento marks the row as manual. The double-click and
        ' recalculation code use it to choose calculaComissoesManual.
        strSQL += "SELECT c.name as nomeComissionado, f.mes_fechamento, 0, f.licensed_id, l.name, SUM( valor_comissao) As Valor, fc.valor_faturado As Faturamento, fc.valor_devolucao As Devolucao, fc.royalties," & vbCrLf
        strSQL += "(SELECT valor FROM fechamento_comissao_fixa WHERE comissionado_id=cc.comissionado_id AND mes_fechamento=f.mes_fechamento) as Fixo," & vbCrLf
        strSQL += "(SELECT COUNT(id) FROM fechamento_ajuste WHERE licensed_id=f.licensed_id AND mes_fechamento=f.mes_fechamento) as Ajuste," & vbCrLf
        strSQL += "'MANUAL' as Tipo," & vbCrLf
        strSQL += "(SELECT nota_fiscal FROM fechamento_licenciado_manual WHERE licensed_id=f.licensed_id AND mes_fechamento=f.mes_fechamento) As Nota," & vbCrLf
        strSQL += "NULL as observacao" & vbCrLf
        strSQL += "FROM fechamento_licenciado_comissoes_manual f" & vbCrLf
        strSQL += "LEFT JOIN licensed l" & vbCrLf
        strSQL += "ON l.id=f.licensed_id" & vbCrLf
        strSQL += "LEFT JOIN comissionados_comissoes cc" & vbCrLf
        strSQL += "ON cc.id=f.comissao_id" & vbCrLf
        strSQL += "LEFT JOIN fechamento_licenciado_manual fc" & vbCrLf
        strSQL += "ON fc.licensed_id=f.licensed_id" & vbCrLf
        strSQL += "AND fc.mes_fechamento=f.mes_fechamento" & vbCrLf
        strSQL += "LEFT JOIN comissionados c" & vbCrLf
        strSQL += "ON f.comissionado_id=c.id" & vbCrLf
        strSQL += "WHERE 1=1" & vbCrLf
        strSQL += "AND f.mes_fechamento >=" & "" & cDateSQL(Ultis.firstDayOfMonth(dtpInicial.Value)) & "" & vbCrLf
        strSQL += "AND f.mes_fechamento <=" & "" & cDateSQL(Ultis.lastDayOfMonth(dtpFinal.Value)) & "" & vbCrLf

        If cbxLicenciado.Text <> "" Then
            strSQL += "AND f.licensed_id=" & DirectCast(cbxLicenciado.SelectedItem, MeuItemData).Valor & "" & vbCrLf
        End If
        If cbxComissionados.Text <> "" Then
            strSQL += "AND f.comissionado_id=" & DirectCast(cbxComissionados.SelectedItem, MeuItemData).Valor & "" & vbCrLf
        End If

        strSQL += "GROUP BY c.name, f.mes_fechamento, f.licensed_id, l.name, fc.valor_faturado, fc.valor_devolucao, fc.royalties, cc.comissionado_id, observacao" & vbCrLf
        strSQL += "UNION" & vbCrLf
        ' Loose manual entries have no billing, fixed amount, adjustment or invoice, so those
        ' columns are zero or NULL, and only Valor and observacao carry data.
        strSQL += "SELECT c.name as nomeComissionado, f.mes_fechamento, 0, f.licensed_id, l.name, SUM(valor) As Valor, 0 As Faturamento, 0 As Devolucao, 0," & vbCrLf
        strSQL += "0 as Fixo," & vbCrLf
        strSQL += "0 as Ajuste," & vbCrLf
        strSQL += "'MANUAL' as Tipo," & vbCrLf
        strSQL += "NULL As Nota," & vbCrLf
        strSQL += "f.observacao" & vbCrLf
        strSQL += "FROM fechamento_comissao_manual f" & vbCrLf
        strSQL += "LEFT JOIN licensed l" & vbCrLf
        strSQL += "ON l.id=f.licensed_id" & vbCrLf
        strSQL += "LEFT JOIN comissionados c" & vbCrLf
        strSQL += "ON c.id=f.comissionado_id" & vbCrLf
        strSQL += "WHERE 1=1" & vbCrLf
        strSQL += "AND f.mes_fechamento >=" & "" & cDateSQL(Ultis.firstDayOfMonth(dtpInicial.Value)) & "" & vbCrLf
        strSQL += "AND f.mes_fechamento <=" & "" & cDateSQL(Ultis.lastDayOfMonth(dtpFinal.Value)) & "" & vbCrLf

        If cbxLicenciado.Text <> "" Then
            strSQL += "AND f.licensed_id=" & DirectCast(cbxLicenciado.SelectedItem, MeuItemData).Valor & "" & vbCrLf
        End If
        If cbxComissionados.Text <> "" Then
            strSQL += "AND f.comissionado_id=" & DirectCast(cbxComissionados.SelectedItem, MeuItemData).Valor & "" & vbCrLf
        End If

        strSQL += "GROUP BY c.name, f.mes_fechamento, f.licensed_id, l.name, f.comissionado_id) t" & vbCrLf
        ' Rows are ordered by month and then by licensee name.
        strSQL += "GROUP BY nomeComissionado, mes_fechamento, id_fechamento, licensed_id, name, Faturamento, Devolucao, t.royalties, Ajuste, t.fixo, Tipo, Nota, observacao" & vbCrLf
        strSQL += "ORDER BY mes_fechamento, name" & vbCrLf

        Dim totalComissao As Double = 0
        Using c As NpgsqlConnection = GetConnection("")
            c.Open()
            Using dr As IDataReader = getReader(c, strSQL)
                While dr.Read

                    ' RowCount - 1 always refers to the row just added, because the grid has no
                    ' placeholder row for new entries.
                    dtgDados.Rows.Add()
                    ' The amount is shown as N2 text. The running total is summed from the raw
                    ' value at the end of the loop, not from this text.
                    dtgDados.Item(cComissoes.Index, dtgDados.RowCount - 1).Value = Format(Ultis.mCDec(dr.Item("Valor")), "N2")
                    dtgDados.Item(cComissionado.Index, dtgDados.RowCount - 1).Value = dr.Item("nomeComissionado") & ""
                    dtgDados.Item("licenciado", dtgDados.RowCount - 1).Value = dr.Item("name") & ""
                    ' The Tags hold the keys used later: the licensee id here, the full closing
                    ' date on "ano", and the closing id on "mes" (0 for manual rows).
                    dtgDados.Item("licenciado", dtgDados.RowCount - 1).Tag = Ultis.mCInt(dr.Item("licensed_id"))
                    dtgDados.Item("ano", dtgDados.RowCount - 1).Value = CDate(dr.Item("mes_Fechamento")).Year
                    dtgDados.Item("ano", dtgDados.RowCount - 1).Tag = CDate(dr.Item("mes_Fechamento"))
                    dtgDados.Item("mes", dtgDados.RowCount - 1).Value = Ultis.getNomeMes(CDate(dr.Item("mes_fechamento")).Month)
                    dtgDados.Item("mes", dtgDados.RowCount - 1).Tag = Ultis.mCInt(dr.Item("id_fechamento"))
                    dtgDados.Item("cFaturado", dtgDados.RowCount - 1).Value = Ultis.mCDec(dr.Item("Faturamento"))
                    dtgDados.Item("cDevolucao", dtgDados.RowCount - 1).Value = Ultis.mCDec(dr.Item("Devolucao"))
                    dtgDados.Item("cRoyalties", dtgDados.RowCount - 1).Value = Ultis.mCDec(dr.Item("royalties"))
                    dtgDados.Item("cTipo", dtgDados.RowCount - 1).Value = dr.Item("Tipo") & ""
                    dtgDados.Item("cNota", dtgDados.RowCount - 1).Value = dr.Item("Nota") & ""
                    dtgDados.Item("cObsComissao", dtgDados.RowCount - 1).Value = dr.Item("observacao") & ""

                    ' Any adjustment record for the licensee and month highlights the billed cell
                    ' in gold.
                    If Ultis.mCDec(dr.Item("Ajuste")) > 0 Then
                        dtgDados.Item("cFaturado", dtgDados.RowCount - 1).Style.BackColor = Color.Gold
                        dtgDados.Item("cFaturado", dtgDados.RowCount - 1).ToolTipText = "Possui ajuste financeiro"
                    End If

                    If Ultis.mCDec(dr.Item("Fixo")) > 0 Then
                        If Not comissionadosFaturados.ContainsKey(dr.Item("mes_fechamento")) Then
                            dtgDados.Item("cFixo", dtgDados.RowCount - 1).Value = Ultis.mCDec(dr.Item("Fixo"))
                            comissionadosFaturados.Add(dr.Item("mes_fechamento"), Ultis.mCDec(dr.Item("Fixo")))
                            totalFixo = totalFixo + Ultis.mCDec(dr.Item("Fixo"))
                        Else
                            dtgDados.Item("cFixo", dtgDados.RowCount - 1).Value = Ultis.mCDec(dr.Item("Fixo"))
                            dtgDados.Item("cFixo", dtgDados.RowCount - 1).ToolTipText = "Já contabilizado em outra linha"
                            dtgDados.Item("cFixo", dtgDados.RowCount - 1).Style.ForeColor = Color.Red
                        End If
                    End If

                    totalComissao += Ultis.mCDec(dr.Item("Valor"))

                End While
                dr.Close()
            End Using

        End Using

        'adidiona linha total
        dtgDados.Rows.Add()
        ' Totals row: the commission total is formatted N2, and the fixed total holds only the
        ' first Fixo counted per month.
        dtgDados.Rows(dtgDados.RowCount - 1).DefaultCellStyle.BackColor = Color.LightGreen
        dtgDados.Item("cComissoes", dtgDados.RowCount - 1).Value = Format(totalComissao, "N2")
        dtgDados.Item("cFixo", dtgDados.RowCount - 1).Value = totalFixo
        dtgDados.Item("licenciado", dtgDados.RowCount - 1).Value = "TOTAL:"

    End Sub
    Private Sub btnExportarExcel_Click(sender As Object, e As EventArgs) Handles btnExportarExcel.Click

        ' Exports the grid as currently shown, totals row included.
        Call exportarExcel(dtgDados, True)

    End Sub

    Private Sub dtgDados_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellDoubleClick

        ' A double-click on the header row gives RowIndex -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub

        ' A double-click on the billed column opens the closing behind that row: the manual
        ' closing form for MANUAL rows, the closing report otherwise.
        If e.ColumnIndex = cFaturado.Index Then

            If dtgDados.Item(cTipo.Index, e.RowIndex).Value = "MANUAL" Then

                ' Disposing the default instance first means the next access creates a fresh form,
                ' so the properties must be set after Dispose and before Show.
                frmFechamentoLicenciadoManual.Dispose()
                frmFechamentoLicenciadoManual.licensed_id_externo = dtgDados.Item(licenciado.Index, e.RowIndex).Tag
                frmFechamentoLicenciadoManual.dataFechamento = CDate(dtgDados.Item(ano.Index, e.RowIndex).Tag)
                frmFechamentoLicenciadoManual.Show()

            Else

                frmFechamentoRelatorio.Dispose()
                frmFechamentoRelatorio.dataMes = CDate(dtgDados.Item(ano.Index, e.RowIndex).Tag)
                frmFechamentoRelatorio.idLicenciado = Ultis.mCInt(dtgDados.Item(licenciado.Index, e.RowIndex).Tag)
                frmFechamentoRelatorio.txtLicenciado.Text = CStr(dtgDados.Item(licenciado.Index, e.RowIndex).Value)
                frmFechamentoRelatorio.txtAnoMes.Text = CDate(dtgDados.Item(ano.Index, e.RowIndex).Tag)
                frmFechamentoRelatorio.Show()

            End If
        ElseIf e.ColumnIndex = cComissoes.Index And dtgDados.Item(cTipo.Index, e.RowIndex).Value = "MANUAL" Then
            ' Only MANUAL rows double-clicked in the commission column reach this branch. The
            ' DELETE matches on month and licensee alone, so it removes every manual commission
            ' entry for that pair, and then the grid is requeried.
            If MsgBox("Deseja remover este lançamento manual?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                executaSqlNonQuery("DELETE FROM fechamento_comissao_manual WHERE mes_fechamento=" & cDateSQL(dtgDados.Item(ano.Index, e.RowIndex).Tag) & " AND licensed_id= " & Ultis.mCInt(dtgDados.Item(licenciado.Index, e.RowIndex).Tag))
                Call btnConsultar_Click(sender, e)

            End If
        Else

            ' Any other cell reruns the calculation for the row, but only for users with the
            ' ADMINISTRADOR profile. A closing id above 0 selects the integrated calculation, and
            ' 0 selects the manual one.
            Using connection As NpgsqlConnection = GetConnection("")
                connection.Open()
                If getPerfilUsuarioID(connection, frmMenu.usuarioLogadoID) = "ADMINISTRADOR" Then
                    If Ultis.mCInt(dtgDados.Item("mes", e.RowIndex).Tag) > 0 Then
                        Call calculaComissoes(dtgDados.Item("mes", e.RowIndex).Tag, dtgDados.Item("licenciado", e.RowIndex).Tag, dtgDados.Item("ano", e.RowIndex).Tag)
                    Else
                        Call calculaComissoesManual(dtgDados.Item("licenciado", e.RowIndex).Tag, dtgDados.Item("ano", e.RowIndex).Tag)
                    End If
                End If
            End Using

        End If

    End Sub

    ''' <summary>
    ''' Opens a fresh manual-entry form. The grid is not refreshed afterwards, so a new entry
    ''' appears only on the next query.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnAdicionarManual.Click

        frmFechamentoComissaoManual.Dispose()
        frmFechamentoComissaoManual.Show()

    End Sub
    ''' <summary>
    ''' Reruns the calculation for every grid row, using the same Tag rules as the double-click
    ''' handler. Each row opens its own connection and repeats the profile check, so time grows with
    ''' the number of rows.
    ''' </summary>
    Private Sub btnRecalcularComissoes_Click(sender As Object, e As EventArgs) Handles btnRecalcularComissoes.Click

        If MsgBox("Deseja recalcular todas as comissões dos licenciados abaixo?" & vbNewLine & "Esta ação pode levar muito tempo se você selecionar muitos licenciados.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' The wait cursor stays on until the loop ends, and then the default cursor is
            ' restored before the completion message.
            Cursor = Cursors.WaitCursor
            For i = 0 To dtgDados.Rows.Count - 1
                Using connection As NpgsqlConnection = GetConnection("")
                    connection.Open()
                    If getPerfilUsuarioID(connection, frmMenu.usuarioLogadoID) = "ADMINISTRADOR" Then
                        If Ultis.mCInt(dtgDados.Item("mes", i).Tag) > 0 Then
                            Call calculaComissoes(dtgDados.Item("mes", i).Tag, dtgDados.Item("licenciado", i).Tag, dtgDados.Item("ano", i).Tag)
                        Else
                            Call calculaComissoesManual(dtgDados.Item("licenciado", i).Tag, dtgDados.Item("ano", i).Tag)
                        End If
                    End If
                End Using
            Next
            Cursor = Cursors.Default
            MsgBox("Concluído", MsgBoxStyle.Information)
        End If

    End Sub

End Class
