Imports Npgsql

''' <summary>The logged user's open pending items (sim_pendencias without a closing date).</summary>
Public Class frmPendencias
    Private Sub frmPendencias_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carregarPendencias()
    End Sub

    Public Sub carregarPendencias()
        dtgPendencias.Rows.Clear()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            ' sim_responsaveis is split on commas after its spaces are removed. For example, "3,
            ' 12" becomes {3,12}, so user 12 matches. The elements are text, which is why the user
            ' id is bound as a string.
            Dim sql As String = "SELECT id, sim_tipo, sim_referencia, sim_descricao, sim_prazo, sim_dataabertura " &
                "FROM sim_pendencias WHERE sim_databaixa IS NULL " &
                "AND @usuario = ANY(string_to_array(replace(sim_responsaveis, ' ', ''), ',')) ORDER BY sim_prazo, id"
            Using cmd As New NpgsqlCommand(sql, conn)
                cmd.Parameters.AddWithValue("@usuario", CStr(frmMenu.usuarioLogadoID))
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    While dr.Read
                        ' The deadline and opening dates are added as raw values. Rows are already
                        ' ordered by deadline, then id.
                        dtgPendencias.Rows.Add(dr("id"), dr("sim_tipo") & "", dr("sim_referencia") & "", dr("sim_descricao") & "", dr("sim_prazo"), dr("sim_dataabertura"))
                    End While
                End Using
            End Using
        End Using
    End Sub
End Class
