' Shows and records observations for one price rule. On load, every row of
' sim_wf_regra_produtos_preco for regraID is read, joined to users for the author's name, newest
' first, into the grid. Saving writes a new row with the logged-in user, the current time and the
' typed text, then reloads the grid. regraID and usuarioLogadoID must be set before the form
' loads.
Imports Npgsql
Imports SIM_Galrovio.GalrovioMod

Public Class frmRoyaltiesProdutoPrecoObservacao
    Public regraID As Integer
    Public usuarioLogadoID As Integer

    Private Sub frmRoyaltiesProdutoObservacao_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CarregarObservacao()
    End Sub

    Private Sub CarregarObservacao()

        'limpa dados 
        dtgObservacao.Rows.Clear()
        ' With the blank new-row line off, RowCount - 1 always points at the row just added in the
        ' read loop.
        dtgObservacao.AllowUserToAddRows = False

        Dim sql As String
        Dim Reader As IDataReader
        'Se der erro de endereço, significa que tem que criar um Gerenciador de Rede SIM para o servidor que está acessando.
        Using Conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            Conn.Open()

            sql = "SELECT   usuario.name, wf_regra.data, wf_regra.texto " & vbCrLf
            sql &= "FROM sim_wf_regra_produtos_preco wf_regra" & vbCrLf
            sql &= "INNER JOIN users usuario" & vbCrLf
            sql &= "ON wf_regra.user_id = usuario.id" & vbCrLf
            sql &= "WHERE wf_regra.regra_id = @regra" & vbCrLf
            sql &= "ORDER BY wf_regra.data desc" & vbCrLf

            Reader = getReader(Conn, sql, New NpgsqlParameter("regra", regraID))
            While Reader.Read()
                dtgObservacao.Rows.Add()
                dtgObservacao.Item("data", dtgObservacao.RowCount - 1).Value = Reader("data")
                dtgObservacao.Item("nome", dtgObservacao.RowCount - 1).Value = Reader("name")
                ' Splitting on both CR and LF and dropping empty pieces flattens the text to one
                ' line, so "a" CR LF CR LF "b" shows as "a b".
                dtgObservacao.Item("observacao", dtgObservacao.RowCount - 1).Value = String.Join(" ", Reader("texto").ToString.Split(vbCrLf.ToCharArray, StringSplitOptions.RemoveEmptyEntries))
            End While
            Reader.Close()
        End Using

        dtgObservacao.AutoResizeColumns()

    End Sub


    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        Dim SQLColunas As Dictionary(Of String, String) = New Dictionary(Of String, String)
        Dim SQLChaves As Dictionary(Of String, String) = New Dictionary(Of String, String)
        Dim TabelaBD As String

        TabelaBD = "sim_wf_regra_produtos_preco"
        SQLChaves.Add("regra_id", regraID)
        SQLColunas.Add("user_id", usuarioLogadoID)
        SQLColunas.Add("data", cSQLString(DateTime.Now))
        ' Values go in as ready SQL literals, so the text is wrapped in quotes with inner quotes
        ' doubled: O'Neil becomes 'O''Neil'.
        SQLColunas.Add("texto", "'" & rtbObservacao.Text.Replace("'", "''") & "'")

        Dim ret As String = ""
        Using Conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            Conn.Open()
            '(CConn,TabelaInsert,SQLColunas,SQLChaves, Auto Incremento)
            ret = SalvarSql(Conn, SQLChaves, SQLColunas, TabelaBD, False)

            ' Any non-empty return is treated as a failure, and the typed text is kept so it can
            ' be saved again.
            If ret <> "" Then
                MsgBox("Erro ao Salvar Observação.", vbCritical, "Erro")
            Else
                MsgBox("Observação Cadastrada com Sucesso.", vbInformation, "Sucesso")
                rtbObservacao.Clear()
                CarregarObservacao()
            End If

        End Using
    End Sub

End Class
