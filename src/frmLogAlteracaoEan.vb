Imports Npgsql

''' <summary>The EAN changes frmAlterarEanNotaPedido logs in log_alteracao_ean, newest first.</summary>
Public Class frmLogAlteracaoEan
    Private Sub frmLogAlteracaoEan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dtgDados.Rows.Clear()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            ' The LEFT JOINs keep log entries whose user or licensee no longer matches, shown with
            ' blank names. DESC puts the latest change first.
            Using dr As IDataReader = getReader(conn, "SELECT lg.data, u.name AS usuario, lic.name AS licenciado, lg.tipo, lg.numero_pedido_nota, lg.ean_anterior, lg.ean_novo, lg.motivo " &
                                                      "FROM log_alteracao_ean lg LEFT JOIN users u ON u.id=lg.usuario_id LEFT JOIN licensed lic ON lic.id=lg.licensed_id " &
                                                      "ORDER BY lg.data DESC")
                While dr.Read
                    ' Appending "" turns NULL text columns into blanks, so the grid gets no DBNull
                    ' in them.
                    dtgDados.Rows.Add(dr("data"), dr("usuario") & "", dr("licenciado") & "", dr("tipo") & "", dr("numero_pedido_nota") & "",
                                      dr("ean_anterior") & "", dr("ean_novo") & "", dr("motivo") & "")
                End While
            End Using
        End Using
    End Sub

    Private Sub frmLogAlteracaoEan_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the log window.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
