Imports Npgsql

''' <summary>
''' Client query. frmPainelConferencia opens it with filtroPainel (conditions on the alias cliente),
''' which is added to the filters and runs the query at once. A double-click opens frmDetalhaCliente,
''' which calls Consultar on the default instance when it closes.
''' </summary>
Public Class frmClientes
    ''' <summary>
    ''' This is a raw SQL fragment appended right after WHERE 1=1, so it must begin with AND and
    ''' refer to the client table only by the alias cliente. An empty value adds no condition.
    ''' </summary>
    Public filtroPainel As String = ""

    Private Sub frmClientes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The order of these items matters: Consultar reads SelectedIndex 1 as validated only and
        ' 2 as not validated.
        cbxValidado.Items.AddRange({"Todos", "Válidos", "Inválidos"})
        cbxValidado.SelectedIndex = 0
        ' The leading empty entry in each combo lets the user clear that filter. An empty text, or
        ' a selection that is not a MeuItemData, adds no condition to the query.
        cbxEstado.Items.Add("")
        cbxClassificacao.Items.Add("")
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using dr As IDataReader = getReader(conn, "SELECT DISTINCT state FROM client WHERE state<>'' ORDER BY state")
                While dr.Read
                    cbxEstado.Items.Add(dr(0) & "")
                End While
            End Using
            Using dr As IDataReader = getReader(conn, "SELECT id, name FROM classification ORDER BY name")
                While dr.Read
                    cbxClassificacao.Items.Add(New MeuItemData(mCInt(dr("id")), dr("name") & ""))
                End While
            End Using
        End Using
        ' Load runs after the caller has set filtroPainel, so a query opened from the panel fills
        ' at once. Without a filter, the grid waits for Consultar.
        If filtroPainel <> "" Then Consultar()
    End Sub

    ''' <summary>
    ''' Cities are reloaded each time focus leaves the state combo, limited to the chosen state. The
    ''' empty first entry is added even when no state is chosen, so the city filter can always be
    ''' cleared.
    ''' </summary>
    Private Sub cbxEstado_Leave(sender As Object, e As EventArgs) Handles cbxEstado.Leave
        cbxCidade.Items.Clear()
        cbxCidade.Items.Add("")
        If cbxEstado.Text = "" Then Exit Sub
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using cmd As New NpgsqlCommand("SELECT DISTINCT city FROM client WHERE state=@estado AND city<>'' ORDER BY city", conn)
                cmd.Parameters.AddWithValue("@estado", cbxEstado.Text)
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    While dr.Read
                        cbxCidade.Items.Add(dr(0) & "")
                    End While
                End Using
            End Using
        End Using
    End Sub

    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        Consultar()
    End Sub

    Public Sub Consultar()
        dtgDados.Rows.Clear()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using cmd As New NpgsqlCommand()
                cmd.Connection = conn
                Dim sql As String = "SELECT cliente.id, cliente.inscription, cliente.corporatename, cliente.tradename, cla.name AS classificacao, " &
                    "cliente.state, cliente.city, cliente.country, cliente.validated, cliente.active, cliente.data_ultima_consulta" & vbCrLf &
                    "FROM client cliente" & vbCrLf &
                    "LEFT JOIN classification cla ON cla.id=cliente.classification_id" & vbCrLf &
                    "WHERE 1=1" & vbCrLf & filtroPainel & vbCrLf
                ' Dots, dashes and slashes are stripped, so a masked entry such as 12.345/0001
                ' becomes 123450001. It then matches as a substring of inscription, because the
                ' parameter is wrapped in %.
                Dim cnpj As String = txtCnpjCpf.Text.Replace(".", "").Replace("-", "").Replace("/", "").Trim
                If cnpj <> "" Then
                    sql &= "AND cliente.inscription LIKE @cnpj" & vbCrLf
                    cmd.Parameters.AddWithValue("@cnpj", "%" & cnpj & "%")
                End If
                If txtCliente.Text.Trim <> "" Then
                    ' ILIKE makes the match case-insensitive. The same @cliente value is tested
                    ' against both the corporate name and the trade name.
                    sql &= "AND (cliente.corporatename ILIKE @cliente OR cliente.tradename ILIKE @cliente)" & vbCrLf
                    cmd.Parameters.AddWithValue("@cliente", "%" & txtCliente.Text.Trim & "%")
                End If
                If cbxEstado.Text <> "" Then
                    sql &= "AND cliente.state=@estado" & vbCrLf
                    cmd.Parameters.AddWithValue("@estado", cbxEstado.Text)
                End If
                If cbxCidade.Text <> "" Then
                    ' City is a partial, case-insensitive match, so a typed fragment works without
                    ' picking an item from the list.
                    sql &= "AND cliente.city ILIKE @cidade" & vbCrLf
                    cmd.Parameters.AddWithValue("@cidade", "%" & cbxCidade.Text & "%")
                End If
                ' Only a real classification item adds this filter. The blank first entry is a
                ' plain string and fails the TypeOf test.
                If TypeOf cbxClassificacao.SelectedItem Is MeuItemData Then
                    sql &= "AND cliente.classification_id=@classificacao" & vbCrLf
                    cmd.Parameters.AddWithValue("@classificacao", CInt(cbxClassificacao.SelectedItem.Valor))
                End If
                ' Válidos needs validated to be true. Inválidos uses COALESCE so that clients with
                ' a null validated also count as not validated.
                If cbxValidado.SelectedIndex = 1 Then sql &= "AND cliente.validated" & vbCrLf
                If cbxValidado.SelectedIndex = 2 Then sql &= "AND NOT COALESCE(cliente.validated, FALSE)" & vbCrLf
                cmd.CommandText = sql & "ORDER BY cliente.corporatename"
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    While dr.Read
                        ' validated is shown as the text "X", while active is passed as a Boolean.
                        ' A null in either one counts as false.
                        Dim linha As Integer = dtgDados.Rows.Add(dr("corporatename") & "", dr("tradename") & "", FormatarCnpjCpf(dr("inscription") & ""),
                            dr("classificacao") & "", dr("state") & "", dr("city") & "", dr("country") & "",
                            If(Not IsDBNull(dr("validated")) AndAlso dr("validated"), "X", ""),
                            Not IsDBNull(dr("active")) AndAlso dr("active"), dr("data_ultima_consulta") & "")
                        ' The client id stays in the Tag of the CNPJ cell, as in frmClientesReceita.
                        dtgDados("cnpjCpf", linha).Tag = mCInt(dr("id"))
                    End While
                End Using
            End Using
        End Using
        dtgDados.AutoResizeColumns()
    End Sub

    Private Sub dtgDados_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        frmDetalhaCliente.Dispose()
        ' The grid shows the CNPJ/CPF formatted, so the mask characters are removed to give the
        ' detail form the bare number. The client id comes from the cell Tag set in Consultar.
        frmDetalhaCliente.cnpj = dtgDados("cnpjCpf", e.RowIndex).Value.ToString().Replace(".", "").Replace("/", "").Replace("-", "")
        frmDetalhaCliente.clientid = mCInt(dtgDados("cnpjCpf", e.RowIndex).Tag)
        frmDetalhaCliente.txtNomeFantasia.Text = dtgDados("nomeFantasia", e.RowIndex).Value
        frmDetalhaCliente.Show()
    End Sub
End Class
