Imports Npgsql

''' <summary>
''' The observations of one invoice (invoice_obs, keyed by licensee, number, series and client
''' inscription): lists them and adds a new one. frmConsultaNotas counts these rows for its "obs" column.
''' </summary>
Public Class frmObservacaoNota
    ''' <summary>
    ''' The four key fields must be set before Show. Load puts number and serie in the title, and
    ''' every query filters on all four at once.
    ''' </summary>
    Public licensed_id As Integer
    Public number As String
    Public serie As String
    Public inscription As String

    Private Sub frmObservacaoNota_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Observações da Nota " & number & "-" & serie
        carregarObservacoes()
    End Sub

    Private Sub carregarObservacoes()
        dtgObservacao.Rows.Clear()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Dim sql As String = "SELECT obs.data, usu.name, obs.texto FROM invoice_obs obs " &
                "LEFT JOIN users usu ON usu.id=obs.user_id " &
                "WHERE obs.licensed_id=@licenciado AND obs.numero=@numero AND obs.serie=@serie AND obs.inscription=@inscription " &
                "ORDER BY obs.data DESC"
            Using cmd As New NpgsqlCommand(sql, conn)
                ' The select and the insert both take their key parameters from adicionaChave.
                ' That way the rows read and the row written always use the same four values.
                adicionaChave(cmd)
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    While dr.Read
                        dtgObservacao.Rows.Add(dr("data"), dr("name") & "", dr("texto") & "")
                    End While
                End Using
            End Using
        End Using
    End Sub

    Private Sub adicionaChave(cmd As NpgsqlCommand)
        cmd.Parameters.AddWithValue("@licenciado", licensed_id)
        cmd.Parameters.AddWithValue("@numero", number & "")
        cmd.Parameters.AddWithValue("@serie", serie & "")
        cmd.Parameters.AddWithValue("@inscription", inscription & "")
    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        ' The check trims the text, so a box with only spaces is refused with a message and
        ' nothing is saved.
        If txtObservacao.Text.Trim = "" Then
            MsgBox("Informe a observação.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Dim sql As String = "INSERT INTO invoice_obs (licensed_id, numero, serie, inscription, user_id, data, texto) " &
                "VALUES (@licenciado, @numero, @serie, @inscription, @usuario, @data, @texto)"
            Using cmd As New NpgsqlCommand(sql, conn)
                adicionaChave(cmd)
                cmd.Parameters.AddWithValue("@usuario", frmMenu.usuarioLogadoID)
                cmd.Parameters.AddWithValue("@data", Now)
                ' The stored text is trimmed, unlike the client observation form, which stores it
                ' as typed.
                cmd.Parameters.AddWithValue("@texto", txtObservacao.Text.Trim)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        txtObservacao.Clear()
        ' The list is reloaded before the success message, so the new row is already visible when
        ' the message appears.
        carregarObservacoes()
        MsgBox("Observação cadastrada com sucesso.", MsgBoxStyle.Information)
    End Sub

    Private Sub frmObservacaoNota_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes this window, which is a standalone form rather than a tab.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
