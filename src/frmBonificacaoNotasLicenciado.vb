Imports Npgsql

''' <summary>
''' One licensee's bonus invoices waiting for authorization (the filter of frmControleBonificacoes).
''' Double-clicking an invoice opens frmAutorizaBonificacao, which authorizes or refuses it and
''' then refreshes this list.
''' </summary>
Public Class frmBonificacaoNotasLicenciado
    ''' <summary>
    ''' Must be set before the form is shown, because Load queries the invoices of this licensee.
    ''' The query filters on inv.licensed_id.
    ''' </summary>
    Public licensed_id As Integer

    Private Sub frmBonificacaoNotasLicenciado_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carregaNotas()
    End Sub

    ''' <summary>
    ''' Public so that frmAutorizaBonificacao can call it again after it decides an invoice. It
    ''' clears the grid first, so a reload replaces the rows instead of adding them twice.
    ''' </summary>
    Public Sub carregaNotas()
        dtgDados.Rows.Clear()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            ' The shared pending condition is inserted as SQL text, so it can use only names this
            ' query defines, such as inv and lic. Valor adds amount*unitvalue over the invoice's
            ' items: items 2×10.50 and 1×5.00 give 26.00. The client subquery takes one matching
            ' client, so a repeated inscription still yields one row per invoice.
            Dim sql As String = "SELECT inv.id, inv.date, inv.number, inv.serie, inv.clientinscriptiononclient, " &
                "(SELECT cli.corporatename FROM client cli WHERE cli.inscription=inv.clientinscriptiononclient LIMIT 1) AS cliente, " &
                "(SELECT SUM(it.amount*it.unitvalue) FROM invoice_item it WHERE it.invoice_id=inv.id) AS valor " &
                "FROM invoice inv INNER JOIN licensed lic ON lic.id=inv.licensed_id " &
                "WHERE inv.licensed_id=@licenciado AND " & frmControleBonificacoes.filtroBonificacaoPendente & " ORDER BY inv.date, inv.number"
            Using cmd As New NpgsqlCommand(sql, conn)
                cmd.Parameters.AddWithValue("@licenciado", licensed_id)
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    While dr.Read
                        ' Appending "" turns DBNull into empty text. The order of the values must
                        ' match the grid's columns, whose names the double-click reads back:
                        ' invoice_id, then date, numero, serie, cnpj, client and value.
                        dtgDados.Rows.Add(dr("id"), dr("date"), dr("number") & "", dr("serie") & "", dr("clientinscriptiononclient") & "",
                                          dr("cliente") & "", Format(mCDec(dr("valor")), "N2"))
                    End While
                End Using
            End Using
        End Using
    End Sub

    Private Sub dtgDados_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellDoubleClick
        ' A double-click on the header row arrives with RowIndex -1.
        If e.RowIndex < 0 Then Exit Sub
        ' Disposing the default instance makes the next reference create a fresh form. The
        ' invoice's fields are therefore set on a new instance before Show, and nothing is left
        ' over from the previous invoice.
        frmAutorizaBonificacao.Dispose()
        frmAutorizaBonificacao.invoice_id = CInt(dtgDados.Item("invoice_id", e.RowIndex).Value)
        frmAutorizaBonificacao.numero = dtgDados.Item("numero", e.RowIndex).Value
        frmAutorizaBonificacao.serie = dtgDados.Item("serie", e.RowIndex).Value
        frmAutorizaBonificacao.cnpj = dtgDados.Item("cnpj", e.RowIndex).Value
        frmAutorizaBonificacao.Show()
    End Sub

    Private Sub frmBonificacaoNotasLicenciado_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
