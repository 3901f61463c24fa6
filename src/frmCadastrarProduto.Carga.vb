' Loads an existing product into the registration form when it opens, gated by user permissions
' and a licensee id. The Load handler first sets which buttons and fields are visible or editable.
' It then fills the lookup combos, the colour/size grid columns and the attachment list. When a
' reference is set, it reads the product header, a release-text fallback and every colour/size/EAN
' variant from the database. Combos are set by matching each item's Valor against a database id
' and copying its Descricao into Text. Form fields such as licensed_id, reference, categoria and
' the date strings are read here, so they must hold their values before the form loads.
Imports System.Data.OleDb
Imports Npgsql

Partial Public Class frmCadastrarProduto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Everything after the loaders runs on the one connection opened below, while carregarAnexos
    ''' opens its own connection before that one exists.
    ''' </summary>
    Private Sub frmCadastrarProduto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtDataCadastro.ReadOnly = True
        txtDataEntrega.ReadOnly = True
        txtDataLancamento.ReadOnly = True

        ' Without product_add, the save and export buttons are hidden and both grids are locked.
        ' The next check can show save and export again, so product_edit alone still allows saving
        ' while the grids stay read-only.
        If Not validaPermissao("product_add") Then
            btnColarEan.Visible = False
            btnSalvar.Visible = False
            btnExportar.Visible = False
            dtgGrade.ReadOnly = True
            dtgAnexos.ReadOnly = True
        End If
        If validaPermissao("product_edit") Then
            btnSalvar.Visible = True
            btnExportar.Visible = True
        End If
        ' The FTP button is hidden for every user whatever their permissions, and the assignment
        ' inside the next block only repeats it.
        btnFTP.Visible = False
        If Not validaPermissao("product_img_add") Then
            btnAdicionar.Visible = False
            btnRemover.Visible = False
            btnFTP.Visible = False
            txtRelease.ReadOnly = True
            txtCaracteristicas.ReadOnly = True
        End If

        ' A licensee id that mCInt does not turn into a positive number closes the form instead of
        ' loading it.
        If mCInt(licensed_id) > 0 Then
            carregarLicenciados()
            ' The combos and grid columns are built before the product data below is matched
            ' against their items.
            carregaCombos()
            carregaComboDtg()
            carregarAnexos()
            Using conn = ConexaoDB.GetConnection("")
                conn.Open()

                cbxLicenciado.Enabled = False
                dtgGrade.AllowUserToDeleteRows = False
                ' Selects the licensee by comparing each item's Valor with licensed_id, and if no
                ' item matches the text is left unchanged. The combo is disabled, so the licensee
                ' cannot change once the form is loaded.
                For Each item As MeuItemData In cbxLicenciado.Items
                    If item.Valor = licensed_id Then
                        cbxLicenciado.Text = item.Descricao
                    End If
                Next

                ' With an empty reference only the licensee and the lookups are loaded. With a
                ' reference the field is locked and the stored product is read.
                If reference <> "" Then
                    txtReferencia.ReadOnly = True
                    txtReferencia.Text = reference
                    ' Header fields come from the lowest-id product row with this licensee and
                    ' trimmed reference. The LIMIT 1 makes all variants of a reference share that
                    ' one header.
                    strSQL = "SELECT p.description, p.category_id, p.type_id, p.measureunit_id, p.subcategory_id, p.department_id, p.collection_id, p.ncm, p.galroviocode, p.ipialiquot, p.releasemkt, p.funcionalidade_id, p.linha_id, p.division_id, p.garantia_id, palavras_chave, nome_complemento, descricao_produto_anuncio, preco_sell_in, preco_sell_out,caracteristicas_produto " & vbCrLf
                    strSQL += "FROM product p " & vbCrLf
                    strSQL += "WHERE licensed_id=" & licensed_id & vbCrLf
                    strSQL += "AND TRIM(reference)=" & cSQLString(reference) & vbCrLf
                    strSQL += "ORDER BY p.id limit 1" & vbCrLf
                    Dim reader1 As IDataReader = getReader(conn, strSQL)
                    While reader1.Read()
                        txtDescricao.Text = reader1("description") & ""

                        txtNcm.Text = reader1("ncm") & ""
                        txtGalrovioCode.Text = reader1("galroviocode") & ""

                        ' These ids are copied into form fields so they outlive the reader, and
                        ' the three loaders called after the reader closes run with them already
                        ' set.
                        subcategoryid = mCInt(reader1("subcategory_id"))
                        typeId = mCInt(reader1("type_id"))
                        funcionalidadeid = mCInt(reader1("funcionalidade_id"))
                        ' Only the category combo has its colour reset to black on a match. The
                        ' red used further down marks values taken from the form's own fields
                        ' instead of the product row.
                        For Each item As MeuItemData In cbxCategoria.Items
                            If item.Valor = mCInt(reader1("category_id")) Then
                                cbxCategoria.Text = item.Descricao
                                cbxCategoria.ForeColor = Color.Black
                            End If
                        Next
                        For Each item As MeuItemData In cbxColecao.Items
                            If item.Valor = mCInt(reader1("collection_id")) Then
                                cbxColecao.Text = item.Descricao
                            End If
                        Next
                        For Each item As MeuItemData In cbxDepartameto.Items
                            If item.Valor = mCInt(reader1("department_id")) Then
                                cbxDepartameto.Text = item.Descricao
                            End If
                        Next
                        For Each item As MeuItemData In cbxTipo.Items
                            If item.Valor = mCInt(reader1("type_id")) Then
                                cbxTipo.Text = item.Descricao
                            End If
                        Next
                        For Each item As MeuItemData In cbxUnidadeMedida.Items
                            If item.Valor = mCInt(reader1("measureunit_id")) Then
                                cbxUnidadeMedida.Text = item.Descricao
                            End If
                        Next
                        For Each item As MeuItemData In cbxDivisao.Items
                            If item.Valor = mCInt(reader1("division_id")) Then
                                cbxDivisao.Text = item.Descricao
                            End If
                        Next
                        For Each item As MeuItemData In cbxFuncionalidade.Items
                            If item.Valor = mCInt(reader1("funcionalidade_id")) Then
                                cbxFuncionalidade.Text = item.Descricao
                            End If
                        Next
                        For Each item As MeuItemData In cbxLinha.Items
                            If item.Valor = mCInt(reader1("linha_id")) Then
                                cbxLinha.Text = item.Descricao
                            End If
                        Next
                        For Each item As MeuItemData In cbxGarantia.Items
                            If item.Valor = mCInt(reader1("garantia_id")) Then
                                cbxGarantia.Text = item.Descricao
                            End If
                        Next

                        txtRelease.Text = reader1("releasemkt") & ""
                        txtCaracteristicas.Text = reader1("caracteristicas_produto") & ""
                        txtPrecoSellOut.Text = mCDec(reader1("preco_sell_out"))
                        txtPrecoSellIn.Text = mCDec(reader1("preco_sell_in"))
                        txtPalavrasChave.Text = reader1("palavras_chave") & ""
                        txtNomeComplementar.Text = reader1("nome_complemento") & ""
                        txtDescricaoProdutoAnuncio.Text = reader1("descricao_produto_anuncio") & ""
                    End While
                    reader1.Close()
                    carregaSubCategorias()
                    carregaTipo()
                    carregaFuncionalidade()

                    ' When no combo item matched, or no product row was found, category,
                    ' subcategory and type fall back to the categoria, subcategoria and tipo
                    ' fields. They are painted red to show they are not stored values.
                    If cbxCategoria.Text = "" Then
                        cbxCategoria.Text = categoria
                        cbxCategoria.ForeColor = Color.Red
                    End If
                    If cbxSubCategoria.Text = "" Then
                        cbxSubCategoria.Text = subcategoria
                        cbxSubCategoria.ForeColor = Color.Red
                    End If
                    If cbxTipo.Text = "" Then
                        cbxTipo.Text = tipo
                        cbxTipo.ForeColor = Color.Red
                    End If

                    ' The first release fallback is the analysis sheet whose referencia matches.
                    ' If several rows match, the last one read wins, and its characteristics
                    ' overwrite those taken from the product row.
                    If txtRelease.Text = "" Then
                        strSQL = "SELECT release, caracteristicas_produto" & vbCrLf
                        strSQL += "FROM sim_ficha_analise_produto_02" & vbCrLf
                        strSQL += "WHERE Trim(referencia)=" & cSQLString(reference) & vbCrLf
                        Using readerTemp = getReader(conn, strSQL)
                            While readerTemp.Read()
                                txtRelease.Text = readerTemp("Release") & ""
                                txtCaracteristicas.Text = readerTemp("caracteristicas_produto") & ""
                            End While
                            readerTemp.Close()
                        End Using

                        ' The second fallback reaches the sheet through sim_fpa02_produto, for
                        ' references listed as products of a sheet rather than as the sheet's own
                        ' referencia.
                        If txtRelease.Text = "" Then
                            strSQL = "SELECT f.release FROM sim_ficha_analise_produto_02 f LEFT JOIN sim_fpa02_produto p ON f.id=p.ficha02_id WHERE Trim(p.referencia)=" & cSQLString(reference) & vbCrLf
                            Using readerTemp = getReader(conn, strSQL)
                                While readerTemp.Read()
                                    txtRelease.Text = readerTemp("Release") & ""
                                End While
                                readerTemp.Close()
                            End Using
                        End If
                    End If


                    ' The three dates come from form fields set before loading, not from the
                    ' database, and these boxes were made read-only at the start.
                    txtDataLancamento.Text = dataLancamento
                    txtDataEntrega.Text = dataEntrega
                    txtDataCadastro.Text = dataCadastro

                    ' These flags gather lookup failures across all variant rows, so each warning
                    ' is shown at most once, after the loop.
                    Dim avisoCor As Boolean = False
                    Dim avisoTamanho As Boolean = False
                    strSQL = "SELECT p.id, p.color_id, c.sim_corgalrovio, p.size_id, s.name, p.ean " & vbCrLf
                    strSQL += "FROM product p " & vbCrLf
                    strSQL += "LEFT JOIN color c" & vbCrLf
                    strSQL += "ON c.id=p.color_id" & vbCrLf
                    strSQL += "LEFT JOIN size s" & vbCrLf
                    strSQL += "ON s.id=p.size_id" & vbCrLf
                    ' Variants are selected by trimmed reference alone, with no licensee filter,
                    ' and ordered by colour description and then size name.
                    strSQL += "WHERE Trim(p.reference)=" & cSQLString(txtReferencia.Text) & vbCrLf
                    strSQL += "ORDER BY c.description, s.name" & vbCrLf
                    Dim readerGrade As IDataReader = getReader(conn, strSQL)
                    While readerGrade.Read()
                        ' The grid keeps its blank new-row placeholder at the end, so the row just
                        ' added sits at RowCount - 2. For example, after the first Add RowCount is
                        ' 2 and the data row is index 0. This indexing relies on
                        ' AllowUserToAddRows being on for dtgGrade, unlike dtgAnexos.
                        dtgGrade.Rows.Add()
                        ' Loaded variants start read-only and are unlocked only when their colour
                        ' or size cannot be resolved, so the user can fill in the blank cell.
                        dtgGrade.Rows(dtgGrade.RowCount - 2).ReadOnly = True
                        ' A colour id missing from dicCor throws on lookup. The catch turns that
                        ' into an editable row and a later warning instead of stopping the load,
                        ' and sizes below are handled the same way.
                        Try
                            dtgGrade("cor", dtgGrade.RowCount - 2).Value = dicCor(mCInt(readerGrade("color_id")))
                        Catch ex As Exception
                            avisoCor = True
                            dtgGrade.Rows(dtgGrade.RowCount - 2).ReadOnly = False
                        End Try
                        Try
                            dtgGrade("tamanho", dtgGrade.RowCount - 2).Value = dicTamanho(mCInt(readerGrade("size_id")))
                        Catch ex As Exception
                            avisoTamanho = True
                            dtgGrade.Rows(dtgGrade.RowCount - 2).ReadOnly = False
                        End Try
                        dtgGrade("ean", dtgGrade.RowCount - 2).Value = readerGrade("ean") & ""
                        ' The EAN cell's Tag keeps the product row id, which links the grid row to
                        ' its database record.
                        dtgGrade("ean", dtgGrade.RowCount - 2).Tag = readerGrade("id") & ""
                        ' Lavender marks rows that came from the database.
                        dtgGrade.Rows(dtgGrade.RowCount - 2).DefaultCellStyle.BackColor = Color.Lavender
                    End While
                    readerGrade.Close()
                    If avisoCor Then
                        MsgBox("Existem cores cadastradas que não pertencem a licença." & vbCrLf & "Preencha as cores que estão em branco.")
                    End If
                    If avisoTamanho Then
                        MsgBox("Existem tamanhos cadastrados que não pertencem a licença." & vbCrLf & "Preencha os tamanhos que estão em branco.")
                    End If
                End If
            End Using
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the attachment grid from two sources, sheet attachments first and manual images
    ''' second. Each row's fonte column holds its source name and record id. This routine opens its
    ''' own connection and filters by the reference field, not by txtReferencia.
    ''' </summary>
    Public Sub carregarAnexos()
        dtgAnexos.Rows.Clear()
        dtgAnexos.AllowUserToResizeRows = False
        ' With the new-row placeholder turned off, RowCount - 1 below is always the row just
        ' added.
        dtgAnexos.AllowUserToAddRows = False

        Using conn = ConexaoDB.GetConnection("")

            conn.Open()
            strSQL = "SELECT ane.nomearquivo, ane.tipo, ane.anexo, ane.id " & vbCrLf
            strSQL += "FROM sim_fpa02_produto pro" & vbCrLf
            strSQL += "LEFT JOIN sim_fpa02_anexos ane" & vbCrLf
            strSQL += "ON pro.ficha02_id=ane.fpa02_id" & vbCrLf
            strSQL += "WHERE TRIM(pro.referencia)=" & cSQLString(reference) & vbCrLf
            ' Only attachments of sheets in phase 4, 5, 6 or 7 are listed. Because of the LEFT
            ' JOIN, a matching sheet with no attachments still yields a row with null attachment
            ' columns, which shows as an entry with an empty name.
            strSQL += "AND (SELECT fase FROM sim_ficha_analise_produto_02 WHERE id=pro.ficha02_id) IN (4,5,6,7)" & vbCrLf
            ' Grouping by sheet and attachment merges duplicate product rows of the same sheet, so
            ' each attachment appears once per sheet.
            strSQL += "GROUP BY pro.ficha02_id, ane.id, ane.nomeArquivo, ane.tipo, ane.anexo" & vbCrLf
            strSQL += "ORDER BY ane.id" & vbCrLf

            Using drTemp As IDataReader = getReader(conn, strSQL)
                While drTemp.Read()
                    dtgAnexos.Rows.Add()
                    dtgAnexos("nomeArquivo", dtgAnexos.RowCount - 1).Value = drTemp("nomeArquivo") & ""
                    ' The name cell's Tag holds the attachment content itself, while the fonte Tag
                    ' holds the record id. The value "FAP" or "MANUAL" tells which table that id
                    ' belongs to.
                    dtgAnexos("nomeArquivo", dtgAnexos.RowCount - 1).Tag = drTemp("anexo")
                    dtgAnexos("fonte", dtgAnexos.RowCount - 1).Value = "FAP"
                    dtgAnexos("fonte", dtgAnexos.RowCount - 1).Tag = mCInt(drTemp("id"))
                    dtgAnexos("extensao", dtgAnexos.RowCount - 1).Value = drTemp("tipo") & ""
                End While
                drTemp.Close()
            End Using


            ' Manual images from produto_img_manual are appended after the sheet attachments, in
            ' id order.
            strSQL = "SELECT id, extensao, nomearquivo, anexo " & vbCrLf
            strSQL += "FROM produto_img_manual" & vbCrLf
            strSQL += "WHERE TRIM(referencia)=" & cSQLString(reference) & vbCrLf
            strSQL += "ORDER BY id" & vbCrLf
            Using drTemp As IDataReader = getReader(conn, strSQL)
                While drTemp.Read()
                    dtgAnexos.Rows.Add()
                    dtgAnexos("nomeArquivo", dtgAnexos.RowCount - 1).Value = drTemp("nomeArquivo") & ""
                    dtgAnexos("nomeArquivo", dtgAnexos.RowCount - 1).Tag = drTemp("anexo")
                    dtgAnexos("fonte", dtgAnexos.RowCount - 1).Value = "MANUAL"
                    dtgAnexos("fonte", dtgAnexos.RowCount - 1).Tag = mCInt(drTemp("id"))
                    dtgAnexos("extensao", dtgAnexos.RowCount - 1).Value = drTemp("extensao") & ""
                End While
                drTemp.Close()
            End Using

            ' Calling the grid's click handler for cell (0, 0) makes it do for the first
            ' attachment whatever it does for a clicked row. The row check keeps it from running
            ' on an empty grid.
            If dtgAnexos.RowCount > 0 Then
                dtgAnexos_CellClick(dtgAnexos, New DataGridViewCellEventArgs(0, 0))
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Builds the colour, size and EAN columns of the variant grid. Load fills cells by these
    ''' column names, so this must run before any variant rows are added.
    ''' </summary>
    Sub carregaComboDtg()
        dsGrade = New DataSet
        ' dsGrade is replaced with a fresh DataSet, and loadOptions is called before the columns
        ' are created, since comboCor and comboTamanho are bound as data sources right after.
        loadOptions()

        Dim column1 As New DataGridViewComboBoxColumn
        column1.DataPropertyName = "cor"
        column1.HeaderText = "Cor"
        column1.Name = "cor"
        ' Values later written from dicCor and dicTamanho need to appear in these lists. A
        ' DataGridViewComboBoxCell raises DataError when its value is not among its items.
        column1.DataSource = comboCor
        dtgGrade.Columns.Add(column1)

        Dim column2 As New DataGridViewComboBoxColumn
        column2.DataPropertyName = "tamanho"
        column2.HeaderText = "Tamanho"
        column2.Name = "tamanho"
        column2.DataSource = comboTamanho
        dtgGrade.Columns.Add(column2)

        ' EAN is a plain text column with no data source.
        dtgGrade.Columns.Add("ean", "EAN")

        dtgGrade.Columns("cor").Width = 300
        dtgGrade.Columns("tamanho").Width = 120
        dtgGrade.Columns("ean").Width = 120


    End Sub


End Class
