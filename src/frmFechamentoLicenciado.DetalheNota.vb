' Opens a read-only detail window for an invoice double-clicked in the sales grid or the returns
' grid of this licensee closing form. Each grid handler reads the invoice number and series from
' the clicked row and looks up the invoice id for the current licensee. It then passes that id and
' the row index to detalhaNota. detalhaNota runs one grouped query for the invoice header and
' total, copies the result into the default frmDetalhaItensNota instance and shows it. All three
' methods overwrite the form-level strSQL field and read idLicenciado.
Imports Npgsql

Partial Public Class frmFechamentoLicenciado
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An id of zero or less does nothing. The grid handlers pass zero when their lookup finds no
    ''' invoice. linha is handed through unchanged as the detail form's linhaSelecionada.
    ''' </summary>
    Public Sub detalhaNota(ByVal invoice_id As Integer, linha As Integer)
        If invoice_id > 0 Then
            Using FConnPG = ConexaoDB.GetConnection("")
                FConnPG.Open()

                strSQL = "SELECT inv.number" & vbCrLf
                strSQL = strSQL + ",inv.date" & vbCrLf
                strSQL = strSQL + ",inv.serie" & vbCrLf
                strSQL = strSQL + ",inv.validated" & vbCrLf
                strSQL = strSQL + ",inv.clientinscriptiononclient" & vbCrLf
                strSQL = strSQL + ",inv.eletronickey" & vbCrLf
                strSQL = strSQL + ",inv.complementarinfo" & vbCrLf
                strSQL = strSQL + ",inv.conferred" & vbCrLf
                strSQL = strSQL + ",inv.aditionalinfo" & vbCrLf
                ' Each item contributes (unitValue - discount) * amount + ipi + icmss -
                ' suframavalue. For example, an item at 10 with discount 1, amount 3, ipi 2, icmss
                ' 1 and suframavalue 0 gives 30; with a second item worth 20 and freight 5,
                ' ValorNota is 55. With no items, the LEFT JOIN leaves the item columns NULL, so
                ' the SUM and ValorNota are NULL.
                strSQL = strSQL + ",SUM(((i.unitValue-i.discount)*i.amount)+i.ipi+i.icmss-i.suframavalue)+inv.freightvalue As ValorNota" & vbCrLf
                strSQL = strSQL + ",inv.freightvalue" & vbCrLf
                strSQL = strSQL + ",inv.cancellationreason" & vbCrLf
                strSQL = strSQL + ",inv.currency" & vbCrLf
                strSQL = strSQL + ",c.corporatename" & vbCrLf
                strSQL = strSQL + ",inv.information" & vbCrLf
                strSQL = strSQL + ",inv.forceorderautocreation" & vbCrLf
                strSQL = strSQL + ",MAX(t.sim_tipo_movimento) As sim_tipo_movimento" & vbCrLf
                strSQL = strSQL + ",inv.paymentconditionnameonclient" & vbCrLf
                strSQL = strSQL + "FROM invoice inv" & vbCrLf
                strSQL = strSQL + "LEFT JOIN invoice_item i" & vbCrLf
                strSQL = strSQL + "ON i.invoice_id=inv.id" & vbCrLf
                strSQL = strSQL + "LEFT JOIN client c" & vbCrLf
                ' The client is matched by inscription, not by id. If no client matches,
                ' corporatename comes back NULL and the name box ends up empty.
                strSQL = strSQL + "ON inv.clientinscriptiononclient=c.inscription" & vbCrLf
                strSQL = strSQL + "LEFT JOIN sim_tipo_nota t" & vbCrLf
                strSQL = strSQL + "ON t.id= i.type_id" & vbCrLf
                strSQL = strSQL + "WHERE inv.id=" & invoice_id & vbCrLf
                ' sim_tipo_movimento is aggregated over the items, so items of different movement
                ' types still yield one row. Its ValorNota covers all the items and adds the
                ' freight once.
                strSQL = strSQL + "GROUP BY inv.number, inv.date, inv.serie, inv.validated, inv.clientinscriptiononclient, inv.eletronickey , inv.complementarinfo, inv.conferred, inv.aditionalinfo, inv.freightvalue, inv.cancellationreason, inv.currency, c.corporatename, inv.information, inv.forceorderautocreation, inv.paymentconditionnameonclient" & vbCrLf

                Using dr = GalrovioMod.getReader(FConnPG, strSQL)
                    Do While dr.Read

                        ' Disposing the default instance makes the next reference to
                        ' frmDetalhaItensNota create a new form. This closes any detail window
                        ' already open and resets every property to its default. The steps below
                        ' depend on that reset, because some values are only ever set, never
                        ' cleared.
                        frmDetalhaItensNota.Dispose()

                        frmDetalhaItensNota.licenciado = idLicenciado
                        frmDetalhaItensNota.dataNota = dr("date")
                        frmDetalhaItensNota.idInvoice = invoice_id
                        ' Appending "" turns a NULL column into an empty string before it is
                        ' assigned to a text property.
                        frmDetalhaItensNota.nota = dr("number") & ""
                        frmDetalhaItensNota.serie = dr("serie") & ""
                        ' validated is compared as the text "True". Only the true case is
                        ' assigned, so a non-validated invoice keeps the false default of the
                        ' freshly created form.
                        If dr("validated") = "True" Then
                            frmDetalhaItensNota.notaValidada = True
                        End If
                        frmDetalhaItensNota.inscription = dr("clientinscriptiononclient") & ""
                        frmDetalhaItensNota.txtVlrTotalNota.Text = Ultis.mCDec(dr("ValorNota"))
                        frmDetalhaItensNota.txtCnpj.Text = dr("clientinscriptiononclient") & ""
                        frmDetalhaItensNota.txtInformacaoComplementar.Text = dr("complementarinfo") & ""
                        frmDetalhaItensNota.txtInformacaoAdicional.Text = dr("aditionalinfo") & ""
                        frmDetalhaItensNota.txtLicenciado.Text = txtLicenciado.Text
                        frmDetalhaItensNota.txtMotivoCancelamento.Text = dr("cancellationreason") & ""
                        frmDetalhaItensNota.txtNota.Text = dr("number") & ""
                        frmDetalhaItensNota.txtData.Text = dr("date") & ""
                        frmDetalhaItensNota.txtMoeda.Text = dr("currency") & ""
                        frmDetalhaItensNota.txtNomeCliente.Text = dr("corporatename") & ""
                        frmDetalhaItensNota.txtCondPgto.Text = dr("paymentconditionnameonclient") & ""
                        frmDetalhaItensNota.txtChaveNFE.Text = dr("eletronickey") & ""
                        frmDetalhaItensNota.forceorderautocreation = dr("forceorderautocreation") & ""
                        frmDetalhaItensNota.txtObservacao.Text = dr("information") & ""
                        frmDetalhaItensNota.txtValorFrete.Text = Ultis.mCDec(dr("freightvalue"))
                        frmDetalhaItensNota.tipoMovimentoNota = dr("sim_tipo_movimento") & ""
                        ' The same total goes into the display box above and into this numeric
                        ' property.
                        frmDetalhaItensNota.valorTotalNota = Ultis.mCDec(dr("ValorNota"))
                        frmDetalhaItensNota.linhaSelecionada = linha
                        frmDetalhaItensNota.leitura = True
                        ' A NULL conferred value is skipped, which leaves the checkbox at the new
                        ' instance's default instead of converting DBNull to Boolean.
                        If (Not IsDBNull(dr("conferred"))) Then
                            frmDetalhaItensNota.ckConferido.Checked = dr("conferred")
                        End If

                        ' Show is modeless, so detalhaNota returns while the detail window stays
                        ' open.
                        frmDetalhaItensNota.Show()

                    Loop
                    dr.close()
                End Using
            End Using
        End If
    End Sub

    ''' <summary>
    ''' A RowIndex of -1 is the column header, so header double-clicks are ignored.
    ''' </summary>
    Private Sub dtgVendas_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgVendas.CellDoubleClick
        If (e.RowIndex >= 0) Then
            Dim invoice_id As Integer = 0
            Using FConnPG = ConexaoDB.GetConnection("")
                FConnPG.Open()
                ' The invoice is matched on licensee, number and series. If several rows match,
                ' the loop below keeps the last id. If none match, invoice_id stays 0.
                strSQL = "SELECT id FROM invoice WHERE licensed_id=" & idLicenciado & " AND number=" & GalrovioMod.cSQLString(dtgVendas.Item("vNota", e.RowIndex).Value) & " AND serie=" & GalrovioMod.cSQLString(dtgVendas.Item("vSerie", e.RowIndex).Value)
                Using dr = GalrovioMod.getReader(FConnPG, strSQL)
                    Do While dr.Read
                        invoice_id = Ultis.mCInt(dr("id"))
                    Loop
                    dr.Close()
                End Using
            End Using
            ' The clicked row index becomes the detail form's linhaSelecionada.
            detalhaNota(invoice_id, e.RowIndex)
        End If
    End Sub

    ''' <summary>
    ''' Works the same way as the sales grid handler, but reads the dNota, dSerie and dCnpj columns.
    ''' </summary>
    Private Sub dtgDevolucao_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDevolucao.CellDoubleClick
        If (e.RowIndex >= 0) Then
            Dim invoice_id As Integer = 0
            Using FConnPG = ConexaoDB.GetConnection("")
                FConnPG.Open()
                ' Besides number and series, the returns lookup also requires the client
                ' inscription to match the row's dCnpj value.
                strSQL = "SELECT id FROM invoice WHERE licensed_id=" & idLicenciado & " AND number=" & GalrovioMod.cSQLString(dtgDevolucao.Item("dNota", e.RowIndex).Value) & " AND serie=" & GalrovioMod.cSQLString(dtgDevolucao.Item("dSerie", e.RowIndex).Value) & " AND clientinscriptiononclient=" & GalrovioMod.cSQLString(dtgDevolucao.Item("dCnpj", e.RowIndex).Value)
                Using dr = GalrovioMod.getReader(FConnPG, strSQL)
                    Do While dr.Read
                        invoice_id = Ultis.mCInt(dr("id"))
                    Loop
                    dr.Close()
                End Using
            End Using
            detalhaNota(invoice_id, e.RowIndex)
        End If
    End Sub


End Class
