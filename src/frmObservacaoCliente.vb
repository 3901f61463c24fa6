Imports Npgsql

''' <summary>
''' Observations on one client (client_obs, keyed by the unmasked inscription), newest first. Salvar
''' adds one with the logged user and the current time. Opened from frmDetalhaCliente.
''' </summary>
Public Class frmObservacaoCliente
    ''' <summary>
    ''' The client's inscription, which the opener must set before showing the form. Both the list
    ''' query and the insert filter or store by it. Appending an empty string sends Nothing as ""
    ''' instead of a null parameter.
    ''' </summary>
    Public inscription As String

    Private Sub frmObservacaoCliente_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CarregarObservacoes()
    End Sub

    Private Sub CarregarObservacoes()
        dtgObservacao.Rows.Clear()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using cmd As New NpgsqlCommand("SELECT obs.data, usuario.name, obs.texto FROM client_obs obs " &
                    "LEFT JOIN users usuario ON usuario.id=obs.user_id WHERE obs.inscription=@inscription ORDER BY obs.data DESC", conn)
                cmd.Parameters.AddWithValue("@inscription", inscription & "")
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    While dr.Read
                        ' The date goes into the grid as its raw value, so the column's own
                        ' formatting decides how it looks. The LEFT JOIN gives a null name when
                        ' the user row is missing, and appending "" shows that as a blank cell.
                        dtgObservacao.Rows.Add(dr("data"), dr("name") & "", dr("texto") & "")
                    End While
                End Using
            End Using
        End Using
    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        ' Text that is empty or only whitespace is ignored without any message. The text itself is
        ' stored untrimmed.
        If rtbObservacao.Text.Trim = "" Then Exit Sub
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using cmd As New NpgsqlCommand("INSERT INTO client_obs (inscription, data, texto, user_id) VALUES (@inscription, @data, @texto, @usuario)", conn)
                cmd.Parameters.AddWithValue("@inscription", inscription & "")
                cmd.Parameters.AddWithValue("@data", Now)
                cmd.Parameters.AddWithValue("@texto", rtbObservacao.Text)
                cmd.Parameters.AddWithValue("@usuario", frmMenu.usuarioLogadoID)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        ' Clearing the box and then reloading puts the new observation at the top, because the
        ' list is ordered by date, newest first.
        rtbObservacao.Clear()
        CarregarObservacoes()
    End Sub
End Class
