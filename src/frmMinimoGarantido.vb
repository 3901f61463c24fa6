Imports Npgsql

''' <summary>
''' The active licensees with their guaranteed minimums (licensed_minimo_garantido): how many
''' periods, the last period's end and the sums of the minimums. A double-click opens the
''' licensee's minimums in frmCadastrarMinimoGarantido, which refreshes this list on closing.
''' </summary>
Public Class frmMinimoGarantido

    Private Sub frmMinimoGarantido_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carregaDados()
    End Sub

    Public Sub carregaDados()
        dtgDados.Rows.Clear()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using dr = getReader(conn, "SELECT l.id, l.name, COUNT(m.licensed_id) AS periodos, MAX(m.data_final) AS ate, SUM(m.faturamento_anual) AS fat, SUM(m.royalties_anual) AS roy, SUM(m.marketing_anual) AS mkt" &
                                       " FROM licensed l LEFT JOIN licensed_minimo_garantido m ON m.licensed_id=l.id WHERE l.active GROUP BY l.id, l.name ORDER BY l.name")
                While dr.Read()
                    Dim linha = dtgDados.Rows.Add(dr("name") & "", mCInt(dr("periodos")), If(IsDBNull(dr("ate")), "", Format(CDate(dr("ate")), "dd/MM/yyyy")), mCDec(dr("fat")), mCDec(dr("roy")), mCDec(dr("mkt")))
                    dtgDados("cLicenciado", linha).Tag = mCInt(dr("id"))
                End While
            End Using
        End Using
    End Sub

    Private Sub dtgDados_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        frmCadastrarMinimoGarantido.Dispose()
        frmCadastrarMinimoGarantido.licensed_id = dtgDados("cLicenciado", e.RowIndex).Tag
        frmCadastrarMinimoGarantido.nomeLicenciado = dtgDados("cLicenciado", e.RowIndex).Value
        frmCadastrarMinimoGarantido.Show()
    End Sub

End Class
