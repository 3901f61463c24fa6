''' <summary>frmMenu's handlers for the order, price-table, exclusivity, automatic-report and EAN-change items.</summary>
Partial Public Class frmMenu

    ''' <summary>
    ''' Order balances, on the default instance of frmConsultaPedidosSaldos.
    ''' </summary>
    Private Sub ConsultaSaldoPedidosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConsultaSaldoPedidosToolStripMenuItem.Click
        abrirGuia(frmConsultaPedidosSaldos, ConsultaSaldoPedidosToolStripMenuItem.Text)
    End Sub

    ''' <summary>
    ''' Changing the EAN on an order or invoice, on the default instance of its form.
    ''' </summary>
    Private Sub AlterarEANPedidoNotaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlterarEANPedidoNotaToolStripMenuItem.Click
        abrirGuia(frmAlterarEanNotaPedido, AlterarEANPedidoNotaToolStripMenuItem.Text)
    End Sub

    ''' <summary>
    ''' Price-table items waiting for a table. The Excel import below also opens this tab when it
    ''' finishes.
    ''' </summary>
    Private Sub ItensPendentesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ItensPendentesToolStripMenuItem.Click
        abrirGuia(frmItensPendentesTabelaPreco, ItensPendentesToolStripMenuItem.Text)
    End Sub

    ''' <summary>
    ''' Exclusive-sales rules, on the default instance of frmExclusividadeVendas.
    ''' </summary>
    Private Sub CadastrarExclusividadeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CadastrarExclusividadeToolStripMenuItem.Click
        abrirGuia(frmExclusividadeVendas, CadastrarExclusividadeToolStripMenuItem.Text)
    End Sub

    Private Sub OportunidadeLicenciadosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OportunidadeLicenciadosToolStripMenuItem.Click
        abrirGuia(frmOportunidadeLicenciados, OportunidadeLicenciadosToolStripMenuItem.Text)
    End Sub

    Private Sub RecuperaçãoDeClientesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RecuperaçãoDeClientesToolStripMenuItem.Click
        abrirGuia(frmRecuperacaoCliente, RecuperaçãoDeClientesToolStripMenuItem.Text)
    End Sub

    ''' <summary>The order query on an instance of its own, which Ctrl+Enter (bound to the title "Consulta Pedidos") leaves alone.</summary>
    Private Sub ConsultaPedidosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConsultaPedidosToolStripMenuItem.Click
        ' Uses a new instance, unlike Consulta Pedido Temp, which opens the default
        ' frmConsultaPedidos. This lets both order queries be open at the same time.
        abrirGuia(New frmConsultaPedidos, ConsultaPedidosToolStripMenuItem.Text)
    End Sub

    ''' <summary>The sales agents; Novo opens their editor for the next id, as frmCFOPs does, and a double-click opens the agent.</summary>
    Private Sub RepresentantesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RepresentantesToolStripMenuItem.Click
        ' frmConsultaTabela receives the agent list plus two functions: one for Novo and one for a
        ' double-click on a row. The double-click function passes the row's Código and CNPJ/CPF.
        ' Appending "" turns a null CNPJ into an empty string.
        abrirGuia(New frmConsultaTabela("SELECT id AS ""Código"", corporatename AS ""Razão Social"", inscription AS ""CNPJ/CPF"", tradename AS ""Nome Fantasia"", city AS ""Cidade"", state AS ""UF""," &
                                        " CASE WHEN active THEN 'SIM' ELSE 'NÃO' END AS ""Ativo"" FROM agent ORDER BY corporatename",
                                        Function()
                                            ' The next id is MAX(id)+1, or 1 when agent is empty.
                                            ' Example: a highest id of 57 opens the editor for 58.
                                            Using conn = ConexaoDB.GetConnection("")
                                                conn.Open()
                                                Using dr = getReader(conn, "SELECT COALESCE(MAX(id), 0) + 1 FROM agent")
                                                    dr.Read()
                                                    ' Returning inside both Using blocks still disposes
                                                    ' the reader and the connection before the form
                                                    ' reaches frmConsultaTabela.
                                                    Return abrirRepresentante(mCInt(dr(0)), "")
                                                End Using
                                            End Using
                                        End Function,
                                        Function(linha) abrirRepresentante(linha.Cells("Código").Value, linha.Cells("CNPJ/CPF").Value & "")), RepresentantesToolStripMenuItem.Text)
    End Sub

    ''' <summary>
    ''' Disposing the default instance first means the next reference to frmCadastrarRepresentantes
    ''' yields a fresh form. The id and CNPJ are set before Show, so they are in place when the form
    ''' loads. The editor opens as its own window, not as a tab.
    ''' </summary>
    Private Function abrirRepresentante(id As Integer, cnpj As String) As Form
        frmCadastrarRepresentantes.Dispose()
        frmCadastrarRepresentantes.representantesID = id
        frmCadastrarRepresentantes.cnpj = cnpj
        frmCadastrarRepresentantes.Show()
        Return frmCadastrarRepresentantes
    End Function

    ''' <summary>The price tables; a double-click opens the table, as frmItensPendentesTabelaPreco opens a new one.</summary>
    Private Sub EANToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EANToolStripMenuItem.Click
        ' The subquery counts each table's items. The LEFT JOIN keeps tables with no licensee, and
        ' their null Licenciado sorts last. @licenciado=0 lists every licensee's tables.
        abrirGuia(New frmConsultaTabela("SELECT t.id AS ""Código"", l.name AS ""Licenciado"", t.sim_nome AS ""Nome"", t.sim_descricao AS ""Descrição"", t.sim_data_inicial AS ""Data Inicial""," &
                                        " t.sim_data_final AS ""Data Final"", CASE WHEN t.sim_active THEN 'SIM' ELSE 'NÃO' END AS ""Ativa""," &
                                        " (SELECT COUNT(*) FROM sim_tabela_preco_itens i WHERE i.sim_tabela_id=t.id) AS ""Itens""" &
                                        " FROM sim_tabela_preco t LEFT JOIN licensed l ON l.id=t.licensed_id WHERE (@licenciado=0 OR t.licensed_id=@licenciado) ORDER BY l.name, t.sim_nome",
                                        duploClique:=Function(linha)
                                                         ' The default instance is disposed so that tabelaID
                                                         ' is set on a new form, which is then opened in a
                                                         ' tab with a fixed title.
                                                         frmCadastrarTabelaPreco.Dispose()
                                                         frmCadastrarTabelaPreco.tabelaID = linha.Cells("Código").Value
                                                         abrirGuia(frmCadastrarTabelaPreco, "Cadastrar Tabela de Preço")
                                                         Return frmCadastrarTabelaPreco
                                                     End Function), EANToolStripMenuItem.Text)
    End Sub

    ''' <summary>The active items of the active price tables grouped by product reference; each price is the lowest of the reference's EANs.</summary>
    Private Sub ReferênciaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReferênciaToolStripMenuItem.Click
        ' Only active items of active tables count, and items whose integrationid matches no
        ' product drop out. Each price column takes its own MIN, so one row's prices can come from
        ' different EANs. Example: three EANs priced 10, 12 and 9 give EANs 3 and Preço 9.
        abrirGuia(New frmConsultaTabela("SELECT l.name AS ""Licenciado"", p.reference AS ""Referência"", t.sim_nome AS ""Tabela"", COUNT(*) AS ""EANs"", MIN(i.sim_preco) AS ""Preço""," &
                                        " MIN(i.sim_preco_7) AS ""Preço 7"", MIN(i.sim_preco_12) AS ""Preço 12"", MIN(i.sim_preco_17) AS ""Preço 17"", MIN(i.sim_preco_distribuidor) AS ""Preço Distribuidor""," &
                                        " MIN(i.sim_preco_franquia) AS ""Preço Franquia"", MIN(i.sim_preco_ecom) AS ""Preço e-Commerce""" &
                                        " FROM sim_tabela_preco_itens i JOIN sim_tabela_preco t ON t.id=i.sim_tabela_id JOIN product p ON p.integrationid=i.sim_product_integrationid" &
                                        " LEFT JOIN licensed l ON l.id=t.licensed_id WHERE i.sim_active AND t.sim_active AND (@licenciado=0 OR t.licensed_id=@licenciado)" &
                                        " GROUP BY l.name, p.reference, t.sim_nome ORDER BY l.name, p.reference, t.sim_nome"), ReferênciaToolStripMenuItem.Text)
    End Sub

    ''' <summary>
    ''' Reads a spreadsheet's rows (from row 2 of its first sheet until column A is blank: the
    ''' product's integrationid, then the seven prices in the order of Itens Pendentes) into
    ''' sim_tabela_preco_temp, says how many, and opens Itens Pendentes, where they wait for a table.
    ''' </summary>
    Private Sub ImportaçãoEXCELToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportaçãoEXCELToolStripMenuItem.Click
        ' An empty path ends the import before Excel is started.
        Dim arquivo = RetornaCaminhoArquivo()
        If arquivo = "" Then Exit Sub
        ' Starts an Excel instance through interop. The workbook is closed and Excel quit only
        ' after the loop finishes.
        Dim excel As New Microsoft.Office.Interop.Excel.Application
        Dim work = excel.Workbooks.Open(arquivo)
        ' Row 1 is skipped as a header.
        Dim linha = 2
        Using conn = ConexaoDB.GetConnection("")
            conn.Open()
            ' excel.Cells reads the active sheet of the opened workbook. Appending "" turns an
            ' empty cell into an empty string, so the first blank in column A ends the loop.
            Do While (excel.Cells(linha, 1).Value & "") <> ""
                Using cmd As New Npgsql.NpgsqlCommand("INSERT INTO sim_tabela_preco_temp (sim_product_integrationid, sim_preco, sim_preco_7, sim_preco_12, sim_preco_17, sim_preco_distribuidor, sim_preco_franquia, sim_preco_ecom)" &
                                                      " VALUES (@c1, @c2, @c3, @c4, @c5, @c6, @c7, @c8)", conn)
                    ' Trim removes surrounding spaces from the integrationid before it is stored.
                    cmd.Parameters.AddWithValue("@c1", Trim(excel.Cells(linha, 1).Value & ""))
                    ' Columns 2 to 8 become @c2 to @c8, in the order of the column list: sim_preco
                    ' through sim_preco_ecom.
                    For coluna = 2 To 8
                        cmd.Parameters.AddWithValue("@c" & coluna, mCDec(excel.Cells(linha, coluna).Value))
                    Next
                    ' Each row is inserted by its own command, so rows already written stay in the
                    ' table if a later row fails.
                    cmd.ExecuteNonQuery()
                End Using
                linha += 1
            Loop
        End Using
        work.Close()
        excel.Quit()
        ' linha starts at 2 and stops at the first blank row, so linha - 2 is the count. Example:
        ' rows 2 to 11 filled makes the loop stop at 12 and report 10.
        MsgBox("Itens importados: " & linha - 2, MsgBoxStyle.Information, ImportaçãoEXCELToolStripMenuItem.Text)
        ' Reuses the Itens Pendentes handler to show the imported rows.
        ItensPendentesToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub TiposDePedidoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TiposDePedidoToolStripMenuItem.Click
        ' Order types are edited by id, with name as their only other column.
        abrirGuia(New frmCadastroTabela(New TabelaCadastro("order_type", {"id"}, {"name"})), TiposDePedidoToolStripMenuItem.Text)
    End Sub
End Class
