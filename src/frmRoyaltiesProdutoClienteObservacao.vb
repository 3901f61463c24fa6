Imports Npgsql
''' <summary>
''' Works like the client-rule form but reads and writes sim_wf_regra_pxc, showing and adding
''' observations for one product-by-client rule. Before the form is shown, regraID and
''' usuarioLogadoID must be set, because the load query filters on regraID and each saved row
''' carries both values. The click handler hands SalvarSql the rule id as condition and the user,
''' timestamp and quoted text as values. It then reloads the same grid the Load event fills.
''' </summary>
Public Class frmRoyaltiesProdutoClienteObservacao
    Public regraID As Integer
    Public usuarioLogadoID As Integer

    Private Sub frmRoyaltiesProdutoClienteobservacao_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CarregarObservacao()
    End Sub

    Private Sub CarregarObservacao()

        ' Without AllowUserToAddRows set to False, the trailing placeholder row would be counted
        ' and RowCount - 1 would address it instead of the new row.
        dtgObservacao.Rows.Clear()
        dtgObservacao.AllowUserToAddRows = False
        Dim SQL As String

        Using ConnDestino As NpgsqlConnection = ConexaoDB.GetConnection("")
            ConnDestino.Open()

            SQL = "SELECT   usuario.name, wf_regra.data, wf_regra.texto " & vbCrLf
            SQL += "FROM sim_wf_regra_pxc wf_regra" & vbCrLf
            SQL += "INNER JOIN users usuario" & vbCrLf
            SQL += "ON wf_regra.user_id = usuario.id" & vbCrLf
            SQL += "WHERE wf_regra.regra_id = @regra" & vbCrLf
            SQL += "ORDER BY wf_regra.data desc" & vbCrLf

            Dim reader As IDataReader = getReader(ConnDestino, SQL, New NpgsqlParameter("regra", regraID))
            While reader.Read()
                dtgObservacao.Rows.Add()
                dtgObservacao("data", dtgObservacao.RowCount - 1).Value = reader("data")
                dtgObservacao("nome", dtgObservacao.RowCount - 1).Value = reader("name")
                ' Line breaks are removed, so a note typed over several lines fits one grid cell,
                ' with its lines joined by single spaces.
                dtgObservacao("observacao", dtgObservacao.RowCount - 1).Value = String.Join(" ",
                    reader("texto").ToString().Split(vbCrLf.ToCharArray(), StringSplitOptions.RemoveEmptyEntries))
            End While

            reader.Close()
        End Using

        dtgObservacao.AutoResizeColumns()

    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        Dim camposValores As New Dictionary(Of String, String)
        Dim condition As New Dictionary(Of String, String)
        Dim tabela As String = "sim_wf_regra_pxc"

        Using ConnDestino As NpgsqlConnection = ConexaoDB.GetConnection("")
            ConnDestino.Open()

            condition.Add("regra_id", Me.regraID)

            camposValores.Add("user_id", usuarioLogadoID)
            camposValores.Add("data", GalrovioMod.cSQLString(DateTime.Now))
            ' The value is pre-quoted with doubled apostrophes, matching how the timestamp is
            ' formatted through cSQLString above.
            camposValores.Add("texto", "'" & rtbObservacao.Text.Replace("'", "''") & "'")

            Dim DoesItUpdate As String = ""

            DoesItUpdate = SalvarSql(ConnDestino, condition, camposValores, tabela, False)

            If DoesItUpdate <> "" Then
                MsgBox("Erro ao Salvar Observação.", vbCritical, "Erro")
                Exit Sub
            End If

            MsgBox("Observação Cadastrada com Sucesso.", vbInformation, "Sucesso")
            rtbObservacao.Clear()

            ' Reloading reruns the query, so the saved note appears at the top of the grid because
            ' the query sorts by data descending.
            CarregarObservacao()

        End Using
    End Sub

End Class
