' Data-access routines that build PostgreSQL statements as text in the shared strSQL field and run
' them on connections from GetConnection. The write routines (deletes, inserts and one update)
' pass the text to executaSqlNonQuery and report the outcome by returning the caught exception, or
' Nothing on success. The read routines open a connection, step through an IDataReader from
' getReader one row at a time, and map columns into Categoria, SubCategoria, Tipo, Licenciado,
' Dimensao, VitrineCamposAdicionais and Nota objects. They return these in dictionaries or as a
' single Nota. Numeric columns go through mCInt or mCDec, and text columns are concatenated with
' an empty string so that database nulls become empty strings.
Imports Npgsql

Public Module queries
    ''' <summary>
    ''' Every routine here shares this text. Each one assigns it with = before appending with
    ''' &amp;=, so text from an earlier call never carries into the next statement.
    ''' </summary>
    Dim strSQL As String

    ''' <summary>
    ''' Returns Nothing when the delete runs and the caught exception when it fails, so callers must
    ''' test the returned value instead of wrapping the call in Try. For example, idCategoria 3
    ''' gives "DELETE FROM category WHERE id=3".
    ''' </summary>
    Function removeCategoria(ByVal idCategoria As Integer) As Exception
        strSQL = "DELETE FROM category WHERE id=" & idCategoria

        Try
            executaSqlNonQuery(strSQL)
            Return Nothing

        Catch ex As Exception
            ' The failure raised by executaSqlNonQuery is handed back as a value and does not
            ' propagate to the caller.
            Return ex
        End Try
    End Function
    ''' <summary>
    ''' Follows the same return-the-exception pattern as removeCategoria, here against the
    ''' subcategory table.
    ''' </summary>
    Function removeSubCategoria(ByVal idSubCategoria As Integer) As Exception
        strSQL = "DELETE FROM subcategory WHERE id=" & idSubCategoria

        Try
            executaSqlNonQuery(strSQL)
            Return Nothing

        Catch ex As Exception
            Return ex
        End Try
    End Function

    ''' <summary>
    ''' In entity_category the id column holds the licensed entity's id, the same column that
    ''' getCategorias joins to licensed.id. Matching on both columns removes only that single
    ''' pairing, and a pair with no row deletes nothing without error.
    ''' </summary>
    Function removeEntityCategoria(ByVal idLicenciado As Integer, ByVal idCategoria As Integer) As Exception
        strSQL = "DELETE FROM entity_category WHERE id=" & idLicenciado & " AND categories_id=" & idCategoria

        Try
            executaSqlNonQuery(strSQL)
            Return Nothing

        Catch ex As Exception
            Return ex
        End Try
    End Function

    Function atualizaCategoriaSubCategoria(ByVal idCategoria As Integer, ByVal idSubCategoria As Integer) As Exception
        ' A category id of 0 means "no category", and the CASE writes NULL for it. For example,
        ' idCategoria 0 and idSubCategoria 7 give "UPDATE subcategory set category_id=(CASE WHEN
        ' 0=0 THEN NULL ELSE 0 END) WHERE id=7", which detaches subcategory 7 from any category.
        strSQL = "UPDATE subcategory set category_id=(CASE WHEN " & idCategoria & "=0 THEN NULL ELSE " & idCategoria & " END) WHERE id=" & idSubCategoria

        Try
            executaSqlNonQuery(strSQL)
            Return Nothing

        Catch ex As Exception
            Return ex
        End Try
    End Function

    Function insereEntityCategoria(ByVal idLicenciado As Integer, ByVal idCategoria As Integer) As Exception
        ' Adds the pairing that removeEntityCategoria deletes, with the licensed id in column id
        ' and the category in categories_id.
        strSQL = "INSERT INTO entity_category (id, categories_id) VALUES (" & idLicenciado & ", " & idCategoria & ")"

        Try
            executaSqlNonQuery(strSQL)
            Return Nothing

        Catch ex As Exception
            Return ex
        End Try
    End Function
    ''' <summary>
    ''' Reads dimension rows into a dictionary keyed by the category, subcategory and type names
    ''' joined with hyphens.
    ''' </summary>
    Function getDimensoes() As Dictionary(Of String, Dimensao)
        Dim _dicDimensao As New Dictionary(Of String, Dimensao)

        strSQL = "SELECT  dim.category_name as categoria, dim.subcategory_name As subcategoria, dim.type_name as tipo, dim.altura, dim.largura, dim.peso, dim.comprimento " & vbNewLine
        strSQL &= "FROM dimensao dim" & vbNewLine
        ' Grouping on every selected column collapses fully identical rows into one, so exact
        ' repeats never reach the dictionary twice.
        strSQL &= "GROUP BY dim.category_name, dim.subcategory_name, dim.type_name, dim.altura, dim.largura, dim.peso, dim.comprimento" & vbNewLine
        strSQL &= "ORDER BY dim.category_name, dim.subcategory_name, dim.type_name" & vbNewLine

        Using _cn As NpgsqlConnection = GetConnection("")
            _cn.Open()
            Using _rd As IDataReader = getReader(_cn, strSQL)
                Do While _rd.Read()
                    Dim _Dimensao As New Dimensao
                    ' Concatenating the reader value with "" turns a DBNull into an empty string
                    ' instead of raising a cast error.
                    _Dimensao.nomeCategoria = _rd.Item("categoria") & ""
                    _Dimensao.nomeSubCategoria = _rd.Item("subcategoria") & ""
                    _Dimensao.nomeTipo = _rd.Item("tipo") & ""
                    _Dimensao.altura = _rd.Item("altura") & ""
                    _Dimensao.largura = _rd.Item("largura") & ""
                    _Dimensao.peso = _rd.Item("peso") & ""
                    _Dimensao.comprimento = (mCInt(_rd.Item("comprimento")))
                    ' The key for "Moveis", "Mesa", "Jantar" is "Moveis-Mesa-Jantar".
                    ' Dictionary.Add throws ArgumentException if two rows share the same three
                    ' names but differ in any measure.
                    _dicDimensao.Add(_Dimensao.nomeCategoria & "-" & _Dimensao.nomeSubCategoria & "-" & _Dimensao.nomeTipo, _Dimensao)
                Loop
                _rd.Close()
            End Using
        End Using

        Return _dicDimensao
    End Function
    Function getProdutos() As Dictionary(Of String, Produto)
        Dim _dicProduto As New Dictionary(Of String, String)
    End Function

    ''' <summary>
    ''' Loads the extra listing fields per category, subcategory and type combination, keyed the
    ''' same way as getDimensoes.
    ''' </summary>
    Function getCamposAdicionais() As Dictionary(Of String, VitrineCamposAdicionais)
        Dim _dicVitrineCamposAdicionais As New Dictionary(Of String, VitrineCamposAdicionais)

        strSQL = "SELECT  c.id as idcat, c.name as categoria, s.id as idsub, s.name As subcategoria, t.id as idtipo, t.name as tipo, palavras_chave, nome_complemento, descricao_produto_anuncio " & vbNewLine
        strSQL &= "FROM vitrine_campos_adicionais p" & vbNewLine
        ' The LEFT JOINs keep a row even when its category, subcategory or type id has no match.
        ' The missing names then read as empty strings.
        strSQL &= "LEFT JOIN category c" & vbNewLine
        strSQL &= "ON c.id=p.category_id" & vbNewLine
        strSQL &= "LEFT JOIN subcategory s" & vbNewLine
        strSQL &= "ON s.id=p.subcategory_id" & vbNewLine
        strSQL &= "LEFT JOIN type t" & vbNewLine
        strSQL &= "ON t.id=p.type_id" & vbNewLine
        strSQL &= "GROUP BY c.id, c.name, s.id, s.name, t.id, t.name,  palavras_chave, nome_complemento, descricao_produto_anuncio" & vbNewLine
        strSQL &= "ORDER BY c.name, s.name, t.name" & vbNewLine

        Using _cn As NpgsqlConnection = GetConnection("")
            _cn.Open()
            Using _rd As IDataReader = getReader(_cn, strSQL)
                Do While _rd.Read()
                    Dim _vitrineCamposAdicionais As New VitrineCamposAdicionais
                    _vitrineCamposAdicionais.nomeCategoria = _rd.Item("categoria") & ""
                    _vitrineCamposAdicionais.nomeSubCategoria = _rd.Item("subcategoria") & ""
                    _vitrineCamposAdicionais.nomeTipo = _rd.Item("tipo") & ""
                    _vitrineCamposAdicionais.idCategoria = mCInt(_rd.Item("idcat"))
                    _vitrineCamposAdicionais.idSubCategoria = mCInt(_rd.Item("idsub"))
                    _vitrineCamposAdicionais.idTipo = mCInt(_rd.Item("idtipo"))
                    _vitrineCamposAdicionais.palavrasChave = _rd.Item("palavras_chave") & ""
                    _vitrineCamposAdicionais.nomeComplementar = _rd.Item("nome_complemento") & ""
                    _vitrineCamposAdicionais.descricaoProdutoAnuncio = _rd.Item("descricao_produto_anuncio") & ""
                    ' Only the first row read for a name triple is kept; later rows with the same
                    ' names but other keywords or descriptions are dropped. A row with none of the
                    ' three joins matched gets the key "--".
                    If _dicVitrineCamposAdicionais.ContainsKey(_vitrineCamposAdicionais.nomeCategoria & "-" & _vitrineCamposAdicionais.nomeSubCategoria & "-" & _vitrineCamposAdicionais.nomeTipo) = False Then _dicVitrineCamposAdicionais.Add(_vitrineCamposAdicionais.nomeCategoria & "-" & _vitrineCamposAdicionais.nomeSubCategoria & "-" & _vitrineCamposAdicionais.nomeTipo, _vitrineCamposAdicionais)
                Loop
                _rd.Close()
            End Using
        End Using

        Return _dicVitrineCamposAdicionais
    End Function

    ''' <summary>
    ''' Returns every licensed entity keyed by its id, with the name column stored as razaoSocial.
    ''' </summary>
    Function getLicenciados() As Dictionary(Of Integer, Licenciado)
        Dim _dicLicenciado As New Dictionary(Of Integer, Licenciado)

        strSQL = "SELECT  id, name " & vbNewLine
        strSQL &= "FROM licensed" & vbNewLine
        strSQL &= "ORDER BY name" & vbNewLine

        Using _cn As NpgsqlConnection = GetConnection("")
            _cn.Open()
            Using _rd As IDataReader = getReader(_cn, strSQL)
                Do While _rd.Read()
                    Dim _Licenciado As New Licenciado
                    _Licenciado.id = mCInt(_rd.Item("id"))
                    _Licenciado.razaoSocial = _rd.Item("name") & ""
                    _dicLicenciado.Add(_Licenciado.id, _Licenciado)
                Loop
                _rd.Close()
            End Using
        End Using

        Return _dicLicenciado
    End Function
    ''' <summary>
    ''' Loads one invoice and its items by invoice id. Each item row carries its product, which is
    ''' found through the item's EAN.
    ''' </summary>
    Function getNotaId(ByVal invoice_id As Integer) As Nota
        Dim _Nota As New Nota
        strSQL = "SELECT  inv.id As IdNota, " & vbNewLine
        strSQL &= "inv.number," & vbNewLine
        strSQL &= "inv.date," & vbNewLine
        strSQL &= "inv.clientinscriptiononclient," & vbNewLine
        strSQL &= "inv.serie," & vbNewLine
        strSQL &= "inv.model," & vbNewLine
        strSQL &= "inv.licensed_id," & vbNewLine
        strSQL &= "i.id IdItem," & vbNewLine
        strSQL &= "i.amount," & vbNewLine
        strSQL &= "i.unitvalue," & vbNewLine
        strSQL &= "t.sim_tipo As Tipo," & vbNewLine
        strSQL &= "p.id IdProduto," & vbNewLine
        strSQL &= "p.reference," & vbNewLine
        strSQL &= "p.ean," & vbNewLine
        strSQL &= "p.description" & vbNewLine
        strSQL &= "FROM invoice inv" & vbNewLine
        strSQL &= "LEFT JOIN invoice_item i" & vbNewLine
        strSQL &= "ON inv.id=i.invoice_id" & vbNewLine
        strSQL &= "LEFT JOIN product p" & vbNewLine
        ' Products are joined by EAN text, not by id. An item whose EAN matches no product still
        ' appears, with empty product text fields.
        strSQL &= "ON i.producteanonclient=p.ean" & vbNewLine
        strSQL &= "LEFT JOIN sim_tipo_nota t" & vbNewLine
        strSQL &= "ON i.type_id=t.id" & vbNewLine
        strSQL &= "WHERE inv.id=" & invoice_id & vbNewLine

        Using _cn As NpgsqlConnection = GetConnection("")
            _cn.Open()
            Using _rd As IDataReader = getReader(_cn, strSQL)
                ' The query yields one row per item, so the header fields are rewritten on every
                ' row with the same invoice values while each row adds one NotaItem. An invoice
                ' with no items still returns one row with null item columns, and a NotaItem is
                ' built from it.
                Do While _rd.Read()
                    _Nota.id = mCInt(_rd.Item("IdNota"))
                    _Nota.licensed_id = mCInt(_rd.Item("licensed_id"))
                    _Nota.numero = _rd.Item("number") & ""
                    _Nota.cnpj = _rd.Item("clientinscriptiononclient") & ""
                    _Nota.serie = _rd.Item("serie") & ""
                    _Nota.modelo = _rd.Item("model") & ""
                    ' The date is left at the Nota's default when the column is null.
                    If Not IsDBNull(_rd.Item("date")) Then _Nota.data = _rd.Item("date")
                    Dim _itemNota As New NotaItem
                    _itemNota.id = mCInt(_rd.Item("IdItem"))
                    _itemNota.invoice_id = mCInt(_rd.Item("IdNota"))
                    _itemNota.qtde = mCDec(_rd.Item("amount"))
                    _itemNota.tipo = _rd.Item("Tipo") & ""
                    _itemNota.valorUnitario = mCDec(_rd.Item("unitvalue"))
                    Dim _Produto As New Produto
                    _Produto.id = mCInt(_rd.Item("IdProduto"))
                    _Produto.ean = _rd.Item("ean") & ""
                    _Produto.descricao = _rd.Item("description") & ""
                    _Produto.referencia = _rd.Item("reference") & ""
                    _itemNota.produto = _Produto
                    _Nota.listaItens.Add(_itemNota)
                Loop
                _rd.Close()
            End Using
        End Using

        ' When no invoice has this id, the loop never runs and the Nota is returned exactly as
        ' constructed.
        Return _Nota
    End Function

    ''' <summary>
    ''' Looks up an invoice by licensed entity, invoice number and client registration, using the
    ''' same column mapping as getNotaId.
    ''' </summary>
    Function getNota(ByVal licensed_id As Integer, ByVal numero As String, ByVal cnpj As String) As Nota
        Dim _Nota As New Nota

        strSQL = "SELECT  inv.id As IdNota, " & vbNewLine
        strSQL &= "inv.number," & vbNewLine
        strSQL &= "inv.date," & vbNewLine
        strSQL &= "inv.clientinscriptiononclient," & vbNewLine
        strSQL &= "inv.serie," & vbNewLine
        strSQL &= "inv.model," & vbNewLine
        strSQL &= "inv.licensed_id," & vbNewLine
        strSQL &= "i.id IdItem," & vbNewLine
        strSQL &= "i.amount," & vbNewLine
        strSQL &= "i.unitvalue," & vbNewLine
        strSQL &= "t.sim_tipo As Tipo," & vbNewLine
        strSQL &= "p.id IdProduto," & vbNewLine
        strSQL &= "p.reference," & vbNewLine
        strSQL &= "p.ean," & vbNewLine
        strSQL &= "p.description" & vbNewLine
        strSQL &= "FROM invoice inv" & vbNewLine
        strSQL &= "LEFT JOIN invoice_item i" & vbNewLine
        strSQL &= "ON inv.id=i.invoice_id" & vbNewLine
        strSQL &= "LEFT JOIN product p" & vbNewLine
        strSQL &= "ON i.producteanonclient=p.ean" & vbNewLine
        strSQL &= "LEFT JOIN sim_tipo_nota t" & vbNewLine
        strSQL &= "ON i.type_id=t.id" & vbNewLine
        strSQL &= "WHERE inv.licensed_id=" & licensed_id & vbNewLine
        ' numero and cnpj go through cSQLString before being joined into the text. licensed_id is
        ' an Integer and is joined directly.
        strSQL &= "AND inv.number=" & cSQLString(numero) & vbNewLine
        strSQL &= "AND inv.clientinscriptiononclient=" & cSQLString(cnpj) & vbNewLine

        Using _cn As NpgsqlConnection = GetConnection("")
            _cn.Open()
            Using _rd As IDataReader = getReader(_cn, strSQL)
                ' If several invoices match the three filters, their items all land in one Nota
                ' and the header fields hold the values of the last row read.
                Do While _rd.Read()
                    _Nota.id = mCInt(_rd.Item("IdNota"))
                    _Nota.licensed_id = mCInt(_rd.Item("licensed_id"))
                    _Nota.numero = _rd.Item("number") & ""
                    _Nota.serie = _rd.Item("serie") & ""
                    _Nota.modelo = _rd.Item("model") & ""
                    _Nota.cnpj = _rd.Item("clientinscriptiononclient") & ""
                    If Not IsDBNull(_rd.Item("date")) Then _Nota.data = _rd.Item("date")
                    Dim _itemNota As New NotaItem
                    _itemNota.id = mCInt(_rd.Item("IdItem"))
                    _itemNota.invoice_id = mCInt(_rd.Item("IdNota"))
                    _itemNota.qtde = mCDec(_rd.Item("amount"))
                    _itemNota.tipo = _rd.Item("Tipo") & ""
                    _itemNota.valorUnitario = mCDec(_rd.Item("unitvalue"))
                    Dim _Produto As New Produto
                    _Produto.id = mCInt(_rd.Item("IdProduto"))
                    _Produto.ean = _rd.Item("ean") & ""
                    _Produto.descricao = _rd.Item("description") & ""
                    _Produto.referencia = _rd.Item("reference") & ""
                    _itemNota.produto = _Produto
                    _Nota.listaItens.Add(_itemNota)
                Loop
                _rd.Close()
            End Using
        End Using


        Return _Nota
    End Function

    ''' <summary>
    ''' Finds recent outgoing invoices from one licensed entity to one client that contain a given
    ''' EAN. The result is keyed by invoice item id.
    ''' </summary>
    Function getNotasOrigem(ByVal licensed_id As Integer, ByVal cnpj As String, ByVal ean As String) As Dictionary(Of Integer, Nota)
        Dim _dicNota As New Dictionary(Of Integer, Nota)

        strSQL = "SELECT  inv.id As IdNota, " & vbNewLine
        strSQL &= "inv.number," & vbNewLine
        strSQL &= "inv.date," & vbNewLine
        strSQL &= "inv.clientinscriptiononclient," & vbNewLine
        strSQL &= "inv.serie," & vbNewLine
        strSQL &= "inv.model," & vbNewLine
        strSQL &= "inv.licensed_id," & vbNewLine
        strSQL &= "i.id IdItem," & vbNewLine
        strSQL &= "i.amount," & vbNewLine
        strSQL &= "i.unitvalue," & vbNewLine
        strSQL &= "t.sim_tipo As Tipo," & vbNewLine
        strSQL &= "p.id IdProduto," & vbNewLine
        strSQL &= "p.reference," & vbNewLine
        strSQL &= "p.ean," & vbNewLine
        strSQL &= "p.description" & vbNewLine
        strSQL &= "FROM invoice inv" & vbNewLine
        strSQL &= "LEFT JOIN invoice_item i" & vbNewLine
        strSQL &= "ON inv.id=i.invoice_id" & vbNewLine
        strSQL &= "LEFT JOIN product p" & vbNewLine
        strSQL &= "ON i.producteanonclient=p.ean" & vbNewLine
        strSQL &= "LEFT JOIN sim_tipo_nota t" & vbNewLine
        strSQL &= "ON i.type_id=t.id" & vbNewLine
        strSQL &= "WHERE inv.licensed_id=" & licensed_id & vbNewLine
        ' The window is relative to the run date. Run on a given day, it accepts invoices dated on
        ' or after that same calendar day four years earlier. AddYears maps 29 February to 28
        ' February.
        strSQL &= "AND inv.date>=" & cDateSQL(Today.AddYears(-4)) & vbNewLine
        strSQL &= "AND inv.clientinscriptiononclient=" & cSQLString(cnpj) & vbNewLine
        strSQL &= "AND i.producteanonclient=" & cSQLString(ean) & vbNewLine
        ' These WHERE conditions test columns of the LEFT JOINed item and type tables, so rows the
        ' joins would fill with nulls are discarded. Only invoices having an item with this EAN
        ' and an outgoing movement type remain.
        strSQL &= "AND t.sim_tipo_movimento='SAIDA'" & vbNewLine

        Using _cn As NpgsqlConnection = GetConnection("")
            _cn.Open()
            Using _rd As IDataReader = getReader(_cn, strSQL)
                Do While _rd.Read()

                    ' Unlike getNota, each row builds its own Nota holding exactly one item.
                    Dim _Nota As New Nota
                    _Nota.id = mCInt(_rd.Item("IdNota"))
                    _Nota.licensed_id = mCInt(_rd.Item("licensed_id"))
                    _Nota.numero = _rd.Item("number") & ""
                    _Nota.serie = _rd.Item("serie") & ""
                    _Nota.modelo = _rd.Item("model") & ""
                    _Nota.cnpj = _rd.Item("clientinscriptiononclient") & ""
                    If Not IsDBNull(_rd.Item("date")) Then _Nota.data = _rd.Item("date")
                    Dim _itemNota As New NotaItem
                    _itemNota.id = mCInt(_rd.Item("IdItem"))
                    _itemNota.invoice_id = mCInt(_rd.Item("IdNota"))
                    _itemNota.qtde = mCDec(_rd.Item("amount"))
                    _itemNota.tipo = _rd.Item("Tipo") & ""
                    _itemNota.valorUnitario = mCDec(_rd.Item("unitvalue"))
                    Dim _Produto As New Produto
                    _Produto.id = mCInt(_rd.Item("IdProduto"))
                    _Produto.ean = _rd.Item("ean") & ""
                    _Produto.descricao = _rd.Item("description") & ""
                    _Produto.referencia = _rd.Item("reference") & ""
                    _itemNota.produto = _Produto
                    _Nota.listaItens.Add(_itemNota)
                    ' Keying by item id means an invoice with two matching items appears twice,
                    ' once under each item id, each time with a single-item list.
                    _dicNota.Add(_itemNota.id, _Nota)
                Loop
                _rd.Close()
            End Using
        End Using

        Return _dicNota
    End Function

    ''' <summary>
    ''' Returns active subcategories keyed by id. Each one carries the licensed entities linked to
    ''' it through entity_subcategory.
    ''' </summary>
    Function getSubCategorias() As Dictionary(Of Integer, SubCategoria)
        Dim _dicSubCategoria As New Dictionary(Of Integer, SubCategoria)

        strSQL = "SELECT  s.id, s.name, s.description, s.nome_web, s.category_id, e.id As IDLicenciado, l.name As nomeLicenciado" & vbNewLine
        strSQL &= "FROM subcategory s" & vbNewLine
        strSQL &= "LEFT JOIN entity_subcategory e" & vbNewLine
        ' A link counts only when it matches both the subcategory's category and the subcategory
        ' itself.
        strSQL &= "ON e.categories_id=s.category_id" & vbNewLine
        strSQL &= "AND e.subcategories_id=s.id" & vbNewLine
        strSQL &= "LEFT JOIN licensed l" & vbNewLine
        strSQL &= "ON e.id=l.id" & vbNewLine
        strSQL &= "WHERE s.active='t'" & vbNewLine
        strSQL &= "ORDER BY s.name" & vbNewLine

        Using _cn As NpgsqlConnection = GetConnection("")
            _cn.Open()
            Using _rd As IDataReader = getReader(_cn, strSQL)
                Do While _rd.Read()
                    Dim _Licenciado As New Licenciado
                    Dim _SubCategoria As New SubCategoria

                    _SubCategoria.id = mCInt(_rd.Item("id"))
                    _SubCategoria.nome = _rd.Item("name") & ""
                    _SubCategoria.descricao = _rd.Item("description") & ""
                    _SubCategoria.nomeWeb = _rd.Item("nome_web") & ""
                    _SubCategoria.idCategoria = mCInt(_rd.Item("category_id"))

                    ' A subcategory linked to several licensed entities comes back on several
                    ' rows. Only its first row creates the dictionary entry.
                    If _dicSubCategoria.ContainsKey(_SubCategoria.id) = False Then _dicSubCategoria.Add(_SubCategoria.id, _SubCategoria)

                    ' Every row reaches this branch, because its subcategory was just added above
                    ' or already existed. Each row therefore contributes one licensed entity to
                    ' that subcategory's list.
                    If _dicSubCategoria.ContainsKey(_SubCategoria.id) = True Then
                        _Licenciado = New Licenciado
                        _Licenciado.id = mCInt(_rd.Item("IdLicenciado"))
                        _Licenciado.razaoSocial = _rd.Item("nomeLicenciado") & ""
                        ' A subcategory with no linked entity still passes through here, and its
                        ' null IDLicenciado and nomeLicenciado values are read into the
                        ' Licenciado.
                        _dicSubCategoria(_SubCategoria.id).listaLicenciados.Add(_Licenciado.id, _Licenciado)
                    End If
                Loop
                _rd.Close()
            End Using
        End Using

        Return _dicSubCategoria
    End Function

    ''' <summary>
    ''' idLicenciado is untyped, and CInt converts it. A value that cannot be converted throws
    ''' InvalidCastException before any query runs.
    ''' </summary>
    Function getTiposLicenciado(ByVal idLicenciado) As Dictionary(Of Integer, Tipo)
        Dim _dicTipo As New Dictionary(Of Integer, Tipo)

        strSQL = "SELECT  t.id, t.name, t.description" & vbNewLine
        strSQL &= "FROM type t" & vbNewLine
        strSQL &= "LEFT JOIN entity_type e" & vbNewLine
        strSQL &= "ON e.types_id=t.id" & vbNewLine
        ' Filtering on e.id discards the rows the LEFT JOIN keeps without a match, so only types
        ' linked to this licensed entity are returned.
        strSQL &= "WHERE e.id=" & CInt(idLicenciado) & vbNewLine
        strSQL &= "ORDER BY t.name" & vbNewLine

        Using _cn As NpgsqlConnection = GetConnection("")
            _cn.Open()
            Using _rd As IDataReader = getReader(_cn, strSQL)
                Do While _rd.Read()
                    Dim _Tipo As New Tipo
                    _Tipo.id = mCInt(_rd.Item("id"))
                    _Tipo.nome = _rd.Item("name") & ""
                    _Tipo.descricao = _rd.Item("description") & ""
                    _dicTipo.Add(_Tipo.id, _Tipo)
                Loop
                _rd.Close()
            End Using
        End Using

        Return _dicTipo
    End Function


    ''' <summary>
    ''' Returns active categories keyed by id. Each one carries the licensed entities linked to it
    ''' through entity_category in listaLicencas.
    ''' </summary>
    Function getCategorias() As Dictionary(Of Integer, Categoria)
        Dim _dicCategoria As New Dictionary(Of Integer, Categoria)

        strSQL = "SELECT  c.id As IdCategoria, c.name As nomeCategoria, c.nome_web, c.active, c.description, l.id As IdLicenciado, l.name As NomeLicenciado" & vbNewLine
        strSQL &= "FROM category c" & vbNewLine
        strSQL &= "LEFT JOIN entity_category e" & vbNewLine
        strSQL &= "ON c.id=e.categories_id" & vbNewLine
        strSQL &= "LEFT JOIN licensed l" & vbNewLine
        strSQL &= "ON l.id=e.id" & vbNewLine
        strSQL &= "WHERE c.active='t'" & vbNewLine
        strSQL &= "ORDER BY c.name" & vbNewLine

        Dim _Categoria As Categoria = Nothing
        Using _cn As NpgsqlConnection = GetConnection("")
            _cn.Open()
            Using _rd As IDataReader = getReader(_cn, strSQL)
                Do While _rd.Read()
                    Dim _Licenciado As New Licenciado

                    ' A new Categoria starts only when the id differs from the previous row's.
                    ' This depends on all rows for one category arriving consecutively, and the
                    ' query sorts by name to bring them together.
                    If _Categoria Is Nothing OrElse _Categoria.id <> mCInt(_rd.Item("IdCategoria")) Then
                        _Categoria = New Categoria
                        _Categoria.id = mCInt(_rd.Item("IdCategoria"))
                        _Categoria.nome = _rd.Item("nomeCategoria") & ""
                        _Categoria.nomeWeb = _rd.Item("nome_web") & ""
                        _Categoria.descricao = _rd.Item("description") & ""
                        ' ativo is only ever set to True here. Any other value leaves the
                        ' Categoria's default in place.
                        If _rd.Item("active") IsNot Nothing AndAlso _rd.Item("active") = True Then _Categoria.ativo = True
                        _dicCategoria.Add(_Categoria.id, _Categoria)
                    End If

                    If _dicCategoria.ContainsKey(_Categoria.id) = True Then
                        _Licenciado = New Licenciado
                        _Licenciado.id = mCInt(_rd.Item("IdLicenciado"))
                        _Licenciado.razaoSocial = _rd.Item("nomeLicenciado") & ""
                        ' Each row adds its licensed entity to the current category. A category
                        ' with no link adds one entry built from the null licensed columns.
                        _dicCategoria(_Categoria.id).listaLicencas.Add(_Licenciado.id, _Licenciado)
                    End If
                Loop
            End Using
        End Using

        Return _dicCategoria
    End Function
End Module
