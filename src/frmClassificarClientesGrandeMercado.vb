''' <summary>
''' Lists the clients that have orders in a date range, one row per client, with optional filters by
''' state, classification and the block column named in campoBloqueio, and refreshes registry data
''' for the listed clients from an external service. Load fills the filter combos and date pickers
''' before the first query, because carregaClientes builds its SQL from them. Each grid row keeps
''' the inscription as the value of the cCnpj cell and the client id in that cell's Tag. The
''' double-click handler reads that value and the batch refresh reads both. Every query method
''' overwrites the shared strSQL field before using it.
''' </summary>
Public Class frmClassificarClientesGrandeMercado

    ''' <summary>
    ''' Shared by every query method. Each method rebuilds it from scratch, so no query depends on
    ''' text left by another.
    ''' </summary>
    Dim strSQL As String
    ''' <summary>The client column the list shows and filters as the block; Classificação Canada EPI sets bloqueio_canada_epi, which lists the clients of every licensee.</summary>
    Public campoBloqueio As String = "bloqueio_grande_mercado"

    ''' <summary>
    ''' The date pickers and combos must be filled before carregaClientes runs, because its WHERE
    ''' clause reads them. The range defaults to one month back through today.
    ''' </summary>
    Private Sub frmClassificarClientesGrandeMercado_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dtgDados.AllowUserToAddRows = False
        dtgDados.ReadOnly = True

        dtpInicial.Value = Today.AddMonths(-1)
        dtpFinal.Value = Today

        ' The blank first entry means "no state filter": carregaClientes adds the state condition
        ' only when the text is not empty.
        cbxEstado.Items.Add("")
        cbxEstado.Items.Add("AC")
        cbxEstado.Items.Add("AL")
        cbxEstado.Items.Add("AM")
        cbxEstado.Items.Add("AP")
        cbxEstado.Items.Add("BA")
        cbxEstado.Items.Add("DF")
        cbxEstado.Items.Add("ES")
        cbxEstado.Items.Add("GO")
        cbxEstado.Items.Add("MA")
        cbxEstado.Items.Add("MG")
        cbxEstado.Items.Add("MS")
        cbxEstado.Items.Add("MT")
        cbxEstado.Items.Add("PA")
        cbxEstado.Items.Add("PB")
        cbxEstado.Items.Add("PE")
        cbxEstado.Items.Add("PI")
        cbxEstado.Items.Add("PR")
        cbxEstado.Items.Add("RJ")
        cbxEstado.Items.Add("RN")
        cbxEstado.Items.Add("RO")
        cbxEstado.Items.Add("RR")
        cbxEstado.Items.Add("RS")
        cbxEstado.Items.Add("SC")
        cbxEstado.Items.Add("SE")
        cbxEstado.Items.Add("SP")
        cbxEstado.Items.Add("TO")

        ' In carregaClientes these map to ='t', ='f' and IS NULL on campoBloqueio. A NULL value
        ' shows as a blank cell in the grid, not as "INDEFINIDO".
        cbxBloqueado.Items.Add("")
        cbxBloqueado.Items.Add("SIM")
        cbxBloqueado.Items.Add("NÃO")
        cbxBloqueado.Items.Add("INDEFINIDO")

        carregarClassificacoes()

        carregaClientes()


    End Sub

    ''' <summary>
    ''' Called once, from Load, so the combo is never cleared. The leading blank item means no
    ''' filter. Each other item is built from id and name, and carregaClientes reads its Valor into
    ''' the classification_id condition.
    ''' </summary>
    Sub carregarClassificacoes()
        Using cn = ConexaoDB.GetConnection("")
            cn.Open()

            strSQL = "SELECT  id, name " & vbNewLine
            strSQL = strSQL & "FROM classification" & vbNewLine
            strSQL = strSQL & "WHERE active='t'" & vbNewLine
            strSQL = strSQL & "ORDER BY name" & vbNewLine
            Using rst = getReader(cn, strSQL)
                cbxClassificacao.Items.Add("")
                While rst.Read
                    cbxClassificacao.Items.Add(New MeuItemData(rst("id"), rst("name")))
                End While

                rst.Close()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Groups the matching orders by client and takes MIN(emissiondate), so each client appears
    ''' once and its date column shows the earliest order inside the chosen range.
    ''' </summary>
    Sub carregaClientes()

        dtgDados.Rows.Clear()

        strSQL = "SELECT c.id, c.inscription, c.corporatename, c.tradename, c.city, c.state, c.neighborhood, cl.name, c." & campoBloqueio & "," &
                 " MIN(o.emissiondate) as" &
                 " emissao" & vbNewLine
        strSQL = strSQL & "FROM orders o" & vbNewLine
        strSQL = strSQL & "LEFT JOIN client c" & vbNewLine
        strSQL = strSQL & "ON c.inscription=o.clientinscriptiononclient" & vbNewLine
        strSQL = strSQL & "LEFT JOIN classification cl" & vbNewLine
        strSQL = strSQL & "ON c.classification_id=cl.id" & vbNewLine
        ' With the default column, only orders from licensees flagged grande_mercado count. With
        ' any other column the condition is TRUE, so orders from all licensees are included.
        strSQL = strSQL & "WHERE " & If(campoBloqueio = "bloqueio_grande_mercado", "o.licensed_id IN (SELECT id FROM licensed WHERE grande_mercado='t')", "TRUE") & vbNewLine
        ' Both bounds are inclusive, so orders dated exactly on either picker value are listed.
        strSQL = strSQL & "AND o.emissiondate>=" & cDateSQL(dtpInicial.Value) & vbNewLine
        strSQL = strSQL & "AND o.emissiondate<=" & cDateSQL(dtpFinal.Value) & vbNewLine
        If cbxEstado.Text <> "" Then
            strSQL = strSQL & "AND c.state=" & cSQLString(cbxEstado.Text) & vbNewLine
        End If
        If cbxClassificacao.Text <> "" Then
            ' The value comes from the selected item, not from the text, so the filter needs an
            ' entry picked from the list that carregarClassificacoes filled.
            strSQL = strSQL & "AND c.classification_id=" & CType(cbxClassificacao.SelectedItem, MeuItemData).Valor & vbNewLine
        End If

        If cbxBloqueado.Text = "SIM" Then
            strSQL = strSQL & "AND c." & campoBloqueio & "='t'" & vbNewLine
        ElseIf cbxBloqueado.Text = "NÃO" Then
            strSQL = strSQL & "AND c." & campoBloqueio & "='f'" & vbNewLine
        ElseIf cbxBloqueado.Text = "INDEFINIDO" Then
            strSQL = strSQL & "AND c." & campoBloqueio & " IS NULL" & vbNewLine
        End If

        ' Every selected column that is not aggregated must appear here, including the dynamic
        ' block column, or the database rejects the query.
        strSQL = strSQL & "GROUP BY c.id, c.inscription, c.corporatename, c.tradename, c.city, c.state, c.neighborhood, cl.name, c." & campoBloqueio & vbNewLine
        strSQL = strSQL & "ORDER BY c.corporatename"

        Using cn = ConexaoDB.GetConnection("")
            cn.Open()
            Using rst = getReader(cn, strSQL)
                While rst.Read
                    dtgDados.Rows.Add()
                    dtgDados(cCnpj.Index, dtgDados.RowCount - 1).Value = rst("inscription") & ""
                    ' btnConsultaLote reads this id as the key of the UPDATE condition, while the
                    ' cell value (the inscription) is what it sends to the service.
                    dtgDados(cCnpj.Index, dtgDados.RowCount - 1).Tag = mCInt(rst("id"))
                    dtgDados(cRazaoSocial.Index, dtgDados.RowCount - 1).Value = rst("corporatename") & ""
                    dtgDados(cFantasia.Index, dtgDados.RowCount - 1).Value = rst("tradename") & ""
                    dtgDados(cCidade.Index, dtgDados.RowCount - 1).Value = rst("city") & ""
                    dtgDados(cClassificacao.Index, dtgDados.RowCount - 1).Value = rst("name") & ""
                    dtgDados(cEstado.Index, dtgDados.RowCount - 1).Value = rst("state") & ""
                    dtgDados(cBairro.Index, dtgDados.RowCount - 1).Value = rst("neighborhood") & ""
                    dtgDados(cDataEmissao.Index, dtgDados.RowCount - 1).Value = CDate(rst("emissao"))
                    ' The flag is compared as the text "True"/"False". For example, a true value
                    ' shows "SIM" in red, and false shows "NÃO".
                    If IsDBNull(rst(campoBloqueio)) Then
                        dtgDados(cBloqueio.Index, dtgDados.RowCount - 1).Value = ""
                    ElseIf rst(campoBloqueio) = "True" Then
                        dtgDados(cBloqueio.Index, dtgDados.RowCount - 1).Value = "SIM"
                        dtgDados(cBloqueio.Index, dtgDados.RowCount - 1).Style.ForeColor = Color.Red
                    ElseIf rst(campoBloqueio) = "False" Then
                        dtgDados(cBloqueio.Index, dtgDados.RowCount - 1).Value = "NÃO"
                    End If
                End While

                rst.Close()
            End Using
        End Using

        ' Columns are sized after all rows are in, so the widths fit the loaded data.
        dtgDados.AutoResizeColumns()
    End Sub

    Private Sub dtgDados_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellDoubleClick
        If e.RowIndex >= 0 Then
            ' Disposing the default instance first makes ShowDialog open a fresh form, so no state
            ' carries over from an earlier client.
            frmDetalhaCliente.Dispose()
            frmDetalhaCliente.cnpj = dtgDados(cCnpj.Index, e.RowIndex).Value
            frmDetalhaCliente.ShowDialog()


            ' After the dialog closes, the row's classification is read again, because the detail
            ' form may have changed it.
            Using cn = ConexaoDB.GetConnection("")
                cn.Open()

                strSQL = "SELECT cl.name" & _
                         " FROM client c" & _
                         " LEFT JOIN classification cl" & _
                         " ON c.classification_id=cl.id" & _
                         " WHERE inscription=" & cSQLString(dtgDados(cCnpj.Index, e.RowIndex).Value)
                Using rst = getReader(cn, strSQL)
                    While rst.Read
                        dtgDados(cClassificacao.Index, e.RowIndex).Value = rst("name") & ""
                    End While

                    rst.Close()

                    ' When a classification filter is active and the client's new classification
                    ' no longer matches it, the row is removed. The grid then stays consistent
                    ' with the filter without a full reload.
                    If cbxClassificacao.Text & "" <> "" Then
                        If cbxClassificacao.Text <> dtgDados(cClassificacao.Index, e.RowIndex).Value Then
                            dtgDados.Rows.RemoveAt(e.RowIndex)
                        End If
                    End If
                End Using
            End Using

        End If
    End Sub

    Private Sub btnExportarExcel_Click(sender As Object, e As EventArgs) Handles btnExportarExcel.Click

        exportarExcel(dtgDados, True)

    End Sub

    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        carregaClientes()

    End Sub


    Private Sub btnConsultaLote_Click(sender As Object, e As EventArgs) Handles btnConsultaLote.Click
        ' Keyed by client id. The GROUP BY in carregaClientes yields one row per client id.
        Dim clientes As New Dictionary(Of Int32, String)

        For i As Integer = 0 To dtgDados.RowCount - 1
            Dim clientId As Integer = mCInt(dtgDados(cCnpj.Index, i).Tag)
            Dim cnpj As String = dtgDados(cCnpj.Index, i).Value & ""


            clientes.Add(clientId, cnpj)

        Next

        ' A client with no data returned, or with status BAIXADA/INAPTA, is skipped and the loop
        ' goes on. A service error or a save failure returns at once, so later clients are not
        ' processed and "Concluído" is not shown. An exception is reported and the loop moves to
        ' the next client.
        For Each cliente In clientes

            Try
                Dim token As String = "YOUR_API_TOKEN"
                ' The base address comes from the UrlApiCnpj app setting, and the inscription is
                ' appended as typed in the grid.
                Dim url As String = System.Configuration.ConfigurationManager.AppSettings("UrlApiCnpj") & "?xml&cnpj=" & cliente.Value & "&token=" & token
                url &= "&ignore_db=true"

                Dim req As System.Net.HttpWebRequest = TryCast(System.Net.WebRequest.Create(url), System.Net.HttpWebRequest)
                req.ContentType = "application/xml"
                Dim retorno As String
                Using resp As System.Net.HttpWebResponse = CType(req.GetResponse(), System.Net.HttpWebResponse)
                    Using sr As New IO.StreamReader(resp.GetResponseStream(), System.Text.Encoding.UTF8)
                        retorno = sr.ReadToEnd()
                    End Using
                End Using

                Dim doc As New Xml.XmlDocument()
                doc.LoadXml(retorno)
                Dim n As System.Xml.XmlNode = doc.DocumentElement
                ' The root element is wrapped in an XPathDocument so that ObterValor can run
                ' absolute XPath queries against it.
                Dim dados As New System.Xml.XPath.XPathDocument(New System.Xml.XmlNodeReader(n))
                Dim nav As System.Xml.XPath.XPathNavigator = dados.CreateNavigator()

                ' A missing or empty nome means the lookup failed. The raw response is shown and
                ' this client is skipped.
                If ObterValor(nav, "/xml/result/nome") = "" Then
                    MsgBox("A consulta não retornou dados." & ControlChars.NewLine & ControlChars.NewLine & retorno, vbCritical)

                    Continue For
                End If

                Dim idErro As String = ObterValor(nav, "/XmlDados/Arquivo/Registro/Retorno/Controle")
                Dim msgErro As String = ObterValor(nav, "/XmlDados/Arquivo/Registro/Retorno/Mensagem")

                ' The update happens only when both error nodes are absent or empty. Otherwise the
                ' message is shown and the whole batch ends.
                If idErro = "" And msgErro = "" Then
                    Dim campos As New Dictionary(Of String, String)
                    Dim condicao As New Dictionary(Of String, String)
                    Dim tabela As String = "client"

                    ' 14 characters fits a bare CNPJ and 18 fits the punctuated form. Any other
                    ' length only updates corporatename, from a different path.
                    If cliente.Value.Length = 14 Or cliente.Value.Length = 18 Then

                        If UCase(ObterValor(nav, "/xml/result/situacao")) = "BAIXADA" Or UCase(ObterValor(nav, "/xml/result/situacao")) = "INAPTA" Then
                            MsgBox("Cliente baixado.", vbInformation, "BAIXADO")
                            Continue For
                        End If

                        ' Only dots are stripped: "12.345-678" becomes "12345-678".
                        Dim cep As String = ObterValor(nav, "/xml/result/cep").Replace(".", "")
                        Dim cidade As String = ObterValor(nav, "/xml/result/municipio")
                        Dim uf As String = ObterValor(nav, "/xml/result/uf")
                        Dim logradouro As String = ObterValor(nav, "/xml/result/logradouro")
                        Dim numero As String = ObterValor(nav, "/xml/result/numero")
                        Dim bairro As String = ObterValor(nav, "/xml/result/bairro")
                        Dim razaoSocial As String = ObterValor(nav, "/xml/result/nome")
                        Dim nomeFantasia As String = ObterValor(nav, "/xml/result/fantasia")

                        Dim atividadePrincipal As String = ObterValor(nav, "/xml/result/atividade_principal/text")

                        Dim linha As Integer = 0
                        ' Activities are read from registro_0, registro_1, and so on, until one is
                        ' empty. With A and B, the result is "0 - A" and "1 - B" on separate
                        ' lines. If registro_0 is empty, secundaria starts as "0 - " and is not
                        ' empty, so the loop still runs once and "0 - " is stored.
                        Dim atividade As String = linha & " - " & ObterValor(nav, "/xml/result/atividades_secundarias/registro_" & linha & "/text")
                        Dim secundaria As String = atividade
                        Dim situacao As String = UCase(ObterValor(nav, "/xml/result/situacao"))

                        While Not secundaria = ""
                            linha = linha + 1
                            secundaria = ObterValor(nav, "/xml/result/atividades_secundarias/registro_" & linha & "/text")
                            If Not secundaria = "" Then
                                atividade = atividade & ControlChars.NewLine & linha & " - " & secundaria
                            End If
                        End While

                        ' Every value is quoted by cSQLString before it reaches SalvarSql. The
                        ' street joins logradouro and numero with ", ".
                        campos.Add("zipcode", cSQLString(cep))
                        campos.Add("city", cSQLString(cidade))
                        campos.Add("state", cSQLString(uf))
                        campos.Add("street", cSQLString(logradouro & ", " & numero))
                        campos.Add("neighborhood", cSQLString(bairro))
                        campos.Add("corporatename", cSQLString(razaoSocial))
                        campos.Add("tradename", cSQLString(nomeFantasia))
                        campos.Add("atividade_principal", cSQLString(atividadePrincipal))
                        campos.Add("atividades_secundarias", cSQLString(atividade))
                        campos.Add("situacao_receita", cSQLString(situacao))
                    Else
                        Dim nome As String = ObterValor(nav, "/XmlDados/Arquivo/Registro/Retorno/Dados/Nome")

                        campos.Add("corporatename", cSQLString(nome))
                    End If
                    ' Both timestamps are set on every successful update, whichever branch filled
                    ' the fields.
                    campos.Add("modificationdate", cTimeStampSQL(Now))
                    campos.Add("externalupdatedate", cTimeStampSQL(Now))

                    condicao.Add("id", cSQLNumber(cliente.Key))

                    Using cn = ConexaoDB.GetConnection("")
                        cn.Open()

                        ' A non-empty return means the save failed. The batch stops here, so
                        ' clients after this one keep their old data.
                        Dim msg As String = SalvarSql(cn, condicao, campos, tabela, True)

                        If msg <> "" Then
                            MsgBox("Erro ao salvar cliente.", vbCritical, "Erro")
                            Return
                        End If
                    End Using

                Else
                    MsgBox("Erro ao realizar consulta na Receita Federal: " & idErro & " - " & msgErro, vbCritical, "Erro")

                    Return
                End If
            Catch ex As Exception
                MsgBox("Erro ao consultar cliente " & cliente.Value & ": " & ex.Message, vbCritical, "Erro")
            End Try

        Next

        ' Reached only when the loop finishes without returning early.
        MsgBox("Concluído", vbInformation)

    End Sub

    ''' <summary>
    ''' Returns the string value of the first node that matches, or "" when nothing matches. Callers
    ''' therefore see a missing element and an empty one as the same.
    ''' </summary>
    Private Function ObterValor(ByVal nav As System.Xml.XPath.XPathNavigator, ByVal expressao As String) As String
        Dim n As System.Xml.XPath.XPathNavigator = nav.SelectSingleNode(expressao)

        If Not n Is Nothing Then
            Return n.Value
        Else
            Return ""
        End If
    End Function

End Class
