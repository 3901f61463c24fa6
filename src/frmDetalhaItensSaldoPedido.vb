Imports Npgsql

''' <summary>
''' The items of one order of frmConsultaPedidosSaldos (the caller sets licensed_id, licenciado, code
''' and Cliente): per product, ordered, cancelled, invoiced and open quantities from vw_pedidos_saldos.
''' </summary>
Public Class frmDetalhaItensSaldoPedido
    ''' <summary>
    ''' The caller sets these fields before Show. licensed_id and code select the rows; licenciado
    ''' and Cliente are only displayed.
    ''' </summary>
    Public licensed_id As Integer
    Public licenciado As String
    Public code As String
    Public Cliente As String

    Private Sub frmDetalhaItensSaldoPedido_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblPedido.Text = "Pedido: " & code & "    Licenciado: " & licenciado & "    Cliente: " & Cliente
        dtgDados.Rows.Clear()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection(frmMenu.tipoConexao)
            conn.Open()
            ' Items are grouped by product reference, falling back to the client EAN when no
            ' product matches. preco is the highest price within a group. valorsaldo does not
            ' subtract cancelled quantities: price 10, sold 5 and invoiced 2 give 30.
            Dim sql As String = "SELECT COALESCE(p.reference, v.producteanonclient) AS referencia, p.description, SUM(v.qtd_vendida) AS qtdpedido, " &
                "SUM(v.qtd_cancelado) AS qtdcancelada, SUM(COALESCE(v.qtd_fat, 0)) AS qtdfaturada, MAX(v.price) AS preco, " &
                "SUM(v.price*(v.qtd_vendida-COALESCE(v.qtd_fat, 0))) AS valorsaldo " &
                "FROM vw_pedidos_saldos v LEFT JOIN product p ON p.id=v.product_id " &
                "WHERE v.licensed_id=@licenciado AND v.code=@code GROUP BY 1, 2 ORDER BY 1"
            Using cmd As New NpgsqlCommand(sql, conn)
                cmd.Parameters.AddWithValue("@licenciado", licensed_id)
                ' A code of Nothing is sent as an empty string.
                cmd.Parameters.AddWithValue("@code", If(code, ""))
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    While dr.Read
                        ' The open quantity is ordered minus cancelled minus invoiced, for example
                        ' 10 - 2 - 3 = 5.
                        dtgDados.Rows.Add(dr("referencia") & "", dr("description") & "", mCInt(dr("qtdpedido")), mCInt(dr("qtdcancelada")), mCInt(dr("qtdfaturada")),
                                          mCInt(dr("qtdpedido")) - mCInt(dr("qtdcancelada")) - mCInt(dr("qtdfaturada")), mCDec(dr("preco")), mCDec(dr("valorsaldo")))
                    End While
                End Using
            End Using
        End Using
    End Sub

    Private Sub frmDetalhaItensSaldoPedido_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
