' Shows and adds observation notes for one rule in sim_wf_regra_produtos. Load fills the grid with
' each note's date, user name and text, newest first. Save adds a note with the logged-in user's
' id and the current time, then reloads the grid. Both use the public fields regraID and
' usuarioLogadoID, so they need to be set before the form loads.
Imports Npgsql

Public Class frmRoyaltiesProdutoObservacao
    Public regraID As Integer
    Public usuarioLogadoID As Integer

    Private Sub frmRoyaltiesProdutoObservacao_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CarregarObservacao()
    End Sub


    Private Sub CarregarObservacao()
        dtgObservacao.Rows.Clear()
        ' With the blank new-row placeholder turned off, RowCount - 1 below always points at the
        ' row just added.
        dtgObservacao.AllowUserToAddRows = False

        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()

            Dim sql As String
            sql = "SELECT   usuario.name, wf_regra.data, wf_regra.texto " & vbCrLf
            sql += "FROM sim_wf_regra_produtos wf_regra" & vbCrLf
            sql += "INNER JOIN users usuario" & vbCrLf
            sql += "ON wf_regra.user_id = usuario.id" & vbCrLf
            sql += "WHERE wf_regra.regra_id = @regra" & vbCrLf
            sql += "ORDER BY wf_regra.data desc" & vbCrLf

            Dim reader As IDataReader = getReader(conn, sql, New NpgsqlParameter("regra", regraID))

            While reader.Read
                dtgObservacao.Rows.Add()
                dtgObservacao.Item("data", dtgObservacao.RowCount - 1).Value = reader("data")
                dtgObservacao.Item("nome", dtgObservacao.RowCount - 1).Value = reader("name")
                ' Splitting on both CR and LF and dropping empty pieces puts a multi-line note on
                ' one line, so "a" CR LF CR LF "b" shows as "a b".
                dtgObservacao.Item("observacao", dtgObservacao.RowCount - 1).Value = String.Join(" ", reader("texto").ToString().Split(vbCrLf.ToCharArray(), StringSplitOptions.RemoveEmptyEntries))
            End While
            reader.Close()
        End Using

        dtgObservacao.AutoResizeColumns()
    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click

        Dim valores As New Dictionary(Of String, String)
        Dim campos As New Dictionary(Of String, String)
        Dim tabela As String = "sim_wf_regra_produtos"

        campos.Add("regra_id", CStr(regraID))
        valores.Add("user_id", CStr(usuarioLogadoID))
        valores.Add("data", cSQLString(CStr(Date.Now)))
        ' Quotes are doubled and the text is wrapped as a SQL literal, so O'Brien becomes
        ' 'O''Brien'.
        valores.Add("texto", "'" + rtbObservacao.Text.Replace("'", "''") + "'")

        Dim err As String = ""

        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            err = SalvarSql(conn, campos, valores, tabela, False)
            ' An empty string from SalvarSql is taken as success.
            If err <> "" Then
                MsgBox("Erro ao Salvar Observação.", MsgBoxStyle.Critical, "Erro")
                Exit Sub
            Else
                MsgBox("Observação Cadastrada com Sucesso.", MsgBoxStyle.Information, "Sucesso")
                rtbObservacao.Clear()
                ' The grid is reloaded so the new note shows at the top, since notes are sorted by
                ' date, newest first.
                CarregarObservacao()
            End If
        End Using
    End Sub
End Class
