' Windows form that lists e-commerce closing records from PostgreSQL within a date range,
' optionally filtered by store. On load it fills the store combo box. The search button fills the
' grid, and each row keeps the ids and period in hidden cell Tags. Double-clicking a row passes
' those Tags to the detail form and opens it.
Imports Npgsql

Public Class frmConsultaFechamentosEcomRealizados
    ''' <summary>
    ''' Shared by both query methods; each one rebuilds it before running its query.
    ''' </summary>
    Dim strSQL As String


    Private Sub frmFechamentosPendentesEcom_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dtgDados.AllowUserToAddRows = False
        carregarDocas()

    End Sub

    Sub carregaFechamentos()
        dtgDados.Rows.Clear()
        strSQL = "SELECT f.data_inicial,f.id,l.id as id_loja, l.cnpj, l.descricao, f.valor_final_repasse
					FROM fechamento f 
					LEFT JOIN lojas l 
					ON l.id=f.id_loja
					WHERE data_inicial>=" + GalrovioMod.cDateSQL(dtpInicial.Value) + "
					AND data_inicial <=" + GalrovioMod.cDateSQL(dtpFinal.Value) + "
				    "

        ' An empty Text means the blank first entry added in carregarDocas is chosen, so no store
        ' filter is applied.
        If cbxDoca.Text <> "" Then
            strSQL &= " AND id_loja=" & CType(cbxDoca.SelectedItem, MeuItemData).Valor & vbCrLf

        End If

        ' The earlier fragments end in whitespace or vbCrLf, so ORDER BY can follow without a
        ' leading space.
        strSQL &= "ORDER BY f.data_inicial, l.descricao"

        Using conn As NpgsqlConnection = ConexaoDB.GetConnectionFechamentoEcommerce("")

            conn.Open()

            Using d As IDataReader = GalrovioMod.getReader(conn, strSQL)

                While d.Read
                    dtgDados.Rows.Add()
                    dtgDados(cAnoMes.Index, dtgDados.RowCount - 1).Value = CDate(d("data_inicial"))
                    ' The Value shows the full date, while the Tag holds the first day of that
                    ' month, which the double-click handler reads as the record's period.
                    dtgDados(cAnoMes.Index, dtgDados.RowCount - 1).Tag = Ultis.firstDayOfMonth(CDate(d("data_inicial")))
                    dtgDados(cCnpj.Index, dtgDados.RowCount - 1).Tag = Ultis.mCInt(d("id_loja"))
                    dtgDados(cCnpj.Index, dtgDados.RowCount - 1).Value = d("cnpj") & ""

                    dtgDados(cNome.Index, dtgDados.RowCount - 1).Value = d("descricao") & ""
                    ' The closing id is kept on the name column and the store id on the CNPJ
                    ' column; the double-click handler reads them from there.
                    dtgDados(cNome.Index, dtgDados.RowCount - 1).Tag = Ultis.mCInt(d("id"))

                    dtgDados(cValorFinalRepasse.Index, dtgDados.RowCount - 1).Value = Ultis.mCDec(d("valor_final_repasse"))

                End While
                d.Close()

            End Using

        End Using
        dtgDados.AutoResizeColumns()

    End Sub

    Sub carregarDocas()
        cbxDoca.Items.Clear()

        Using conn As NpgsqlConnection = ConexaoDB.GetConnectionFechamentoEcommerce("")

            conn.Open()
            ' A blank entry comes first so the user can clear the store filter.
            cbxDoca.Items.Add(New MeuItemData("", ""))
            strSQL = "SELECT descricao, id from lojas where ativo='t'"

            Using d As IDataReader = GalrovioMod.getReader(conn, strSQL)

                While d.Read
                    cbxDoca.Items.Add(New MeuItemData(d("id") & "", CStr(d("descricao"))))

                End While
                d.Close()
            End Using
        End Using

    End Sub

    Private Sub dtgDados_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellDoubleClick
        ' Double-clicking the header row gives RowIndex -1, which has no data to open.
        If e.RowIndex < 0 Then
            Return
        End If
        ' Disposing the default form instance makes the next reference create a new one, so no
        ' values from a previous opening remain.
        frmFechamentoEcomRealizado.Dispose()


        frmFechamentoEcomRealizado.id_fechamento = CInt(dtgDados.Item(cNome.Index, e.RowIndex).Tag)
        frmFechamentoEcomRealizado.id_loja = CInt(dtgDados.Item(cCnpj.Index, e.RowIndex).Tag)
        frmFechamentoEcomRealizado.data = CDate(dtgDados.Item(cAnoMes.Index, e.RowIndex).Tag)
        frmFechamentoEcomRealizado.txtLicenciado.Text = dtgDados.Item(cNome.Index, e.RowIndex).Value
        ' Formats the month-start Tag date, so a record starting on 15 March shows as "03/"
        ' followed by the year.
        frmFechamentoEcomRealizado.txtAnoMes.Text = Format(frmFechamentoEcomRealizado.data, "MM/yyyy")


        frmFechamentoEcomRealizado.Show()

    End Sub

    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        carregaFechamentos()
    End Sub
End Class
