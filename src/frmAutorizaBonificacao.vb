' Dialog that approves or rejects the bonus on one invoice. The caller must set invoice_id before
' a button is clicked. Loading fills the type list. Each button checks its inputs, writes the
' decision, today's date, the logged-in user and the justification to that invoice row through
' SalvarSql, then refreshes the bonus forms and closes.
Imports Npgsql
Public Class frmAutorizaBonificacao
    Public numero, serie, cnpj As String
    Public invoice_id As Integer
    Dim strSQL As String = ""

    Private Sub frmAutorizaBonificacao_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only active bonus types are offered, in alphabetical order.
        strSQL = "SELECT nome from tipo_bonificacao where ativo='t' order by nome"
        Using session As NpgsqlConnection = ConexaoDB.GetConnection("")
            session.Open()
            Using reader As IDataReader = GalrovioMod.getReader(session, strSQL)
                Do Until reader.Read = False
                    cbxTipo.Items.Add(reader("nome"))
                Loop
                reader.Close()
            End Using
        End Using
    End Sub

    Private Sub btnAutorizar_Click(sender As Object, e As EventArgs) Handles btnAutorizar.Click
        ' A type is required only for approval; rejection stores no type.
        If cbxTipo.Text = "" Then
            MsgBox("Selecione um tipo.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' The trimmed justification needs at least 4 characters: "ok" is refused, "okay" accepted.
        If Trim(txtJustificativa.Text.ToString).Length <= 3 Then
            MsgBox("Informe uma justificativa.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' Values are passed as ready SQL literals, so the boolean carries its own quotes and the
        ' text goes through cSQLString; the Integer id is converted to String on insertion.
        Dim keys As New Dictionary(Of String, String)
        Dim values As New Dictionary(Of String, String)
        Dim table As String = "invoice"

        keys.Add("id", invoice_id)
        values.Add("bonificacao_autorizada", "'t'")
        values.Add("justificativa_bonificacao", cSQLString(txtJustificativa.Text))
        ' Only the date is recorded, taken from Today, with no time of day.
        values.Add("bonificacao_autorizacao_data", cDateSQL(Today))
        values.Add("bonificacao_user_id", frmMenu.usuarioLogadoID)
        values.Add("tipo_bonificacao", cSQLString(cbxTipo.Text))

        Using session As NpgsqlConnection = ConexaoDB.GetConnection("")
            session.Open()
            ' An empty string means success; on error the message is shown, the form stays open
            ' and nothing is refreshed.
            Dim msgErro As String = SalvarSql(session, keys, values, table, True)
            If msgErro <> "" Then
                MsgBox("Erro ao autorizar bonificação." & vbCrLf & vbCrLf & msgErro, MsgBoxStyle.Critical)
                Exit Sub
            End If
            ' These calls act on the default instances of the other forms, hiding the approve
            ' button and reloading their lists.
            frmDetalhaItensNota.btnAutorizar.Visible = False
            MsgBox("Bonificação autorizada com sucesso.", MsgBoxStyle.Information)
            frmBonificacaoNotasLicenciado.carregaNotas()
            frmControleBonificacoes.carregaLicenciadosComBonificacoes()
            Me.Close()
        End Using
    End Sub
    Private Sub btnNaoAutorizar_Click(sender As Object, e As EventArgs) Handles btnNaoAutorizar.Click
        If Trim(txtJustificativa.Text.ToString).Length <= 3 Then
            MsgBox("Informe uma justificativa.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Dim keys As New Dictionary(Of String, String)
        Dim values As New Dictionary(Of String, String)
        Dim table As String = "invoice"

        keys.Add("id", invoice_id)
        ' Rejection writes 'f' and leaves tipo_bonificacao as it was, since that column is not in
        ' the values.
        values.Add("bonificacao_autorizada", "'f'")
        values.Add("justificativa_bonificacao", cSQLString(txtJustificativa.Text))
        values.Add("bonificacao_autorizacao_data", cDateSQL(Today))
        values.Add("bonificacao_user_id", frmMenu.usuarioLogadoID)

        Using session As NpgsqlConnection = ConexaoDB.GetConnection("")
            session.Open()
            Dim msgErro As String = SalvarSql(session, keys, values, table, True)
            If msgErro <> "" Then
                MsgBox("Erro ao reprovar bonificação." & vbCrLf & vbCrLf & msgErro, MsgBoxStyle.Critical)
                Exit Sub
            End If
            frmDetalhaItensNota.btnAutorizar.Visible = False
            MsgBox("Bonificação não autorizada.", MsgBoxStyle.Information)
            frmBonificacaoNotasLicenciado.carregaNotas()
            frmControleBonificacoes.carregaLicenciadosComBonificacoes()
            Me.Close()
        End Using
    End Sub
End Class
