' Lists the stores with orders whose invoice was issued in the month picked in dtpInicial, along
' with each store's description and closing date. The grid is filled when the form loads and again
' on each click of the query button. Double-clicking a row opens frmFechamentoPrevia, preset with
' that row's month, CNPJ and store name.
Imports System.Data
Imports System.Data.OleDb
Imports FirebirdSql.Data.FirebirdClient
Imports Npgsql
Imports System.Data.SqlClient


Public Class frmFechamentosEcomPendentes

    Private strSQL As String

    Private Sub frmFechamentosPendentesEcom_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        carregaPendentes()
    End Sub

    Public Sub carregaPendentes()
        Cursor = Cursors.WaitCursor
        ' The grid is cleared first so that re-running the query replaces the rows rather than
        ' appending to them.
        dtgDados.Rows.Clear()
        dtgDados.AllowUserToAddRows = False
        ' DISTINCT applies to all four selected columns, so each store appears once per month,
        ' description and closing date. The left join keeps orders whose CNPJ has no match in
        ' lojas, and their description and closing date come back null.
        strSQL = "select" & vbCrLf &
        "	distinct(cnpj_loja) as cnpj," & vbCrLf &
        "	l.descricao," & vbCrLf &
        "	l.data_fechamento," & vbCrLf &
        "to_char(data_emissao_nf, 'mm/yyyy') as data" & vbCrLf &
        "from" & vbCrLf &
        "	pedidos p	" & vbCrLf &
        "left join lojas l " & vbCrLf &
        "on" & vbCrLf &
        "	p.cnpj_loja = l.cnpj" & vbCrLf &
        "where " & vbCrLf &
        "	data_emissao_nf >= " & cDateSQL(firstDayOfMonth(dtpInicial.Value)) & vbCrLf &
        "	and data_emissao_nf <= " & cDateSQL(lastDayOfMonth(dtpInicial.Value)) & ""

        Using mConn = ConexaoDB.GetConnectionFechamentoEcommerce("")
            mConn.Open()
            Using rsAux As IDataReader = getReader(mConn, strSQL)
                Do While rsAux.Read
                    dtgDados.Rows.Add()
                    ' Appending "" turns a DBNull from the left join into an empty string before
                    ' it goes into the cell.
                    dtgDados(cAnoMes.Index, dtgDados.RowCount - 1).Value = rsAux("data") & ""
                    dtgDados(cCnpjDoca.Index, dtgDados.RowCount - 1).Value = rsAux("cnpj") & ""
                    dtgDados(cNome.Index, dtgDados.RowCount - 1).Value = rsAux("descricao") & ""
                    dtgDados(cDataFechamento.Index, dtgDados.RowCount - 1).Value = rsAux("data_fechamento") & ""

                Loop
                rsAux.Close()
            End Using
        End Using


        Cursor = Cursors.Default
    End Sub

    Private Sub dtgDados_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgDados.CellDoubleClick
        If e.RowIndex >= 0 Then
            ' Disposing the default instance makes the next reference create a fresh form, so
            ' values from an earlier preview do not carry over.
            frmFechamentoPrevia.Dispose()
            frmFechamentoPrevia.data = firstDayOfMonth(CDate(dtgDados(cAnoMes.Index, e.RowIndex).Value))

            frmFechamentoPrevia.cnpjLoja = dtgDados(cCnpjDoca.Index, e.RowIndex).Value
            frmFechamentoPrevia.txtLicenciado.Text = dtgDados(cNome.Index, e.RowIndex).Value
            frmFechamentoPrevia.txtAnoMes.Text = firstDayOfMonth(CDate(dtgDados(cAnoMes.Index, e.RowIndex).Value))

            frmFechamentoPrevia.Show()
        End If
    End Sub

    Private Sub btnConsultar_Click(sender As System.Object, e As System.EventArgs) Handles btnConsultar.Click
        carregaPendentes()
    End Sub
End Class
