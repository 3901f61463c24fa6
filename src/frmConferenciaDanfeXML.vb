Imports System.Globalization
Imports System.IO
Imports System.IO.Compression
Imports Npgsql

''' <summary>
''' DANFE × XML check of one invoice, found by its electronic key: compares the invoice and its
''' items as stored with the NF-e XML kept as its gz attachment. XML items are identified by EAN
''' (cEAN, or cProd when there is no GTIN) through the product list given by setListaCodigosEAN.
''' </summary>
Public Class frmConferenciaDanfeXML
    ''' <summary>
    ''' Must be set before the form loads, because Load shows it and uses it to find the invoice.
    ''' </summary>
    Public chaveEletronica As String
    ''' <summary>
    ''' Replaced as a whole by setListaCodigosEAN. If that is never called, the list stays empty and
    ''' every XML item is reported as an EAN not registered.
    ''' </summary>
    Private listaCodigosEAN As New List(Of Produto)
    Private ReadOnly nfe As XNamespace = "http://www.portalfiscal.inf.br/nfe"

    Public Sub setListaCodigosEAN(lista As List(Of Produto))
        ' The list is kept as given, not copied.
        listaCodigosEAN = lista
    End Sub

    Private Sub frmConferenciaDanfeXML_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblChave.Text = "Chave: " & chaveEletronica
        carregaConferencia()
    End Sub

    ''' <summary>
    ''' All database reads (invoice header, latest gz attachment, invoice items) share one
    ''' connection. The XML is parsed after that connection closes. The header fields are compared
    ''' first, then the items are paired one by one.
    ''' </summary>
    Private Sub carregaConferencia()
        dtgCabecalho.Rows.Clear()
        dtgItens.Rows.Clear()

        Dim nota As New InvoiceCompare
        Dim dataNota As Date
        Dim itensNota As New List(Of InvoiceItensCompare)
        Dim xml As Byte() = Nothing

        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using cmd As New NpgsqlCommand("SELECT id, licensed_id, number, serie, clientinscriptiononclient, date, freightvalue FROM invoice WHERE eletronickey=@chave LIMIT 1", conn)
                cmd.Parameters.AddWithValue("@chave", chaveEletronica & "")
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    ' Exits before anything is filled in, so both grids stay empty and only the
                    ' message shows.
                    If Not dr.Read Then
                        lblResultado.Text = "Nota não encontrada para esta chave."
                        Exit Sub
                    End If
                    nota.id = mCInt(dr("id"))
                    nota.licensedId = mCInt(dr("licensed_id"))
                    nota.numeroNF = dr("number") & ""
                    nota.serieNF = dr("serie") & ""
                    nota.cnpjCliente = dr("clientinscriptiononclient") & ""
                    ' A null date leaves dataNota at the Date default, which formats as
                    ' 0001-01-01, so the date check then fails.
                    If Not IsDBNull(dr("date")) Then dataNota = CDate(dr("date"))
                    nota.valorFrete = mCDec(dr("freightvalue"))
                End Using
            End Using

            ' The attachment is found by licensee, number, series and client inscription. The
            ' highest sequence gives the most recent gz copy.
            Using cmd As New NpgsqlCommand("SELECT attach FROM invoice_attach WHERE licensed_id=@licenciado AND number=@numero AND serie=@serie AND inscription=@inscription AND extension='gz' ORDER BY sequence DESC LIMIT 1", conn)
                cmd.Parameters.AddWithValue("@licenciado", CInt(nota.licensedId))
                cmd.Parameters.AddWithValue("@numero", nota.numeroNF)
                cmd.Parameters.AddWithValue("@serie", nota.serieNF)
                cmd.Parameters.AddWithValue("@inscription", nota.cnpjCliente)
                ' TryCast gives Nothing both when no row is found and when attach is null; the
                ' check below handles both cases.
                xml = TryCast(cmd.ExecuteScalar(), Byte())
            End Using

            Using cmd As New NpgsqlCommand("SELECT item.product_id, item.producteanonclient, item.cfopcode, item.amount, item.unitvalue, item.discount, pro.description " &
                                           "FROM invoice_item item LEFT JOIN product pro ON pro.id=item.product_id WHERE item.invoice_id=@id ORDER BY item.id", conn)
                cmd.Parameters.AddWithValue("@id", CInt(nota.id))
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    While dr.Read
                        Dim item As New InvoiceItensCompare
                        item.productID = mCInt(dr("product_id"))
                        item.ean = dr("producteanonclient") & ""
                        item.cfop = dr("cfopcode") & ""
                        item.quantidade = mCDec(dr("amount"))
                        item.valorUnitario = mCDec(dr("unitvalue"))
                        item.desconto = mCDec(dr("discount"))
                        item.descricaoProduto = dr("description") & ""
                        itensNota.Add(item)
                    End While
                End Using
            End Using
        End Using

        If xml Is Nothing Then
            lblResultado.Text = "XML da nota não encontrado nos anexos."
            Exit Sub
        End If

        Dim doc As XDocument
        ' The attachment is stored gzip-compressed and is decompressed as it is read.
        Using gz As New GZipStream(New MemoryStream(xml), CompressionMode.Decompress)
            doc = XDocument.Load(gz)
        End Using
        ' Each lookup uses the NF-e namespace; an element name without that namespace would not
        ' match.
        Dim infNFe As XElement = doc.Descendants(nfe + "infNFe").First()
        Dim ide As XElement = infNFe.Element(nfe + "ide")
        Dim dest As XElement = infNFe.Element(nfe + "dest")

        Dim xmlNumero As String = texto(ide, "nNF")
        Dim xmlSerie As String = texto(ide, "serie")
        ' The recipient's CNPJ is used when present, otherwise the CPF.
        Dim xmlCnpj As String = If(texto(dest, "CNPJ") <> "", texto(dest, "CNPJ"), texto(dest, "CPF"))
        ' dhEmi holds a date-time, while dEmi holds just a date. The first 10 characters give the
        ' yyyy-MM-dd part, which is compared with nota.dataEmissao.
        Dim xmlData As String = Strings.Left(If(texto(ide, "dhEmi") <> "", texto(ide, "dhEmi"), texto(ide, "dEmi")), 10)
        ' If total or ICMSTot is missing, the null-conditional operator leads to an empty string,
        ' which parses as 0.
        Dim xmlFrete As Decimal = numero(texto(infNFe.Element(nfe + "total")?.Element(nfe + "ICMSTot"), "vFrete"))

        ' Leading zeros are ignored, so 000123 in the XML matches 123 stored on the invoice.
        nota.isNumeroNF_OK = xmlNumero.TrimStart("0"c) = nota.numeroNF.TrimStart("0"c)
        nota.isSerieNF_OK = xmlSerie.TrimStart("0"c) = nota.serieNF.TrimStart("0"c)
        ' Comparing digits only lets a masked document match an unmasked one.
        nota.isCnpjCliente_OK = soDigitos(xmlCnpj) = soDigitos(nota.cnpjCliente)
        nota.dataEmissao = Format(dataNota, "yyyy-MM-dd")
        nota.isDataEmissao_OK = xmlData = nota.dataEmissao
        ' Freight counts as matching when the difference is under one cent.
        nota.isValorFrete_OK = Math.Abs(xmlFrete - nota.valorFrete) < 0.01D

        linhaCabecalho("Número", xmlNumero, nota.numeroNF, nota.isNumeroNF_OK)
        linhaCabecalho("Série", xmlSerie, nota.serieNF, nota.isSerieNF_OK)
        linhaCabecalho("CNPJ/CPF Cliente", xmlCnpj, nota.cnpjCliente, nota.isCnpjCliente_OK)
        linhaCabecalho("Data Emissão", xmlData, nota.dataEmissao, nota.isDataEmissao_OK)
        linhaCabecalho("Frete", Format(xmlFrete, "N2"), Format(nota.valorFrete, "N2"), nota.isValorFrete_OK)

        ' Starts as true; any unmatched or divergent item clears it.
        nota.isListaItens_OK = True
        ' Holds the invoice items already paired, so each one is used only once. Two XML lines of
        ' the same product pair with two invoice lines in order.
        Dim usados As New List(Of InvoiceItensCompare)
        For Each det As XElement In infNFe.Elements(nfe + "det")
            Dim prod As XElement = det.Element(nfe + "prod")
            Dim itemXml As New InvoiceItensCompare
            itemXml.ean = texto(prod, "cEAN")
            ' A cEAN that is empty or not numeric is replaced by cProd, so the item can still be
            ' looked up.
            If itemXml.ean = "" OrElse Not IsNumeric(itemXml.ean) Then itemXml.ean = texto(prod, "cProd")
            itemXml.descricaoProduto = texto(prod, "xProd")
            itemXml.cfop = texto(prod, "CFOP")
            itemXml.quantidade = numero(texto(prod, "qCom"))
            itemXml.valorUnitario = numero(texto(prod, "vUnCom"))
            itemXml.desconto = numero(texto(prod, "vDesc"))

            ' The product list is searched by either its own EAN or its group EAN.
            Dim cadastro As Produto = listaCodigosEAN.FirstOrDefault(Function(p) p.ean = itemXml.ean OrElse p.ean_group = itemXml.ean)
            itemXml.isEan_OK = cadastro IsNot Nothing
            itemXml.hasItensNaoCadastrado = cadastro Is Nothing
            If cadastro IsNot Nothing Then
                itemXml.productID = cadastro.id
                itemXml.ean_group = cadastro.ean_group
            End If

            ' A registered item is paired by product id, or else by its EAN against the invoice's
            ' producteanonclient. The first invoice item not yet used wins.
            Dim itemNota As InvoiceItensCompare = itensNota.FirstOrDefault(Function(i) Not usados.Contains(i) AndAlso
                ((itemXml.productID > 0 AndAlso i.productID = itemXml.productID) OrElse i.ean = itemXml.ean))
            If itemNota Is Nothing Then
                nota.isListaItens_OK = False
                linhaItem(itemXml, Nothing, "Somente no XML")
                Continue For
            End If
            usados.Add(itemNota)

            itemXml.isCfop_OK = itemXml.cfop = itemNota.cfop
            ' Quantity must match exactly, while unit value allows less than one cent of
            ' difference.
            itemXml.isQuantidade_OK = itemXml.quantidade = itemNota.quantidade
            itemXml.isValorUnitario_OK = Math.Abs(itemXml.valorUnitario - itemNota.valorUnitario) < 0.01D
            Dim ok As Boolean = itemXml.isEan_OK AndAlso itemXml.isCfop_OK AndAlso itemXml.isQuantidade_OK AndAlso itemXml.isValorUnitario_OK
            If Not ok Then nota.isListaItens_OK = False
            ' When the EAN is not registered, that status is shown even if other fields also
            ' differ.
            linhaItem(itemXml, itemNota, If(ok, "OK", If(itemXml.isEan_OK, "Divergente", "EAN não cadastrado")))
        Next

        ' Invoice items left unpaired after the XML loop appear only on the invoice.
        For Each itemNota In itensNota.Where(Function(i) Not usados.Contains(i))
            nota.isListaItens_OK = False
            linhaItem(Nothing, itemNota, "Somente na nota")
        Next

        ' The invoice is valid only when all five header checks and the item list pass.
        nota.valido = nota.isNumeroNF_OK AndAlso nota.isSerieNF_OK AndAlso nota.isCnpjCliente_OK AndAlso nota.isDataEmissao_OK AndAlso nota.isValorFrete_OK AndAlso nota.isListaItens_OK
        lblResultado.Text = If(nota.valido, "Nota e XML conferem.", "Há divergências entre a nota e o XML.")
        lblResultado.ForeColor = If(nota.valido, Color.Green, Color.Red)
    End Sub

    Private Sub linhaCabecalho(campo As String, valorXml As String, valorNota As String, ok As Boolean)
        dtgCabecalho.Rows.Add(campo, valorXml, valorNota, If(ok, "OK", "Divergente"))
        ' A divergent header row is shown in red.
        If Not ok Then dtgCabecalho.Rows(dtgCabecalho.RowCount - 1).DefaultCellStyle.ForeColor = Color.Red
    End Sub

    Private Sub linhaItem(itemXml As InvoiceItensCompare, itemNota As InvoiceItensCompare, situacao As String)
        ' One side may be Nothing. EAN and description come from the XML item when there is one.
        ' The null-conditional operator leaves the CFOP cell of a missing side empty.
        dtgItens.Rows.Add(If(itemXml IsNot Nothing, itemXml.ean, itemNota.ean),
                          If(itemXml IsNot Nothing, itemXml.descricaoProduto, itemNota.descricaoProduto),
                          itemXml?.cfop, itemNota?.cfop,
                          If(itemXml IsNot Nothing, Format(itemXml.quantidade, "N2"), ""), If(itemNota IsNot Nothing, Format(itemNota.quantidade, "N2"), ""),
                          If(itemXml IsNot Nothing, Format(itemXml.valorUnitario, "N2"), ""), If(itemNota IsNot Nothing, Format(itemNota.valorUnitario, "N2"), ""),
                          situacao)
        If situacao <> "OK" Then dtgItens.Rows(dtgItens.RowCount - 1).DefaultCellStyle.ForeColor = Color.Red
    End Sub

    ''' <summary>
    ''' A missing parent or child element gives an empty string, so absent optional tags read as "".
    ''' </summary>
    Private Function texto(pai As XElement, nome As String) As String
        If pai Is Nothing OrElse pai.Element(nfe + nome) Is Nothing Then Return ""
        Return pai.Element(nfe + nome).Value.Trim
    End Function

    Private Function numero(valor As String) As Decimal
        Dim resultado As Decimal
        ' InvariantCulture reads the dot that the XML uses as decimal separator. A value that
        ' fails to parse, including an empty one, stays 0.
        Decimal.TryParse(valor, NumberStyles.Number, CultureInfo.InvariantCulture, resultado)
        Return resultado
    End Function

    Private Function soDigitos(valor As String) As String
        ' Appending "" turns Nothing into an empty string before the non-digits are filtered out.
        Return New String((valor & "").Where(Function(c) Char.IsDigit(c)).ToArray())
    End Function

    Private Sub frmConferenciaDanfeXML_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
