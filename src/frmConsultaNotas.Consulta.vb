Imports Aspose.Cells
Imports FirebirdSql.Data.FirebirdClient
Imports FluentFTP
Imports Npgsql
Partial Public Class frmConsultaNotas
    Inherits Form

    ''' <summary>
    ''' Rebuilds the invoice grid and the summary grid from one aggregated query. The SQL text is
    ''' assembled in the form field strSQL from fixed SELECT and JOIN parts plus filters read from
    ''' the form's controls. Each result row then becomes one grid row, while running totals are
    ''' summed for the summary grid.
    ''' </summary>
    Public Sub RealizarConsulta()

        ' formataGrid runs first, then the rows are cleared before the query starts, so a failure
        ' further down leaves the grid empty rather than showing the previous results.
        formataGrid()
        dtgDados.Rows.Clear()

        ' cRoyTotal and cRoyTotalDescontado collect royalties depending on which side is larger
        ' per row. cTotalSaida and cTotalEntrada add the SQL sums ValorTotalSaida and
        ' ValorTotalEntrada. vlrTotalSaida and vlrTotalEntrada add the per-row totals computed for
        ' valorTotalNota.
        Dim cRoyTotal As Double = 0
        Dim cRoyTotalDescontado As Double = 0
        Dim cTotalSaida As Double = 0
        Dim cTotalEntrada As Double = 0
        Dim vlrSaida As Object
        Dim vlrTotalNota As Double = 0
        Dim vlrTotalSaida As Double = 0
        Dim vlrTotalEntrada As Double = 0
        Dim col As Object

        Using cnx As NpgsqlConnection = ConexaoDB.GetConnection("")
            cnx.Open()

            ' The select list mixes per-invoice columns with item aggregates, and the trailing
            ' comma continues into the SUM columns appended next. BonificacaoUsuario is a lookup
            ' by bonificacao_user_id that yields NULL when no user matches.
            strSQL = "SELECT inv.integrationid,inv.date, inv.integrationdate, inv.number, inv.serie, inv.licensed_id," &
                     " fil.descricao as filial, inv.eletronickey, lic.name, cli.corporatename, tip.sim_tipo_movimento, inv.cancelled, inv.validated," &
                     " inv.clientinscriptiononclient, inv.complementarinfo, inv.aditionalinfo, inv.cancellationreason, inv.paymentconditionnameonclient," &
                     " inv.conferred, inv.pendencia_externa, inv.information,inv.freightvalue, inv.currency, inv.statuscomferece, inv.id, inv.forceorderautocreation, inv.fechamento_id," &
                     " inv.bonificacao_autorizada, inv.justificativa_bonificacao, (SELECT name FROM users WHERE id=inv.bonificacao_user_id) As BonificacaoUsuario, inv.bonificacao_autorizacao_data," & vbCrLf

            ' ValorTotalDesconto subtracts the discount per unit before multiplying by quantity.
            ' For example, unitValue 10, discount 2 and amount 5 give (10-2)*5 = 40, while
            ' ValorProduto for the same item is 10*5 = 50.
            strSQL &= "SUM((item.unitValue-item.discount)*item.amount) As ValorTotalDesconto, " & vbCrLf
            strSQL &= "SUM(item.unitValue*item.amount) As ValorProduto, " & vbCrLf
            ' The incoming sum subtracts the item discount, but the outgoing sum on the next line
            ' does not. Items whose type is neither value, or whose type row is missing, add 0 to
            ' both sums.
            strSQL &= "SUM(CASE when tip.sim_tipo_movimento = 'ENTRADA' then (item.unitValue-item.discount)*item.amount else 0 end) As ValorTotalEntrada, " & vbCrLf
            strSQL &= "SUM(CASE when tip.sim_tipo_movimento = 'SAIDA' then (item.unitValue)*item.amount else 0 end) As ValorTotalSaida, " & vbCrLf
            strSQL &= "SUM(item.sim_valor_base) As ValorBase, " & vbCrLf
            strSQL &= "SUM(item.sim_royalties) As RoyaltiesTotal, " & vbCrLf
            strSQL &= "SUM(item.sim_royalties_marketing) As RoyaltiesMkt, " & vbCrLf
            strSQL &= "SUM(item.icmss) as st," & vbCrLf
            strSQL &= "SUM(item.ipi) as ipi," & vbCrLf
            strSQL &= "SUM(item.discount) as desconto," & vbCrLf
            strSQL &= "SUM(item.suframavalue) as suframa," & vbCrLf
            ' Charged and returned royalties are summed separately by the type flags so the loop
            ' can compare them per row. An item counts as returned when its type's
            ' sim_desconta_royalties text starts with DEVOLVE.
            strSQL &= "SUM(CASE when tip.sim_cobra_royalties = TRUE then item.sim_royalties else 0 end) As RoyaltiesTotalCobrado, " & vbCrLf
            strSQL &= "SUM(CASE when tip.sim_desconta_royalties LIKE 'DEVOLVE%' then item.sim_royalties else 0 end) As RoyaltiesTotalDescontado, " & vbCrLf


            ' Attachments match on licensee, number and client inscription, and a blank attachment
            ' serie matches any invoice serie. The observation count on the next line requires the
            ' series to be equal.
            strSQL &= "(SELECT COUNT(attach) FROM invoice_attach ata WHERE ata.licensed_id=inv.licensed_id AND ata.number=inv.number " &
                    " AND (ata.serie=inv.serie OR ata.serie='')  AND ata.inscription = inv.clientinscriptiononclient ) As Anexo," & vbCrLf

            strSQL &= "(SELECT COUNT(licensed_id) FROM invoice_obs obs WHERE obs.licensed_id=inv.licensed_id AND obs.numero=inv.number AND obs.serie=inv.serie AND obs.inscription=inv.clientinscriptiononclient) As Obs" & vbCrLf

            strSQL &= "FROM invoice inv" & vbCrLf

            ' The items, type, product and order joins are per item, so every aggregate runs over
            ' item rows. An invoice with no items still appears, with NULL sums.
            strSQL &= "LEFT JOIN invoice_item item" & vbCrLf
            strSQL &= "ON item.invoice_id=inv.id" & vbCrLf

            strSQL &= "LEFT JOIN licensed lic" & vbCrLf
            strSQL &= "ON lic.id=inv.licensed_id" & vbCrLf

            strSQL &= "LEFT JOIN client cli" & vbCrLf
            strSQL &= "ON cli.inscription=inv.clientinscriptiononclient" & vbCrLf

            strSQL &= "LEFT JOIN sim_cfop cfop" & vbCrLf
            ' The CFOP code is cast to text so it can be compared with item.cfopcode.
            strSQL &= "ON CAST( cfop.sim_codigo AS text ) = item.cfopcode AND cfop.licensed_id=inv.licensed_id " & vbCrLf

            strSQL &= "LEFT JOIN sim_tipo_nota tip" & vbCrLf
            strSQL &= "ON tip.id= item.type_id" & vbCrLf

            strSQL &= "LEFT JOIN product pro" & vbCrLf
            strSQL &= "ON pro.id=item.product_id" & vbCrLf

            'Alterções realizadas para a busca do PEDIDO.
            'devido a tabela orders_items_order_item estar desatualizada e o relacionamento com a nota estar defeituoso
            strSQL &= "LEFT JOIN LATERAL (SELECT string_agg(ord_i.code, chr(10)) AS code " & vbCrLf
            ' The lateral subquery is an aggregate without GROUP BY, so it yields exactly one row
            ' per item, with code NULL when the item has no orders. Because of this it does not
            ' multiply the item rows the sums run over. Codes of several orders are joined by line
            ' feeds.
            strSQL &= "FROM invoice_item_order_item inv_order " & vbCrLf
            strSQL &= "join order_item  orderItem " & vbCrLf
            strSQL &= "on orderItem.id = inv_order.orderitems_id " & vbCrLf
            strSQL &= "join orders ord_i " & vbCrLf
            strSQL &= " on ord_i.id = orderItem.order_id WHERE inv_order.invoice_item_id = item.id) ord ON TRUE " & vbCrLf

            ' The branch is matched on licensee and branch code, so invoices with a NULL
            ' filialcode get a NULL filial.
            strSQL &= "LEFT JOIN licensed_filiais fil" & vbCrLf
            strSQL &= "ON inv.licensed_id=fil.licensed_id" & vbCrLf
            strSQL &= "AND inv.filialcode=fil.codigo_filial" & vbCrLf

            ' WHERE 1=1 lets every optional filter below start with AND, whichever of them are
            ' present.
            strSQL &= "WHERE 1=1" & vbCrLf

            ' The form filters apply only when filtroPainel is empty; otherwise that text is
            ' appended in their place and must itself be a valid run of AND conditions. The
            ' country and bonificacao filters after this block apply in both cases.
            If filtroPainel = "" Then

                If Not dtpInicial.Text = "" Then
                    ' chkDataIntegracao picks the column that both date bounds compare against:
                    ' integrationdate when checked, the invoice date otherwise.
                    If chkDataIntegracao.Checked Then

                        strSQL &= "AND inv.integrationdate>=" & cTimeStampSQL(dtpInicial.Text) & vbCrLf

                    Else

                        strSQL &= "AND inv.date>=" & cTimeStampSQL(dtpInicial.Text) & vbCrLf

                    End If
                End If


                If Not txtNome.Text = "" Then

                    ' The input is upper-cased and its single quotes are doubled. PostgreSQL LIKE
                    ' is case-sensitive, so only names stored in upper case at the matching
                    ' letters are found.
                    strSQL &= "AND corporatename LIKE '%" & txtNome.Text.ToUpper.Replace("'", "''") & "%'" & vbCrLf

                End If

                ' Busca pelo "id do pedido", porem esse valor esta sendo salvo no banco referencia do pedido 
                If Not txtPedido.Text = "" Then

                    ' ord.code holds every order code of one item, so a match on any of them keeps
                    ' that item. Item-level filters (this one, movement type, note types, CFOP)
                    ' drop non-matching item rows before grouping, so the invoice's sums then
                    ' cover only the matching items.
                    strSQL &= "AND ord.code LIKE '%" & txtPedido.Text.Replace("'", "''") & "%'" & vbCrLf

                End If

                If Not dtpFinal.Text = "" Then
                    If chkDataIntegracao.Checked Then

                        strSQL &= "AND inv.integrationdate<=" & cTimeFinalSQL(dtpFinal.Text) & vbCrLf

                    Else

                        strSQL &= " AND inv.date<=" & cTimeFinalSQL(dtpFinal.Text) & vbCrLf

                    End If
                End If


                If Not txtNumero.Text = "" Then

                    strSQL &= "AND inv.number LIKE '%" & txtNumero.Text.Replace("'", "''") & "%'" & vbCrLf

                End If

                If Not cbxLicenciado.Text = "" Then

                    Dim licenced_id As Integer
                    ' The selected MeuItemData supplies the numeric licensee id; the displayed
                    ' text is only checked for emptiness.
                    licenced_id = CType(cbxLicenciado.SelectedItem, MeuItemData).Valor
                    strSQL &= "AND inv.licensed_id=" & licenced_id & vbCrLf

                End If

                If Not cbxTipoMovimento.Text = "" Then

                    strSQL &= "AND tip.sim_tipo_movimento=" & cSQLString(cbxTipoMovimento.Text) & vbCrLf

                End If

                If Not cbxValidado.Text = "Todos" Then

                    strSQL &= "AND inv.validated = " & ObterCondicaoValidado() & vbCrLf

                End If

                If Not cbxConferido.Text = "Todos" Then
                    ' Any choice other than "Conferido" selects invoices whose conferred is false
                    ' or NULL, so unset rows count as not conferred.
                    If cbxConferido.Text = "Conferido" Then
                        strSQL &= "AND inv.conferred = true" & vbCrLf
                    Else
                        strSQL &= "AND ( inv.conferred is null  or  inv.conferred = false) " & vbCrLf
                    End If
                End If

                If Not cbxOficial.Text = "Todos" Then
                    If cbxOficial.Text = "Oficial" Then
                        strSQL &= "And lic.oficial = 't'" & vbCrLf
                    Else
                        strSQL &= "And lic.oficial <> 't'" & vbCrLf
                    End If
                End If

                If Not cbxFilial.Text = "" Then
                    ' There are three cases. "Matriz" selects invoices with no branch code,
                    ' "Todas" adds no filter, and any other text filters by the selected item's
                    ' branch code.
                    If cbxFilial.Text = "Matriz" Then
                        strSQL &= "And inv.filialcode IS NULL" & vbCrLf
                    Else
                        If Not cbxFilial.Text = "Todas" Then
                            strSQL &= "And inv.filialcode =" & cSQLString(CType(cbxFilial.SelectedItem, MeuItemData).Valor) & vbCrLf

                        End If


                    End If

                End If

                If Not txtCNPJ.Text = "" Then

                    ' Dots, slashes and dashes are stripped, so an entry like 11.222.333/0001-44
                    ' is compared as 11222333000144 with the stored inscription.
                    cnpjFormt = txtCNPJ.Text.Replace(".", "").Replace("/", "").Replace("-", "")

                    strSQL &= "AND inv.clientinscriptiononclient='" & cnpjFormt.Replace("'", "''") & "'" & vbCrLf


                End If

                If Not cbxClassificacao.Text = "" Then
                    strSQL &= "AND cli.classification_id=" & CType(cbxClassificacao.SelectedItem, MeuItemData).Valor & vbCrLf
                End If

                If Not txtChave.Text = "" Then
                    strSQL &= "AND inv.eletronickey like '%" & txtChave.Text.Replace("'", "''") & "%'" & vbCrLf
                End If

                ' Builds an IN list from each checked type's Valor, passed through cSQLString,
                ' with a comma before every value but the first. With two checked types, the text
                ' becomes tip.id IN (first,second).
                If chkTiposDeNotas.CheckedItems.Count > 0 Then
                    strSQL &= "AND tip.id IN ("
                    Dim cont As Integer = 0
                    For Each _item In chkTiposDeNotas.CheckedItems
                        Dim aux As Object
                        aux = _item.Valor
                        If cont > 0 Then
                            strSQL &= ","
                        End If
                        cont += 1
                        strSQL &= cSQLString(aux)
                    Next
                    strSQL &= ")" & vbCrLf
                End If


                ' A cbxCancelado value of 2 keeps cancelled invoices and 3 keeps the others; any
                ' other value adds no filter. The cast expects an item to be selected.
                Select Case CType(cbxCancelado.SelectedItem, MeuItemData).Valor

                    Case 2
                        strSQL &= "AND inv.cancelled='t'" & vbCrLf

                    Case 3
                        strSQL &= "AND inv.cancelled='f'" & vbCrLf

                End Select

                ' Values 2 through 7 each select one statuscomferece condition, with 6 selecting
                ' rows that have no status; any other value adds no filter.
                vlrSaida = CType(cbxConferenciaXML.SelectedItem, MeuItemData).Valor

                Select Case vlrSaida
                    Case 2

                        strSQL &= "AND inv.statuscomferece='X'" & vbCrLf

                    Case 3

                        strSQL &= "AND inv.statuscomferece='D'" & vbCrLf

                    Case 4

                        strSQL &= "AND inv.statuscomferece='I'" & vbCrLf

                    Case 5

                        strSQL &= "AND inv.statuscomferece='R'" & vbCrLf

                    Case 6

                        strSQL &= "AND inv.statuscomferece is null" & vbCrLf

                    Case 7

                        strSQL &= "AND inv.statuscomferece='A'" & vbCrLf

                End Select


                ' get_origem_produtos_nota is evaluated in the database per invoice id; only the
                ' texts TERCEIROS and PROPRIOS add a filter.
                If cbxOrigem.Text = "TERCEIROS" Then
                    strSQL &= "AND get_origem_produtos_nota(inv.id)='TERCEIROS'" & vbCrLf
                ElseIf cbxOrigem.Text = "PROPRIOS" Then
                    strSQL &= "AND get_origem_produtos_nota(inv.id)='PROPRIOS'" & vbCrLf
                End If



                If Not txtEan.Text = "" Then

                    ' Unlike the item-level filters, the EAN test uses a subquery over all items
                    ' of the invoice. The invoice row is kept or dropped as a whole, and its sums
                    ' still cover every item.
                    strSQL &= "AND " & cSQLString(txtEan.Text) & " IN (SELECT producteanonclient FROM invoice_item WHERE invoice_id=inv.id)" & vbCrLf

                End If

                If Not txtCFOP.Text = "" Then

                    strSQL &= "AND item.cfopcode IN (" & vbCrLf
                    Dim cont As Integer = 0
                    ' The CFOP text is split on commas with no trimming, so "5102, 6102" yields a
                    ' second code with a leading space. cont becomes 1 after the first code, so
                    ' commas go only between codes.
                    For Each _item In Split(txtCFOP.Text, ",")

                        If cont = 1 Then strSQL &= "," & vbCrLf

                        strSQL &= cSQLString(_item) & vbCrLf
                        cont = 1

                    Next

                    strSQL &= ")" & vbCrLf

                End If

                ' The filter applies only while the checkbox is visible, so hiding it disables the
                ' filter even if the box stays checked.
                If chkBonificacao.Visible AndAlso chkBonificacao.Checked Then
                    strSQL &= "AND inv.bonificacao_autorizada='f'" & vbCrLf
                End If
                If Not txtReferencia.Text = "" Then
                    ' The reference search also uses a subquery over all invoice items and
                    ' compares the upper-cased reference with the upper-cased input. An invoice
                    ' passes when at least one item matches.
                    strSQL &= " AND (SELECT COUNT(invitem.id) FROM invoice_item invitem LEFT JOIN product prod ON invitem.product_id=prod.id WHERE invitem.invoice_id=inv.id AND UPPER(prod.reference) LIKE '%" & UCase(txtReferencia.Text).Replace("'", "''") & "%')>0" & vbCrLf
                End If
            Else
                strSQL &= filtroPainel & vbCrLf
            End If


            If Not cbxPais.Text = "" Then
                ' Both sides are upper-cased, so the country comparison ignores case.
                strSQL &= "AND UPPER(cli.country) =" & cSQLString(UCase(cbxPais.Text)) & vbCrLf
            End If

            If Not cbxBonificacao.Text = "" Then
                ' Only these two exact texts add a filter; any other non-empty value adds nothing.
                If cbxBonificacao.Text = "Autorizada" Then
                    strSQL &= "AND inv.bonificacao_autorizada='t'"
                End If
                If cbxBonificacao.Text = "Não autorizada" Then
                    strSQL &= "AND inv.bonificacao_autorizada='f'"
                End If
            End If

            ' The grouping includes tip.sim_tipo_movimento, so an invoice whose items have more
            ' than one movement type returns one row per type, each with that type's sums.
            strSQL &= "GROUP BY inv.date, inv.integrationdate, inv.number, inv.serie, inv.licensed_id, inv.eletronickey, lic.name, fil.descricao, cli.corporatename, inv.cancelled, inv.validated," _
                    & " tip.sim_tipo_movimento, inv.clientinscriptiononclient, inv.complementarinfo, inv.aditionalinfo, inv.cancellationreason," _
                    & " inv.paymentconditionnameonclient, inv.conferred, inv.information, inv.freightvalue,inv.currency,inv.statuscomferece, inv.id, inv.fechamento_id," _
                    & " inv.bonificacao_autorizada, inv.justificativa_bonificacao, inv.bonificacao_user_id, inv.bonificacao_autorizacao_data " & vbCrLf

            ' Rows come ordered by date and then number, and the grid receives them in that order.
            strSQL &= "ORDER BY inv.date, inv.number" & vbCrLf

            Dim reader As IDataReader = getReader(cnx, strSQL)

            ' Each result row appends one grid row, and every cell for it is addressed through
            ' RowCount - 1, the row just added.
            While reader.Read

                dtgDados.Rows.Add()

                'FORMATAR O GRID PARA MOSTRAR OS DADOS
                If Not IsDBNull(reader("date")) Then
                    dtgDados.Item("data", dtgDados.RowCount - 1).Value = CDate(reader("date"))
                End If

                If Not IsDBNull(reader("integrationdate")) Then
                    dtgDados.Item("cDataIntegracao", dtgDados.RowCount - 1).Value = CDate(reader("integrationdate"))
                End If

                ' The numero cell holds the invoice number as its Value and the integrationid in
                ' its Tag, so readers of that Tag get the integration id.
                dtgDados.Item("numero", dtgDados.RowCount - 1).Value = reader("number") & ""

                ' Armazena idIntegration
                dtgDados.Item("numero", dtgDados.RowCount - 1).Tag = reader("integrationid") & ""

                dtgDados.Item("serie", dtgDados.RowCount - 1).Value = reader("serie") & ""
                dtgDados.Item("licenciado", dtgDados.RowCount - 1).Value = reader("name") & ""
                dtgDados.Item("licensed_id", dtgDados.RowCount - 1).Value = reader("licensed_id") & ""
                dtgDados.Item("cFilial", dtgDados.RowCount - 1).Value = reader("filial") & ""

                dtgDados.Item("chaveEletronica", dtgDados.RowCount - 1).Value = reader("eletronickey") & ""

                dtgDados.Item("cliente", dtgDados.RowCount - 1).Value = reader("corporatename") & ""

                dtgDados.Item("tipoMovimento", dtgDados.RowCount - 1).Value = reader("sim_tipo_movimento") & ""

                dtgDados.Item("totalProdutos", dtgDados.RowCount - 1).Value = Format(mCDec(reader("ValorProduto")), "N2")
                dtgDados.Item("baseCalculo", dtgDados.RowCount - 1).Value = Format(mCDec(reader("ValorBase")), "N2")
                dtgDados.Item("royalties", dtgDados.RowCount - 1).Value = Format(mCDec(reader("RoyaltiesTotal")), "N2")
                dtgDados.Item("cRoyMkt", dtgDados.RowCount - 1).Value = Format(mCDec(reader("RoyaltiesMkt")), "N2")
                dtgDados.Item("moeda", dtgDados.RowCount - 1).Value = "" & reader("currency") & ""

                dtgDados.Item("idinvoice", dtgDados.RowCount - 1).Value = "" & reader("id")
                dtgDados.Item("forceorderautocreation", dtgDados.RowCount - 1).Value = "" & reader("forceorderautocreation")
                dtgDados.Item("fechamentoid", dtgDados.RowCount - 1).Value = "" & reader("fechamento_id")

                ' cFechada is set to SIM only when fechamento_id is positive; otherwise the new
                ' row's cell is left untouched.
                If mCInt(reader("fechamento_id")) > 0 Then
                    dtgDados.Item("cFechada", dtgDados.RowCount - 1).Value = "SIM"
                End If


                ' Boolean columns are compared through their string form, so only a true value
                ' yields "True"; NULL and false leave the cell empty.
                If "" & reader("validated") = "True" Then
                    dtgDados.Item("validado", dtgDados.RowCount - 1).Value = "X"
                End If

                col = "" & reader("statuscomferece") & ""

                ' The status image defaults to index 4 with comparer value 4, and this stays for a
                ' NULL or unlisted status. Each listed letter overwrites both the image and the
                ' numeric value in conferenciaXMLComparer.
                dtgDados.Item("conferenciaXML", dtgDados.RowCount - 1).Value = ImageListXML.Images.Item(4)
                dtgDados.Item("conferenciaXMLComparer", dtgDados.RowCount - 1).Value = 4

                Select Case col
                    Case "X"
                        dtgDados.Item("conferenciaXMLComparer", dtgDados.RowCount - 1).Value = 0
                        dtgDados.Item("conferenciaXML", dtgDados.RowCount - 1).Value = ImageListXML.Images.Item(0)
                    Case "D"
                        dtgDados.Item("conferenciaXMLComparer", dtgDados.RowCount - 1).Value = 1
                        dtgDados.Item("conferenciaXML", dtgDados.RowCount - 1).Value = ImageListXML.Images.Item(1)
                    Case "I"
                        dtgDados.Item("conferenciaXMLComparer", dtgDados.RowCount - 1).Value = 2
                        dtgDados.Item("conferenciaXML", dtgDados.RowCount - 1).Value = ImageListXML.Images.Item(2)
                    Case "R"
                        dtgDados.Item("conferenciaXMLComparer", dtgDados.RowCount - 1).Value = 3
                        dtgDados.Item("conferenciaXML", dtgDados.RowCount - 1).Value = ImageListXML.Images.Item(3)
                    Case "A"
                        dtgDados.Item("conferenciaXMLComparer", dtgDados.RowCount - 1).Value = 3
                        dtgDados.Item("conferenciaXML", dtgDados.RowCount - 1).Value = ImageListXML.Images.Item(5)
                End Select

                dtgDados.Item("clientinscriptiononclient", dtgDados.RowCount - 1).Value = "" & reader("clientinscriptiononclient") & ""
                dtgDados.Item("complementarinfo", dtgDados.RowCount - 1).Value = "" & reader("complementarinfo") & ""
                dtgDados.Item("aditionalinfo", dtgDados.RowCount - 1).Value = "" & reader("aditionalinfo") & ""
                dtgDados.Item("cancellationreason", dtgDados.RowCount - 1).Value = "" & reader("cancellationreason") & ""
                dtgDados.Item("information", dtgDados.RowCount - 1).Value = "" & reader("information") & ""

                ' For example, charged 150 and returned 40 adds 150 to cRoyTotal and turns the
                ' royalties cell green. Charged 0 and returned 40 adds 40 to cRoyTotalDescontado
                ' in red. Equal amounts replace the cell text with "0" and add nothing.
                Dim vRoyCobrado As Double = mCDec(reader("RoyaltiesTotalCobrado"))
                Dim vRoyDescontado As Double = mCDec(reader("RoyaltiesTotalDescontado"))

                'Igual na view.
                If vRoyCobrado > vRoyDescontado Then

                    cRoyTotal += vRoyCobrado

                    dtgDados.Item("royalties", dtgDados.RowCount - 1).Style.ForeColor = Color.Green

                ElseIf vRoyCobrado < vRoyDescontado Then

                    cRoyTotalDescontado += vRoyDescontado

                    dtgDados.Item("royalties", dtgDados.RowCount - 1).Style.ForeColor = Color.Red

                Else

                    dtgDados.Item("royalties", dtgDados.RowCount - 1).Value = "0"

                End If

                ' anexoComparer keeps the attachment count as text beside the icon. No attachments
                ' shows image 1, and any attachment shows image 0. Observations show image 2 when
                ' present and image 1 otherwise.
                dtgDados.Item("anexoComparer", dtgDados.RowCount - 1).Value = "" & reader("Anexo")

                If mCInt(reader("Anexo")) = 0 Then
                    dtgDados.Item("anexo", dtgDados.RowCount - 1).Value = ImageList1.Images.Item(1)
                Else
                    dtgDados.Item("anexo", dtgDados.RowCount - 1).Value = ImageList1.Images.Item(0)
                End If

                If mCInt(reader("obs")) > 0 Then
                    dtgDados.Item("obs", dtgDados.RowCount - 1).Value = ImageList1.Images.Item(2)
                Else
                    dtgDados.Item("obs", dtgDados.RowCount - 1).Value = ImageList1.Images.Item(1)
                End If

                ' Cancelled invoices get red text only in the date, number and serie cells.
                If reader("cancelled") = True Then
                    dtgDados.Item("data", dtgDados.RowCount - 1).Style.ForeColor = Color.Red
                    dtgDados.Item("numero", dtgDados.RowCount - 1).Style.ForeColor = Color.Red
                    dtgDados.Item("serie", dtgDados.RowCount - 1).Style.ForeColor = Color.Red
                End If

                dtgDados.Item("condPgto", dtgDados.RowCount - 1).Value = "" & reader("paymentconditionnameonclient") & ""

                If "" & reader("conferred") = "True" Then

                    dtgDados.Item("conferido", dtgDados.RowCount - 1).Value = "X"
                    dtgDados.Item("conf_aux", dtgDados.RowCount - 1).Value = True

                End If

                ' A true pendencia_externa is stored in the conferido cell's Tag, regardless of
                ' whether the invoice is conferred.
                If "" & reader("pendencia_externa") = "True" Then
                    dtgDados.Item("conferido", dtgDados.RowCount - 1).Tag = True
                End If

                ' These add the SQL-side sums, so they follow the query's split by movement type.
                ' An invoice with items of both types contributes to both through its two rows.
                cTotalSaida += mCDec(reader("ValorTotalSaida"))
                cTotalEntrada += mCDec(reader("ValorTotalEntrada"))

                ' IdNota is overwritten for every row, so after the loop it holds the
                ' integrationid of the last row read.
                IdNota = reader("integrationid")

                dtgDados.Item("ValorFrete", dtgDados.RowCount - 1).Value = Format(mCDec(reader("freightvalue")), "N2")
                dtgDados.Item("desconto", dtgDados.RowCount - 1).Value = Format(mCDec(reader("desconto")), "N2")
                dtgDados.Item("ipi", dtgDados.RowCount - 1).Value = Format(mCDec(reader("ipi")), "N2")
                dtgDados.Item("suframa", dtgDados.RowCount - 1).Value = Format(mCDec(reader("suframa")), "N2")

                If Not IsDBNull(reader("bonificacao_autorizada")) Then
                    If reader("bonificacao_autorizada") = "True" Then
                        dtgDados.Item("cBonificacao", dtgDados.RowCount - 1).Value = "SIM"
                        ' The Tag text combines the justification, a blank line, and who decided
                        ' and when; an empty user name is shown as SISTEMA. Rows with a NULL
                        ' bonificacao_autorizada get neither a value nor a tag.
                        dtgDados.Item("cBonificacao", dtgDados.RowCount - 1).Tag =
                            reader("justificativa_bonificacao") & vbCrLf & vbCrLf &
                            "Autorizado Por: " & IIf(reader("BonificacaoUsuario") & "" = "", "SISTEMA", reader("BonificacaoUsuario")) & " em " & reader("bonificacao_autorizacao_data")
                    Else
                        dtgDados.Item("cBonificacao", dtgDados.RowCount - 1).Value = "NAO"
                        dtgDados.Item("cBonificacao", dtgDados.RowCount - 1).Tag =
                            reader("justificativa_bonificacao") & vbCrLf & vbCrLf &
                            "Reprovado Por: " & IIf(reader("BonificacaoUsuario") & "" = "", "SISTEMA", reader("BonificacaoUsuario")) & " em " & reader("bonificacao_autorizacao_data")
                    End If
                End If

                vlrTotalNota = 0

                ' Invoice total is the discounted item value plus ST, IPI and freight, minus
                ' Suframa: 1000 + 50 + 30 + 20 - 10 = 1090. freightvalue is a grouped invoice
                ' column, so it is added once per row rather than once per item.
                vlrTotalNota = mCDec(reader("ValorTotalDesconto")) + mCDec(reader("st")) + mCDec(reader("ipi")) + mCDec(reader("freightvalue"))

                vlrTotalNota -= mCDec(reader("suframa"))

                dtgDados.Item("valorTotalNota", dtgDados.RowCount - 1).Value = Format(vlrTotalNota, "N2")

                ' The computed total goes into the outgoing or incoming sum by the row's movement
                ' type. Rows with any other or an empty type go into neither.
                If "" & reader("sim_tipo_movimento") = "SAIDA" Then

                    vlrTotalSaida += vlrTotalNota

                End If

                If "" & reader("sim_tipo_movimento") = "ENTRADA" Then

                    vlrTotalEntrada += vlrTotalNota

                End If

            End While


            reader.Close()

        End Using

        ' The branch column's visibility follows chkFiliais after loading, whichever filter path
        ' was used.
        dtgDados.Columns(cFilial.Index).Visible = chkFiliais.Checked

        ' Column 1, rows 0 to 2, shows charged royalties, returned royalties and their difference;
        ' 150 and 40 give 110.
        dtgResumo.Item(1, 0).Value = Format(cRoyTotal, "N2")
        dtgResumo.Item(1, 1).Value = Format(cRoyTotalDescontado, "N2")
        dtgResumo.Item(1, 2).Value = Format(cRoyTotal - cRoyTotalDescontado, "N2")

        ' Rows 3 and 4 use the per-row computed totals, while rows 5 to 7 use the SQL sums and
        ' their difference.
        dtgResumo.Item(1, 3).Value = Format(vlrTotalSaida, "N2")
        dtgResumo.Item(1, 4).Value = Format(vlrTotalEntrada, "N2")

        dtgResumo.Item(1, 5).Value = Format(cTotalSaida, "N2")
        dtgResumo.Item(1, 6).Value = Format(cTotalEntrada, "N2")
        dtgResumo.Item(1, 7).Value = Format(cTotalSaida - cTotalEntrada, "N2")

        ' Row 8 shows the grid's row count, which is one row per invoice and movement type rather
        ' than one per distinct invoice.
        dtgResumo.Item(1, 8).Value = dtgDados.RowCount

    End Sub

End Class
