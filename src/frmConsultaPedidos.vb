Imports Npgsql

''' <summary>
''' Orders query. frmPainelConferencia opens it with filtroPainel (conditions on the alias ped),
''' which replaces the date filters and runs the query at once.
''' </summary>
Public Class frmConsultaPedidos
    ''' <summary>
    ''' Empty means the date range applies. Any other text is appended as-is after the WHERE 1=1
    ''' line, so it must be one or more "AND ..." conditions on the aliases used in the query.
    ''' </summary>
    Public filtroPainel As String = ""

    Private Sub frmConsultaPedidos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dtpInicial.Value = firstDayOfMonth(Today)
        dtpFinal.Value = Today
        cbxValidado.Items.Clear()
        ' btnConsultar_Click reads SelectedIndex (0, 1, 2), not these Valor numbers, so the order
        ' of the three items decides the validated filter.
        cbxValidado.Items.Add(New MeuItemData(1, "Todos"))
        cbxValidado.Items.Add(New MeuItemData(2, "Válidos"))
        cbxValidado.Items.Add(New MeuItemData(3, "Inválidos"))
        cbxValidado.SelectedIndex = 0
        cbxLicenciado.Items.Clear()
        ' Valor 0 is the "all" entry, because the query adds a licensee condition only when Valor
        ' is greater than 0.
        cbxLicenciado.Items.Add(New MeuItemData(0, "Todos"))
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using dr As IDataReader = getReader(conn, "SELECT id, name FROM licensed ORDER BY name")
                While dr.Read
                    ' Shown as "id-name", so id 7 named "Loja" appears as "7-Loja".
                    cbxLicenciado.Items.Add(New MeuItemData(mCInt(dr("id")), dr("id") & "-" & dr("name")))
                End While
            End Using
        End Using
        cbxLicenciado.SelectedIndex = 0
        ' Runs after both combos are filled, so their default selections add no condition.
        If filtroPainel <> "" Then btnConsultar.PerformClick()
    End Sub

    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        ' The grid is emptied first, so an exception during the query leaves it empty or partly
        ' filled.
        dtgDados.Rows.Clear()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using cmd As New NpgsqlCommand()
                cmd.Connection = conn
                ' WHERE 1=1 lets every filter below be appended as "AND ..." in any combination.
                ' The LEFT JOINs keep orders that have no matching licensee, type or client. A
                ' client matches only under the order's own licensee.
                Dim sql As String = "SELECT ped.id, ped.licensed_id, lic.name AS licenciado, ped.code, ped.emissiondate, " &
                    "ped.clientinscriptiononclient, cli.tradename, ped.type_id, tip.name AS type_name, ped.validated " & vbCrLf &
                    "FROM orders ped" & vbCrLf &
                    "LEFT JOIN licensed lic ON lic.id=ped.licensed_id" & vbCrLf &
                    "LEFT JOIN order_type tip ON tip.id=ped.type_id" & vbCrLf &
                    "LEFT JOIN client cli ON cli.inscription=ped.clientinscriptiononclient AND cli.licensed_id=ped.licensed_id" & vbCrLf &
                    "WHERE 1=1" & vbCrLf
                If filtroPainel = "" Then
                    ' BETWEEN includes both ends, and .Date drops the pickers' time of day.
                    sql &= "AND ped.emissiondate BETWEEN @inicial AND @final" & vbCrLf
                    cmd.Parameters.AddWithValue("@inicial", dtpInicial.Value.Date)
                    cmd.Parameters.AddWithValue("@final", dtpFinal.Value.Date)
                Else
                    sql &= filtroPainel & vbCrLf
                End If
                If cbxLicenciado.SelectedItem IsNot Nothing AndAlso cbxLicenciado.SelectedItem.Valor > 0 Then
                    sql &= "AND ped.licensed_id=@licenciado" & vbCrLf
                    cmd.Parameters.AddWithValue("@licenciado", CInt(cbxLicenciado.SelectedItem.Valor))
                End If
                If txtPedido.Text.Trim <> "" Then
                    sql &= "AND ped.code=@pedido" & vbCrLf
                    cmd.Parameters.AddWithValue("@pedido", txtPedido.Text.Trim)
                End If
                If txtCliente.Text.Trim <> "" Then
                    ' One parameter serves all three columns. When no client row joins, the trade
                    ' and corporate names are NULL, so only the inscription can match.
                    sql &= "AND (ped.clientinscriptiononclient ILIKE @cliente OR cli.tradename ILIKE @cliente OR cli.corporatename ILIKE @cliente)" & vbCrLf
                    ' Wrapping in % makes this a contains match, so "abc" becomes "%abc%".
                    cmd.Parameters.AddWithValue("@cliente", "%" & txtCliente.Text.Trim & "%")
                End If
                ' Index 1 keeps only true. NULL and false are both left out.
                If cbxValidado.SelectedIndex = 1 Then sql &= "AND ped.validated" & vbCrLf
                ' Index 2 counts NULL as not validated, so it keeps false and NULL, the rows that
                ' index 1 drops.
                If cbxValidado.SelectedIndex = 2 Then sql &= "AND NOT COALESCE(ped.validated, FALSE)" & vbCrLf
                ' ORDER BY goes last, after every optional condition has been appended.
                cmd.CommandText = sql & "ORDER BY ped.emissiondate, ped.code"
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    While dr.Read
                        ' Appending "" turns DBNull into empty text. The last cell is "X" only for
                        ' a non-null true, the same rule AtualizaGridCliente uses.
                        dtgDados.Rows.Add(dr("id"), dr("licensed_id") & "-" & dr("licenciado"), dr("code") & "", dr("emissiondate"),
                                          dr("clientinscriptiononclient") & "", dr("tradename") & "", dr("type_id") & "", dr("type_name") & "",
                                          If(Not IsDBNull(dr("validated")) AndAlso dr("validated"), "X", ""))
                    End While
                End Using
            End Using
        End Using
        lblTotal.Text = dtgDados.RowCount & " pedido(s)"
    End Sub

    ''' <summary>Called by frmDetalhaItensPedido after saving to refresh the order's row.</summary>
    Public Sub AtualizaGridCliente(row As Integer, validated As Boolean, codType As Integer, nomeType As String)
        ' The row is matched by position, not by order id. An index beyond the current grid is
        ' ignored.
        If row < 0 OrElse row >= dtgDados.RowCount Then Exit Sub
        dtgDados.Item("validado", row).Value = If(validated, "X", "")
        dtgDados.Item("type_id", row).Value = codType
        dtgDados.Item("tipo", row).Value = nomeType
    End Sub

    Private Sub dtgDados_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        ' Disposing the default instance makes the next access create a fresh form.
        frmDetalhaItensPedido.Dispose()
        frmDetalhaItensPedido.idPedido = CInt(dtgDados.Item("idPedido", e.RowIndex).Value)
        ' Takes the text before the first "-" of the "id-name" cell built above, so "7-Loja" gives
        ' 7.
        frmDetalhaItensPedido.licenciado = CInt(Split(dtgDados.Item("licenciado", e.RowIndex).Value, "-")(0))
        frmDetalhaItensPedido.numeroPedido = dtgDados.Item("pedido", e.RowIndex).Value
        frmDetalhaItensPedido.dataPedido = dtgDados.Item("data", e.RowIndex).Value
        frmDetalhaItensPedido.nomeCliente = dtgDados.Item("tradename", e.RowIndex).Value
        frmDetalhaItensPedido.tradename = dtgDados.Item("tradename", e.RowIndex).Value
        frmDetalhaItensPedido.idTipoPedido = mCInt(dtgDados.Item("type_id", e.RowIndex).Value)
        ' The detail form later passes this index back to AtualizaGridCliente.
        frmDetalhaItensPedido.linhaSelecionada = e.RowIndex
        frmDetalhaItensPedido.Show()
    End Sub

    Private Sub frmConsultaPedidos_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the tab page only when the form is hosted in one.
        If e.KeyCode = Keys.Escape AndAlso Me.Parent IsNot Nothing Then frmMenu.tbcGuias.TabPages.Remove(Me.Parent)
    End Sub
End Class
