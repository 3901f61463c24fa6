' Lists and adds dated observations for one rule. On load, the grid is filled from
' sim_wf_regra_tipo_nota joined to users, newest first. The save button writes a new row through
' SalvarSql, then clears the text box and reloads the grid. The public fields regraID and
' usuarioLogadoID supply the rule filter and the author for both steps.
Imports Npgsql

Public Class frmRoyaltiesTipoNotaObservacao

    Public regraID As Integer
    Public usuarioLogadoID As Integer

    Private Sub frmRoyaltiesTipoNotaObservacao_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CarregarObservacao()
    End Sub

    Private Sub CarregarObservacao()
        dtgObservacao.Rows.Clear()
        ' Turning off the new-row placeholder keeps RowCount - 1 pointing at the row just added.
        dtgObservacao.AllowUserToAddRows = False
        Dim strSQL As String = "SELECT   usuario.name, wf_regra.data, wf_regra.texto " & vbNewLine
        strSQL &= "FROM sim_wf_regra_tipo_nota wf_regra" & vbNewLine
        strSQL &= "INNER JOIN users usuario" & vbNewLine
        strSQL &= "ON wf_regra.user_id = usuario.id" & vbNewLine
        strSQL &= "WHERE wf_regra.regra_id = @regra" & vbNewLine
        strSQL &= "ORDER BY wf_regra.data desc" & vbNewLine
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using dr As IDataReader = getReader(conn, strSQL, New NpgsqlParameter("regra", regraID))
                While dr.Read
                    dtgObservacao.Rows.Add()
                    dtgObservacao("data", dtgObservacao.RowCount - 1).Value = dr("data")
                    dtgObservacao("nome", dtgObservacao.RowCount - 1).Value = dr("name")
                    ' Splitting on CR and LF and dropping empty pieces turns every line break,
                    ' blank lines included, into one space, so "a\r\n\r\nb" shows as "a b".
                    dtgObservacao("observacao", dtgObservacao.RowCount - 1).Value = String.Join(" ", dr("texto").ToString().Split(vbCrLf.ToCharArray(), System.StringSplitOptions.RemoveEmptyEntries))
                End While
            End Using
        End Using
        dtgObservacao.AutoResizeColumns()
    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click

        Dim Fields, Where As New Dictionary(Of String, String)
        Dim strSQL As String

        strSQL = "sim_wf_regra_tipo_nota"

        Where.Add("regra_id", regraID)
        Fields.Add("user_id", usuarioLogadoID)
        Fields.Add("data", cSQLString(Date.Now))
        ' Field values are passed as ready SQL literals, so the text is wrapped in quotes with
        ' single quotes doubled: O'Neil becomes 'O''Neil'.
        Fields.Add("texto", "'" & rtbObservacao.Text.Replace("'", "''") & "'")

        Dim res As String = ""

        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            res = SalvarSql(conn, Where, Fields, strSQL, False)
        End Using

        ' An empty result is taken as success; any other text counts as an error.
        If Not res = "" Then
            MsgBox("Erro ao Salvar Observação.", vbCritical, "Erro")
        Else
            MsgBox("Observação Cadastrada com Sucesso.", vbInformation, "Sucesso")
            rtbObservacao.Clear()
            CarregarObservacao()
        End If

    End Sub

End Class
