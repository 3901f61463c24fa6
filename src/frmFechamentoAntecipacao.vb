' Lists and records anticipation entries for one licensee and one closing month, both read from
' the public fields mesFechamento and licensedId. The caller must set those fields before the form
' loads, because Load immediately queries with them. carregaDados fills a read-only grid from
' fechamento_antecipacao, and the save button validates the inputs, writes one entry through
' SalvarSql, then closes the form.
Imports Npgsql

Public Class frmFechamentoAntecipacao
    Public mesFechamento As Date
    Public licensedId As Integer
    Dim strSQL As String

    Private Sub frmFechamentoAntecipacao_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtData.Text = Today
        ' With the blank new-row placeholder turned off, RowCount - 1 in carregaDados always
        ' points at the row just added.
        dtgDados.AllowUserToAddRows = False
        dtgDados.ReadOnly = True
        carregaDados()
    End Sub

    Sub carregaDados()
        ' Selects only the rows matching both the licensee and the closing month.
        strSQL = "SELECT data_registro, data_antecipacao, nota, valor FROM fechamento_antecipacao WHERE licensed_id=" & licensedId & " AND mes_fechamento=" & cDateSQL(mesFechamento)

        Using connection As NpgsqlConnection = ConexaoDB.GetConnection("")
            connection.Open()

            Using reader As IDataReader = getReader(connection, strSQL)
                While reader.Read()
                    dtgDados.Rows.Add()
                    dtgDados.Item(dataRegistro.Index, dtgDados.RowCount - 1).Value = reader("data_registro")
                    dtgDados.Item(dataAntecipacao.Index, dtgDados.RowCount - 1).Value = reader("data_antecipacao")
                    dtgDados.Item(nota.Index, dtgDados.RowCount - 1).Value = reader("nota")
                    ' The amount is passed through mCDec before display, unlike the other three
                    ' columns.
                    dtgDados.Item(valor.Index, dtgDados.RowCount - 1).Value = mCDec(reader("valor"))
                End While
                reader.Close()

            End Using
        End Using
    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        If Not IsDate(txtData.Text) Then
            MsgBox("Informe a data.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If Trim(txtNota.Text) = "" Then
            MsgBox("Informe a nota.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' An amount of zero or less is rejected.
        If Not mCDec(txtValor.Text) > 0 Then
            MsgBox("Informe o valor.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        Dim tabela As String = "fechamento_antecipacao"
        Dim keys As New Dictionary(Of String, String)
        Dim dados As New Dictionary(Of String, String)

        Using connection As NpgsqlConnection = ConexaoDB.GetConnection("")
            connection.Open()

            ' The licensee and month go in as keys, while registration date, anticipation date,
            ' note and amount go in as data. The registration date is always today.
            keys.Add("licensed_id", licensedId)
            keys.Add("mes_fechamento", cDateSQL(mesFechamento))
            dados.Add("data_registro", cDateSQL(Today))
            dados.Add("data_antecipacao", cDateSQL(txtData.Text))
            dados.Add("nota", cSQLString(txtNota.Text))
            dados.Add("valor", cSQLNumber(txtValor.Text))

            Dim n As String = SalvarSql(connection, keys, dados, tabela, False)
        End Using
        MsgBox("Salvo com sucesso.", MsgBoxStyle.OkOnly)
        ' The form closes without reloading the grid.
        Me.Close()
    End Sub
End Class
