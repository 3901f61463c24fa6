' Shows and edits one order's details. It pushes the order's validation flag and type back into
' the order-search grid, builds a PDF report from the two item grids and the header text boxes,
' lists delivery dates per product reference, and saves the payment-condition and representative
' boxes to the orders row. Every database step opens its own connection from ConexaoDB, and the
' Using block closes it. All queries rely on idPedido already holding the order id.
Partial Public Class frmDetalhaItensPedido
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Reads the order and passes its validated flag, type id and type name to frmConsultaPedidos
    ''' for row linhaSelecionada, so the search screen matches what this form changed.
    ''' </summary>
    Private Sub verificaValidatedOrdes()
        Dim validated As Boolean = False
        Dim cod_Type As Integer
        Dim nome_Type As String = String.Empty

        Using conexao As Npgsql.NpgsqlConnection = ConexaoDB.GetConnection("")

            conexao.Open()
            Dim comando As Npgsql.NpgsqlCommand
            Dim ordessql As String = "select validated,ped.type_id, tip.name as type_name from orders ped " & vbCrLf
            ordessql = ordessql & "LEFT JOIN order_type tip" & vbCrLf
            ordessql = ordessql & "ON tip.id=ped.type_id" & vbCrLf
            ordessql = ordessql & " where ped.id  = '" & idPedido & "' " & vbCrLf

            Dim Rs As IDataReader

            Try
                ' getReader runs the text on the already opened connection. The reader is disposed
                ' before the connection's Using block closes the connection.
                Rs = getReader(conexao, ordessql)

                Using Rs
                    ' Only the last row read is kept. If no row matches, the grid gets False, 0
                    ' and an empty name. An order with no validation flag or no type gets False, 0
                    ' and an empty name. Any exception skips the grid update and shows a message.
                    While Rs.Read
                        validated = Not IsDBNull(Rs(0)) AndAlso CBool(Rs(0))
                        cod_Type = If(IsDBNull(Rs(1)), 0, CInt(Rs(1)))
                        nome_Type = If(IsDBNull(Rs(2)), String.Empty, CStr(Rs(2)))
                    End While
                End Using
                frmConsultaPedidos.AtualizaGridCliente(linhaSelecionada, validated, cod_Type, nome_Type)
            Catch ex As Exception
                MsgBox("Erro ao Atualizar." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Erro")
            End Try
        End Using

    End Sub

    ''' <summary>
    ''' Builds the report header from what the text boxes and combo box show now, so unsaved edits
    ''' appear in the PDF.
    ''' </summary>
    Private Sub btnGerarRelatorio_Click(sender As Object, e As EventArgs) Handles btnGerarRelatorio.Click
        Dim relatorio As New RelatorioItensPedido

        Dim cabecalho As New CabecalhoRelPedido

        cabecalho.licenciado = txtLicenciado.Text
        cabecalho.cliente = txtCliente.Text
        cabecalho.pedido = txtPedido.Text
        cabecalho.condicoesPagto = txtCondPgto.Text
        cabecalho.tipoPedido = cbxTipoPedido.Text
        cabecalho.cnpj = txtCnpj.Text
        cabecalho.observacao = txtObservacao.Text
        cabecalho.representante = txtRepresentante.Text
        cabecalho.data = txtData.Text

        Dim pasta As String = "..\pdf\"
        Dim arquivo As String = "relatorioPedido.pdf"

        ' The PDF goes into the application's startup folder under one fixed name for every order,
        ' and Process.Start then opens that path with the system's default handler for .pdf files.
        relatorio.gerarRelatorio(dtgDados, dtgDadosSum, cabecalho, Application.StartupPath & "\", arquivo)

        Process.Start(Application.StartupPath & "\" & arquivo)
    End Sub
    ''' <summary>
    ''' Returns the distinct delivery dates, newest first, for this order's items whose product
    ''' reference matches. A Nothing reference is sent as an empty string, so it matches only
    ''' products whose reference is empty.
    ''' </summary>
    Private Function getDatasEntregaReferencia(referencia As String) As List(Of String)
        Dim lstDatas As New List(Of String)
        Using conexao As Npgsql.NpgsqlConnection = ConexaoDB.GetConnection("")
            conexao.Open()
            Dim ordessql As String = "select i.deliverydate FROM order_item i" & vbCrLf
            ordessql = ordessql & "LEFT JOIN product p" & vbCrLf
            ordessql = ordessql & "ON i.producteanonclient=p.ean" & vbCrLf
            ordessql = ordessql & " where i.order_id  = '" & idPedido & "' " & vbCrLf
            ordessql = ordessql & " AND p.reference=@referencia " & vbCrLf
            ordessql = ordessql & " order by i.deliverydate DESC" & vbCrLf

            Dim comando As New Npgsql.NpgsqlCommand(ordessql, conexao)
            comando.Parameters.AddWithValue("@referencia", If(referencia, String.Empty))

            Dim Rs As IDataReader
            Rs = comando.ExecuteReader()
            Using Rs
                While Rs.Read
                    ' Concatenating with "" turns a DBNull date into an empty string. Dates are
                    ' compared as text: two rows with the same date give one entry, and the list
                    ' keeps the descending order of first appearance.
                    If Not lstDatas.Contains(Rs("deliverydate") & "") Then
                        lstDatas.Add(Rs("deliverydate") & "")
                    End If
                End While
            End Using
        End Using
        Return lstDatas
    End Function

    Private Sub dtgDados_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellContentClick

    End Sub

    Private Sub txtCondPgto_Leave(sender As Object, e As EventArgs) Handles txtCondPgto.Leave
        ' strSQL is a form-level field that is overwritten here; the text value goes in through a
        ' parameter.
        strSQL = "UPDATE orders set paymentconditionnameonclient=@condpgto WHERE id=" & idPedido
        Using conexao As Npgsql.NpgsqlConnection = ConexaoDB.GetConnection("")
            conexao.Open()
            Dim comando As New Npgsql.NpgsqlCommand
            comando.CommandText = strSQL
            comando.Connection = conexao
            ' The If keeps a Nothing Text from being sent as a null parameter.
            comando.Parameters.AddWithValue("@condpgto", If(txtCondPgto.Text, String.Empty))
            Try
                comando.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Erro ao Atualizar." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Erro")
                ' Exit Sub inside the Using block still disposes the connection.
                Exit Sub
            End Try

        End Using
    End Sub

    Private Sub txtRepresentante_Leave(sender As Object, e As EventArgs) Handles txtRepresentante.Leave
        ' Runs on every focus loss, even when the box is read-only or unchanged, so the same value
        ' may be written again.
        strSQL = "UPDATE orders set responsableinscriptiononclient=@representante WHERE id=" & idPedido
        Using conexao As Npgsql.NpgsqlConnection = ConexaoDB.GetConnection("")
            conexao.Open()
            Dim comando As New Npgsql.NpgsqlCommand
            comando.CommandText = strSQL
            comando.Connection = conexao
            comando.Parameters.AddWithValue("@representante", If(txtRepresentante.Text, String.Empty))
            Try
                comando.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Erro ao Atualizar." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Erro")
                Exit Sub
            End Try

        End Using
    End Sub

    ''' <summary>
    ''' Only these two boxes depend on the checkbox. Their Leave handlers save whatever the boxes
    ''' hold.
    ''' </summary>
    Private Sub chkHabilitarEdicao_CheckedChanged(sender As Object, e As EventArgs) Handles chkHabilitarEdicao.CheckedChanged
        If chkHabilitarEdicao.Checked Then
            txtCondPgto.ReadOnly = False
            txtRepresentante.ReadOnly = False
        Else
            txtCondPgto.ReadOnly = True
            txtRepresentante.ReadOnly = True
        End If
    End Sub
End Class
