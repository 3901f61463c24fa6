' Lists franchise clients from a PostgreSQL database in a grid and lets the user filter them by
' classification, active flag, city, state, name and CNPJ/CPF. On load it fills the filter combos
' from the database, wires a grid context menu to shared filter helpers, runs the query, and then
' rebuilds the city and state lists from the rows that came back. Consultar rebuilds the SQL from
' the filter controls on each run and refills the grid. Double-click or Enter opens a detail form
' for the chosen row, using the CNPJ digits and the client id kept in the cnpjCpf cell's Tag. The
' grid can also be exported to Excel or written out as a Word document in the temp folder.
Imports Npgsql
Imports System.Xml.XPath
Public Class frmFranquias
    ''' <summary>
    ''' Scratch buffer shared by Consultar and carregaFiltros; each overwrites it before running a
    ''' query, so its value between calls means nothing.
    ''' </summary>
    Dim strSQL As String = ""
    Dim imagem As Bitmap
    Public filtroPainel As String = ""
    Private Sub frmClientes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Checked before the first Consultar, so the initial listing shows only active franchises.
        chkAtivas.Checked = True
        dtgDados.AllowUserToAddRows = False
        dtgDados.AllowUserToResizeRows = False
        Dim i As Integer

        ' Starts at 1, so column 0 stays editable while every other column is read-only.
        For i = 1 To dtgDados.ColumnCount - 1
            dtgDados.Columns(i).ReadOnly = True
        Next

        ' Filter combos are filled before the first query; with their text still empty, Consultar
        ' falls back to its default classification list.
        carregaFiltros()
        imagem = ImageList1.Images(0)

        Dim cms As ContextMenuStrip
        cms = New ContextMenuStrip
        cms.Items.Add("Pesquisar esta célula.")
        ' Each handler is attached to the item just added, found as the last index of the
        ' collection.
        AddHandler cms.Items(cms.Items.Count - 1).Click, AddressOf filtracelula
        cms.Items.Add("Digitar texto para pesquisa.")
        AddHandler cms.Items(cms.Items.Count - 1).Click, AddressOf digitarTexto
        cms.Items.Add("Mostrar tudo.")
        AddHandler cms.Items(cms.Items.Count - 1).Click, AddressOf exibirtudo
        dtgDados.ContextMenuStrip = cms

        ' Must run before the loops below, because the city and state lists are taken from the
        ' rows it loads.
        Consultar()
        Dim cidades As ArrayList
        cidades = New ArrayList
        ' The empty entry lets the user clear the filter, and it sorts first. For example, rows
        ' SP, RJ, SP give "", SP, RJ, which sorts to "", RJ, SP.
        cidades.Add("")
        Dim row As Integer

        For row = 0 To dtgDados.RowCount - 1
            ' Contains compares by value, so each distinct city is added once.
            If Not cidades.Contains(dtgDados(cidade.Index, row).Value) Then
                cidades.Add(dtgDados(cidade.Index, row).Value)
            End If
        Next

        cidades.Sort()
        ' carregaFiltros already filled both lists; they now take the loaded rows' names instead.
        cbxCidade.Items.Clear()
        For Each nomeCidade As Object In cidades
            cbxCidade.Items.Add(nomeCidade)
        Next

        Dim estados As ArrayList
        estados = New ArrayList
        estados.Add("")

        For row = 0 To dtgDados.RowCount - 1
            ' Same de-duplication as for cities, applied to the state column.
            If Not estados.Contains(dtgDados(estado.Index, row).Value) Then
                estados.Add(dtgDados(estado.Index, row).Value)
            End If
        Next

        estados.Sort()
        cbxEstado.Items.Clear()
        For Each nomeEstado As Object In estados
            cbxEstado.Items.Add(nomeEstado)
        Next

    End Sub

    Public Sub filtracelula()
        ' Guards against an empty grid or no selection before handing the current cell's text and
        ' column to the shared filter helper.
        If dtgDados.CurrentCell Is Nothing Then Exit Sub
        Call FiltraValorCelula(dtgDados, CStr(dtgDados.CurrentCell.Value), dtgDados.CurrentCell.ColumnIndex)
    End Sub

    Public Sub digitarTexto()
        If dtgDados.CurrentCell Is Nothing Then Exit Sub
        Call FiltraValorDigitado(dtgDados, dtgDados.CurrentCell.ColumnIndex)
    End Sub

    Public Sub exibirtudo()
        Call mostrarTudo(dtgDados)
    End Sub
    Private Sub frmClientes_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
        End If
    End Sub
    Public Sub Consultar()
        ' Each run starts from an empty grid and opens its own connection, which is disposed at
        ' the end of the Using block.
        dtgDados.Rows.Clear()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Dim cmd As New NpgsqlCommand()
            cmd.Connection = conn

            strSQL = "SELECT cliente.id, cliente.inscription, cliente.corporatename, cliente.validated, cliente.city, cliente.state, cliente.nome_personalizado," & vbCrLf
            strSQL = strSQL & "cliente.perc_royalties, cliente.perc_marketing, cliente.valor_servidor, cliente.franquia_ativa, cliente.cobrar_sell_out," & vbCrLf
            strSQL = strSQL & "cliente.classification_id, " & vbCrLf
            strSQL = strSQL & "cla.name as classificacao, " & vbCrLf
            strSQL = strSQL & "cliente.externalupdatedate, " & vbCrLf
            strSQL = strSQL & "cliente.neighborhood, " & vbCrLf
            strSQL = strSQL & "cliente.zipcode, " & vbCrLf
            strSQL = strSQL & "cliente.street, " & vbCrLf
            strSQL = strSQL & "cliente.modificationdateonclient, " & vbCrLf
            strSQL = strSQL & "cliente.email, " & vbCrLf
            strSQL = strSQL & "cliente.phone, " & vbCrLf
            strSQL = strSQL & "cliente.tradename, " & vbCrLf
            strSQL = strSQL & "cliente.galroviopartner, " & vbCrLf
            strSQL = strSQL & "cliente.atividade_principal, " & vbCrLf
            strSQL = strSQL & "cliente.atividades_secundarias," & vbCrLf
            strSQL = strSQL & "cliente.bloqueio_grande_mercado," & vbCrLf
            strSQL = strSQL & "cliente.franquia_data_abertura," & vbCrLf
            strSQL = strSQL & "cliente.franquia_data_vencimento," & vbCrLf
            strSQL = strSQL & "cliente.franquia_area_atuacao," & vbCrLf
            strSQL = strSQL & "cliente.franquia_area_exclusividade," & vbCrLf
            strSQL = strSQL & "cliente.franquia_produtos_exclusivos," & vbCrLf
            strSQL = strSQL & "cliente.franquia_codigo_galrovio," & vbCrLf
            strSQL = strSQL & "cliente.franquia_tipo_de_loja" & vbCrLf
            strSQL = strSQL & "FROM client cliente " & vbCrLf
            strSQL = strSQL & "LEFT JOIN classification cla" & vbCrLf
            strSQL = strSQL & "ON cla.id=cliente.classification_id" & vbCrLf
            ' WHERE 1=1 lets every optional filter below begin with AND, whichever ones apply.
            strSQL = strSQL & "WHERE 1=1" & vbCrLf

            'FILTROS

            If cbxClassificacao.Text.ToString() <> "" Then
                ' A chosen classification restricts the query to the id held by its MeuItemData;
                ' otherwise the Else branch applies a fixed set of three ids.
                strSQL = strSQL & "AND cliente.classification_id = " & CType(cbxClassificacao.SelectedItem, MeuItemData).Valor & vbCr & vbLf
            Else
                strSQL = strSQL & "AND cliente.classification_id IN (6,80, 81)" & vbCrLf
            End If
            If chkAtivas.Checked = True Then
                ' 't' is PostgreSQL's text literal for boolean true.
                strSQL = strSQL & "AND franquia_ativa ='t'" & vbCrLf
            End If

            If cbxCidade.Text <> "" Then
                ' City, state and name filters are case-insensitive substring matches, because
                ' both the column and the input are uppercased and the input is wrapped in %. For
                ' example, "campinas" becomes %CAMPINAS%.
                strSQL = strSQL & "AND UPPER(cliente.city) LIKE @cidade" & vbCrLf
                cmd.Parameters.AddWithValue("@cidade", "%" & UCase(cbxCidade.Text) & "%")
            End If
            If cbxEstado.Text <> "" Then
                strSQL = strSQL & "AND UPPER(cliente.state) LIKE @estado" & vbCrLf
                cmd.Parameters.AddWithValue("@estado", "%" & UCase(cbxEstado.Text) & "%")
            End If
            If txtCliente.Text <> "" Then
                ' One @cliente parameter serves both name columns, and the parentheses keep the OR
                ' from escaping the chain of ANDs.
                strSQL = strSQL & "AND (UPPER(cliente.tradename) LIKE @cliente" & vbCrLf
                strSQL = strSQL & "OR   UPPER(cliente.corporatename) LIKE @cliente)" & vbCrLf
                cmd.Parameters.AddWithValue("@cliente", "%" & UCase(txtCliente.Text) & "%")
            End If

            If Me.txtCnpjCpf.Text <> "" Then
                Dim cnpj As String = txtCnpjCpf.Text.ToString()
                ' Formatting characters are stripped, so "12.345/6-7" is searched as %1234567%
                ' anywhere in inscription.
                cnpj = cnpj.Replace(".", "").Replace("-", "").Replace("/", "")
                strSQL = strSQL & "AND cliente.inscription LIKE @cnpj" & vbCrLf
                cmd.Parameters.AddWithValue("@cnpj", "%" & cnpj & "%")
            End If

            ' The leading space keeps ORDER BY apart from the previous line even without a line
            ' break.
            strSQL = strSQL & " ORDER BY cliente.nome_personalizado, cliente.corporatename " & vbCrLf

            Dim rs As IDataReader
            cmd.CommandText = strSQL
            rs = cmd.ExecuteReader()

            Do While rs.Read
                ' Each new row is filled through index RowCount - 1; this reaches the row just
                ' added only because AllowUserToAddRows is False, so there is no placeholder row
                ' at the end.
                dtgDados.Rows.Add()

                ' Concatenating with "" turns a DBNull field into an empty string.
                dtgDados("razaoSocial", dtgDados.RowCount - 1).Value = "" & rs("corporatename")
                dtgDados("estado", dtgDados.RowCount - 1).Value = "" & rs("state")
                dtgDados("cnpjCpf", dtgDados.RowCount - 1).Value = Ultis.FormatarCnpjCpf("" & rs("inscription"))
                ' The client id is stored in the Tag of the CNPJ cell; the double-click handler
                ' reads it from there.
                dtgDados("cnpjCpf", dtgDados.RowCount - 1).Tag = Ultis.mCInt(rs("id"))
                dtgDados("cidade", dtgDados.RowCount - 1).Value = "" & rs("city")
                dtgDados("cNomePersonalizado", dtgDados.RowCount - 1).Value = "" & rs("nome_personalizado")
                dtgDados("cPercRoyalties", dtgDados.RowCount - 1).Value = Ultis.mCDec(rs("perc_royalties"))
                dtgDados("cPercMarketing", dtgDados.RowCount - 1).Value = Ultis.mCDec(rs("perc_marketing"))
                dtgDados("cValorServidor", dtgDados.RowCount - 1).Value = Ultis.mCDec(rs("valor_servidor"))

                ' The boolean is compared as text: "" & True gives "True", so only true rows get
                ' an "X", and false or null rows leave the cell empty.
                If "" & rs("franquia_ativa") = "True" Then
                    dtgDados("cFranquiaAtiva", dtgDados.RowCount - 1).Value = "X"
                End If

                If "" & rs("cobrar_sell_out") = "True" Then
                    dtgDados("cCobrarSellOut", dtgDados.RowCount - 1).Value = "X"
                End If

                ' The remaining columns are addressed by their designer column's Index and use the
                ' same null-to-empty conversion.
                dtgDados(cClassificacao.Index, dtgDados.RowCount - 1).Value = rs("classificacao") & ""

                dtgDados(cRua.Index, dtgDados.RowCount - 1).Value = rs("street") & ""
                dtgDados(cCEP.Index, dtgDados.RowCount - 1).Value = rs("zipcode") & ""
                dtgDados(cTelefone.Index, dtgDados.RowCount - 1).Value = rs("phone") & ""
                dtgDados(cEmail.Index, dtgDados.RowCount - 1).Value = rs("email") & ""
                dtgDados(cFantasia.Index, dtgDados.RowCount - 1).Value = rs("tradename") & ""
                dtgDados(cAtivPrincipal.Index, dtgDados.RowCount - 1).Value = rs("atividade_principal") & ""
                dtgDados(cAtivSecundaria.Index, dtgDados.RowCount - 1).Value = rs("atividades_secundarias") & ""
                dtgDados(cDataAbertura.Index, dtgDados.RowCount - 1).Value = rs("franquia_data_abertura") & ""
                dtgDados(cDataVencimento.Index, dtgDados.RowCount - 1).Value = rs("franquia_data_vencimento") & ""
                dtgDados(cAreaAtuacao.Index, dtgDados.RowCount - 1).Value = rs("franquia_area_atuacao") & ""
                dtgDados(cAreaExclusividade.Index, dtgDados.RowCount - 1).Value = rs("franquia_area_exclusividade") & ""
                dtgDados(cProdutosExclusivos.Index, dtgDados.RowCount - 1).Value = rs("franquia_produtos_exclusivos") & ""
                dtgDados(cCodFranquiaGalrovio.Index, dtgDados.RowCount - 1).Value = rs("franquia_codigo_galrovio") & ""
                dtgDados(cTipoLoja.Index, dtgDados.RowCount - 1).Value = rs("franquia_tipo_de_loja") & ""


            Loop
            rs.Close()
        End Using

        ' Sizing happens once, after all rows are in, rather than per row.
        dtgDados.AutoResizeColumns()

    End Sub

    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        Consultar()
    End Sub
    Public Sub carregaFiltros()
        ' Each combo is reset to a leading empty entry that means "no filter".
        cbxEstado.Items.Clear()
        cbxCidade.Items.Clear()
        cbxClassificacao.Items.Clear()

        cbxEstado.Items.Add("")
        cbxCidade.Items.Add("")
        cbxClassificacao.Items.Add("")

        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            ' States come from every client, not only franchises. Load later replaces this list
            ' with the states of the loaded rows.
            strSQL = "SELECT DISTINCT(cli.state) FROM client cli ORDER BY cli.state"
            ' Each reader is closed by its Using block before the next query runs on the same
            ' connection.
            Using rs As IDataReader = getReader(conn, strSQL)
                Do While rs.Read
                    cbxEstado.Items.Add(rs(0) & "")
                Loop
                rs.Close()
            End Using

            strSQL = "SELECT id, name FROM classification ORDER BY name"
            Using rs As IDataReader = getReader(conn, strSQL)
                Do While rs.Read
                    ' Items are MeuItemData pairs, so Consultar can read the id back from
                    ' SelectedItem while the combo shows the name.
                    cbxClassificacao.Items.Add(New MeuItemData(rs(0), rs(1) & ""))
                Loop
                rs.Close()
            End Using
        End Using

        CarregarFiltroCidades()
    End Sub

    Private Sub cbxEstado_Leave(sender As Object, e As EventArgs) Handles cbxEstado.Leave
        CarregarFiltroCidades()
    End Sub

    Private Sub CarregarFiltroCidades()
    End Sub

    Private Sub btnExportarExcel_Click_1(sender As Object, e As EventArgs) Handles btnExportarExcel.Click
        Call exportarExcel(dtgDados, True)
    End Sub

    Private Sub dtgDados_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellDoubleClick
        ' RowIndex is -1 for a header click, so header clicks are ignored. Clicks in the last
        ' column are ignored too.
        If (e.RowIndex < 0) Then Exit Sub
        If (e.ColumnIndex < dtgDados.Columns.Count - 1) Then
            ' Disposing the form's default instance makes the next reference create a fresh form,
            ' which receives the new cnpj and clientId before Show.
            frmDetalhaFranquia.Dispose()
            ' The displayed CNPJ was formatted by FormatarCnpjCpf, so its punctuation is removed
            ' to give back the plain digits.
            frmDetalhaFranquia.cnpj = Me.dtgDados("cnpjCpf", e.RowIndex).Value.ToString().Replace(".", "").Replace("/", "").Replace("-", "")
            frmDetalhaFranquia.clientId = Ultis.mCInt(Me.dtgDados("cnpjCpf", e.RowIndex).Tag)
            frmDetalhaFranquia.Show()
        End If
    End Sub
    ''' <summary>
    ''' Returns the text of the first node matching the XPath expression, or "" when nothing
    ''' matches.
    ''' </summary>
    Private Function ObterValor(nav As XPathNavigator, expressao As String) As String
        Dim node As XPathNavigator = nav.SelectSingleNode(expressao)
        If node IsNot Nothing Then
            Return node.Value
        End If
        Return ""
    End Function

    Private Sub dtgDados_KeyDown(sender As Object, e As KeyEventArgs) Handles dtgDados.KeyDown
        ' Exits on an empty grid before CurrentCell is read.
        If dtgDados.RowCount = 0 OrElse (dtgDados.CurrentCell.RowIndex < 0) Then Exit Sub
        If (e.KeyCode = Keys.Enter) Then
            ' Opens the client detail form rather than the franchise one, and passes only the CNPJ
            ' digits.
            frmDetalhaCliente.Dispose()
            frmDetalhaCliente.cnpj = Me.dtgDados("cnpjCpf", dtgDados.CurrentCell.RowIndex).Value.ToString().Replace(".", "").Replace("/", "").Replace("-", "")
            frmDetalhaCliente.Show()
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnImportar.Click
        Try
            ' Any earlier file is removed first, and failures such as a missing or locked file are
            ' ignored. GetTempPath ends with a separator, so plain concatenation yields a valid
            ' path.
            System.IO.File.Delete(System.IO.Path.GetTempPath() & "franquia.docx")
        Catch ex As Exception

        End Try

        Dim word As Microsoft.Office.Interop.Word.Application
        Dim document As Microsoft.Office.Interop.Word.Document
        word = New Microsoft.Office.Interop.Word.Application
        document = word.Documents.Add

        Dim texto As String = ""
        ' Each grid row becomes a block of six labelled lines followed by a blank line, in grid
        ' order.
        For indice As Integer = 0 To dtgDados.RowCount - 1
            texto = texto & "Razão Social: " & dtgDados(razaoSocial.Index, indice).Value & vbCrLf
            texto = texto & "CNPJ: " & dtgDados(cnpjCpf.Index, indice).Value & vbCrLf
            texto = texto & "Cód. Franquia Galrovio: " & dtgDados(cCodFranquiaGalrovio.Index, indice).Value & vbCrLf
            texto = texto & "Área de Atuação: " & dtgDados(cAreaAtuacao.Index, indice).Value & vbCrLf
            texto = texto & "Área de exclusividade: " & dtgDados(cAreaExclusividade.Index, indice).Value & vbCrLf
            texto = texto & "Produtos Exclusivos: " & dtgDados(cProdutosExclusivos.Index, indice).Value & vbCrLf
            texto = texto & vbCrLf
        Next
        ' Setting Content.Text replaces the whole body of the new document with the built text.
        document.Content.Text = texto
        document.SaveAs(System.IO.Path.GetTempPath() & "franquia.docx")
        ' The document is closed and Word quits before Process.Start, so the saved file is opened
        ' by its default associated program rather than left in this COM instance.
        document.Close()
        word.Quit()

        Process.Start(System.IO.Path.GetTempPath() & "franquia.docx")

    End Sub


End Class
