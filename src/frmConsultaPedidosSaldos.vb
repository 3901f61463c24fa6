' Windows form that queries order balances from a PostgreSQL view for a date range and an optional
' licensee, showing one grid row per order with its ordered, cancelled and invoiced quantities.
' Loading fills the licensee list and sets the dates from one month ago to today. The query button
' rebuilds the grid and then reapplies the balance checkbox filter. Double-clicking a row opens a
' detail form with that row's licensee, order code and client.
Imports Npgsql

Public Class frmConsultaPedidosSaldos

    ''' <summary>
    ''' Shared SQL buffer; each loader overwrites it fully before running its query.
    ''' </summary>
    Dim strSQL As String = ""

    Private Sub frmConsultaPedidosSaldos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carregarLicenciados()
        dtpInicial.Value = Today.AddMonths(-1)
        dtpFinal.Value = Today

        ' With the new-row placeholder off, RowCount-1 in carregarPedidos always points at the row
        ' just added.
        dtgDados.AllowUserToAddRows = False
        dtgDados.AllowUserToResizeRows = False
        dtgDados.ReadOnly = True

    End Sub
    Sub carregarLicenciados()
        cbxLicenciado.Items.Clear()
        ' A blank first entry means "no licensee"; carregarPedidos skips the licensee filter when
        ' the combo text is empty.
        cbxLicenciado.Items.Add("")
        Using Conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            Conn.Open()
            strSQL = "SELECT  id, name " & vbCrLf
            strSQL &= "FROM licensed" & vbCrLf
            strSQL &= " where active = 't'" & vbCrLf
            strSQL &= "ORDER BY name" & vbCrLf
            Dim DR As IDataReader = getReader(Conn, strSQL)

            While DR.Read
                cbxLicenciado.Items.Add(New MeuItemData(DR("id"), DR("name")))
            End While
            DR.Close()

        End Using
    End Sub

    Sub carregarPedidos()

        dtgDados.Rows.Clear()

        ' ValorProdutos values only the quantity not yet invoiced, with a null qtd_fat counted as
        ' 0. For example, price 10, sold 5 and invoiced 2 gives 10*(5-2)=30. Both date bounds are
        ' inclusive.
        strSQL = "select clientinscriptiononclient " & vbCrLf _
        & ",code" & vbCrLf _
        & ",emissiondate" & vbCrLf _
            & ",ordertype " & vbCrLf _
        & ",vps.licensed_id " & vbCrLf _
            & ",SUM(qtd_fat) As QtdFaturada" & vbCrLf _
            & ",SUM(qtd_cancelado) As QtdCancelada" & vbCrLf _
            & ",SUM(qtd_vendida) As QtdPedido" & vbCrLf _
            & ",SUM(price*(qtd_vendida-coalesce(qtd_fat,0))) As ValorProdutos" & vbCrLf _
            & ",vps.validated " & vbCrLf _
            & ",l.name" & vbCrLf _
            & ",c.corporatename" & vbCrLf _
            & ",vps.ordertype" & vbCrLf _
            & "from vw_pedidos_saldos vps" & vbCrLf _
            & "left join licensed l" & vbCrLf _
            & "on l.id=vps.licensed_id" & vbCrLf _
            & "left join client c" & vbCrLf _
            & "on vps.clientinscriptiononclient=c.inscription" & vbCrLf _
            & "where emissiondate>=" & cDateSQL(dtpInicial.Value) & vbCrLf _
            & "and emissiondate<=" & cDateSQL(dtpFinal.Value)

        ' Appended before the GROUP BY so that it becomes part of the WHERE clause.
        If cbxLicenciado.Text <> "" Then
            strSQL &= " And vps.licensed_id= " & CType(cbxLicenciado.SelectedItem, MeuItemData).Valor
        End If

        ' Every non-aggregated selected column must be listed here. vps.ordertype is selected
        ' twice, but both refer to this one grouped column.
        strSQL = strSQL & " group by  clientinscriptiononclient ,code,emissiondate,ordertype ,vps.licensed_id, vps.validated, l.name, c.corporatename"

        Using conn As NpgsqlConnection = ConexaoDB.GetConnection(frmMenu.tipoConexao)
            conn.Open()

            Using DR As IDataReader = getReader(conn, strSQL)
                Do While DR.Read

                    With dtgDados
                        ' Each row is added first and then filled through the last index.
                        .Rows.Add()
                        .Item(cNumero.Index, .RowCount - 1).Value = DR("code") & ""
                        .Item(cData.Index, .RowCount - 1).Value = DR("emissiondate") & ""
                        ' The Tag keeps the licensee id hidden in the row so that the double-click
                        ' handler can pass it to the detail form.
                        .Item(cLicenciado.Index, .RowCount - 1).Tag = DR("licensed_id")
                        .Item(cLicenciado.Index, .RowCount - 1).Value = DR("name") & ""
                        .Item(cCliente.Index, .RowCount - 1).Value = DR("corporatename") & ""
                        .Item(cTipoPedido.Index, .RowCount - 1).Value = DR("ordertype") & ""

                        .Item(cQtdeCancelada.Index, .RowCount - 1).Value = Ultis.mCInt(DR("QtdCancelada"))
                        .Item(cQtdeFaturada.Index, .RowCount - 1).Value = Ultis.mCInt(DR("QtdFaturada"))
                        .Item(cQtdePedido.Index, .RowCount - 1).Value = Ultis.mCInt(DR("QtdPedido"))
                        ' Balance = ordered - cancelled - invoiced. For example, 10 - 2 - 3 = 5.
                        .Item(cSaldo.Index, .RowCount - 1).Value = Ultis.mCInt(DR("QtdPedido")) - Ultis.mCInt(DR("QtdCancelada")) - Ultis.mCInt(DR("QtdFaturada"))

                        .Item(cValorProdutos.Index, .RowCount - 1).Value = Ultis.mCDec(DR("ValorProdutos"))

                    End With
                Loop
                DR.Close()
            End Using

        End Using


    End Sub

    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        carregarPedidos()
        ' New rows start visible, so the checkbox filter is reapplied to match its current state.
        chkSaldo_CheckedChanged(sender, e)
    End Sub

    Private Sub btnExportarExcel_Click(sender As Object, e As EventArgs) Handles btnExportarExcel.Click
        exportarExcel(dtgDados, True)
    End Sub

    Private Sub dtgDados_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellDoubleClick
        If e.RowIndex >= 0 Then
            ' Disposing the default instance discards any detail window that is already open, so
            ' that the next access creates a fresh form carrying the new values.
            frmDetalhaItensSaldoPedido.Dispose()
            frmDetalhaItensSaldoPedido.licensed_id = dtgDados(cLicenciado.Index, e.RowIndex).Tag
            frmDetalhaItensSaldoPedido.licenciado = dtgDados(cLicenciado.Index, e.RowIndex).Value
            frmDetalhaItensSaldoPedido.code = dtgDados(cNumero.Index, e.RowIndex).Value
            frmDetalhaItensSaldoPedido.Cliente = dtgDados(cCliente.Index, e.RowIndex).Value
            frmDetalhaItensSaldoPedido.Show()
        End If
    End Sub

    Private Sub chkSaldo_CheckedChanged(sender As Object, e As EventArgs) Handles chkSaldo.CheckedChanged
        For I As Integer = 0 To dtgDados.RowCount - 1
            If chkSaldo.Checked Then
                ' When the box is checked, rows with a balance of zero or less are hidden.
                dtgDados.Rows(I).Visible = dtgDados(cSaldo.Index, I).Value > 0
            Else
                dtgDados.Rows(I).Visible = True
            End If
        Next
    End Sub
End Class
