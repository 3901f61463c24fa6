' Builds one product record from PostgreSQL for a fixed reference, turns it into JSON and POSTs it
' to the API whose address is in the UrlApiMillennium app setting, showing both the payload and
' the reply in message boxes. On load, montaProduto fills the PRODUTOS field and serializaJson
' then reads it, so the two calls must stay in that order. Each query row adds one SKU. The
' specification list is built only from the first row. Header fields are rewritten on every row,
' so the last row's values are the ones sent.
Imports System.Net
Imports System.IO
Imports System.Text
Imports Newtonsoft.Json
Imports Npgsql
Public Class frmAtualizaProdutoMillennium
    ''' <summary>
    ''' Product being assembled; filled by montaProduto and read by serializaJson.
    ''' </summary>
    Private PRODUTOS As ProdutoAtualizaMillennium
    Private skus As SkusAtualizaMillennium
    Private especificacoes As ProdutoEspecificacaoMillennium
    ''' <summary>
    ''' Query text is kept in a field and rebuilt on each montaProduto call.
    ''' </summary>
    Private strSQL As String

    Private Sub frmAtualizaProdutoMillennium_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The reference is fixed here, so every load sends the same product.
        montaProduto("TESTEAPI")
        serializaJson()
    End Sub

    Sub montaProduto(ByVal referencia As String)
        ' A fresh instance on each call keeps SKUs and specifications from piling up across
        ' repeated calls.
        PRODUTOS = New ProdutoAtualizaMillennium
        Using session As NpgsqlConnection = ConexaoDB.GetConnection("")
            session.Open()

            ' Every lookup is a LEFT JOIN, so a product missing a color, size, category and so on
            ' still returns a row, with nulls in those columns.
            strSQL = "SELECT p.galroviocode, p.reference, p.name, p.ncm, p.ean, c.code, c.sim_corgalrovio, s.name as tamanho, col.name as colecao, cat.name as categoria, t.name as tipo, d.name as departamento, u.name as unidade, l.cnpj as cnpj" & vbCrLf
            strSQL += " FROM product p" & vbCrLf
            strSQL += " LEFT JOIN licensed l" & vbCrLf
            strSQL += " ON l.id=p.licensed_id" & vbCrLf
            strSQL += " LEFT JOIN color c" & vbCrLf
            strSQL += " ON c.id=p.color_id" & vbCrLf
            strSQL += " LEFT JOIN size s" & vbCrLf
            strSQL += " ON s.id=p.size_id" & vbCrLf
            strSQL += " LEFT JOIN category cat" & vbCrLf
            strSQL += " ON cat.id=p.category_id" & vbCrLf
            strSQL += " LEFT JOIN collection col" & vbCrLf
            strSQL += " ON col.id=p.collection_id" & vbCrLf
            strSQL += " LEFT JOIN department d" & vbCrLf
            strSQL += " ON d.id=p.department_id" & vbCrLf
            strSQL += " LEFT JOIN type t" & vbCrLf
            strSQL += " ON t.id=p.type_id" & vbCrLf
            strSQL += " LEFT JOIN measure_unit u" & vbCrLf
            strSQL += " ON u.id=p.measureunit_id" & vbCrLf

            ' Single quotes in the reference are doubled before being embedded, e.g. AB'C becomes
            ' 'AB''C'.
            strSQL += " WHERE reference='" & Replace(referencia, "'", "''") & "'" & vbCrLf


            Using reader As IDataReader = GalrovioMod.getReader(session, strSQL)
                ' When no row matches, PRODUTOS keeps its defaults with no SKUs and is still
                ' serialized and posted afterwards.
                Do Until reader.Read = False
                    ' Appending an empty string turns DBNull from the outer joins into an empty
                    ' string instead of failing the assignment.
                    PRODUTOS.COD_PRODUTO = reader("galroviocode") & ""
                    PRODUTOS.REFERENCIA = reader("reference") & ""
                    PRODUTOS.DESCRICAO = reader("name") & ""
                    PRODUTOS.NCM = reader("ncm") & ""
                    PRODUTOS.DESC_CATEGORIA = reader("categoria") & ""
                    PRODUTOS.DESC_DEPARTAMENTO = reader("departamento") & ""
                    PRODUTOS.DESC_COLECAO = reader("colecao") & ""
                    PRODUTOS.DESC_TIPO = reader("tipo") & ""
                    PRODUTOS.UNIDADE_COMPRA = reader("unidade") & ""
                    ' The same unit column feeds both the purchase unit and the usage unit.
                    PRODUTOS.UNIDADE_USO = reader("unidade") & ""
                    PRODUTOS.DESC_TIPO = reader("tipo") & ""
                    PRODUTOS.DESC_MARCA = "GALROVIO"
                    PRODUTOS.CLASS_PROD = "R"
                    PRODUTOS.COD_DIVISAO = "-2000000000"
                    PRODUTOS.DESC_DIVISAO = "INDEFINIDO"
                    PRODUTOS.DESC_GRUPO = "T"
                    ' The empty string goes first so a null CNPJ reaches the formatter as text.
                    PRODUTOS.CNPJ_FORNECEDOR_BASE = Ultis.FormatarCnpjCpf("" & reader("cnpj"))
                    ' Only the first row finds the list empty, so specifications copy that row's
                    ' collection, type, category and department, plus the constant division, group
                    ' and brand set just above.
                    If PRODUTOS.ESPECIFICACOES.Count = 0 Then
                        especificacoes = New ProdutoEspecificacaoMillennium
                        especificacoes.NOME_ESPECIFICACAO = "CARACTERISTICA"
                        especificacoes.VALOR = "TESE"
                        PRODUTOS.ESPECIFICACOES.Add(especificacoes)


                        especificacoes = New ProdutoEspecificacaoMillennium
                        especificacoes.NOME_ESPECIFICACAO = "COLECAO"
                        especificacoes.VALOR = PRODUTOS.DESC_COLECAO
                        PRODUTOS.ESPECIFICACOES.Add(especificacoes)

                        especificacoes = New ProdutoEspecificacaoMillennium
                        especificacoes.NOME_ESPECIFICACAO = "SUB COLECAO"
                        especificacoes.VALOR = "TETE"
                        PRODUTOS.ESPECIFICACOES.Add(especificacoes)

                        especificacoes = New ProdutoEspecificacaoMillennium
                        especificacoes.NOME_ESPECIFICACAO = "DIVISAO"
                        especificacoes.VALOR = PRODUTOS.DESC_DIVISAO
                        PRODUTOS.ESPECIFICACOES.Add(especificacoes)


                        especificacoes = New ProdutoEspecificacaoMillennium
                        especificacoes.NOME_ESPECIFICACAO = "GRUPO"
                        especificacoes.VALOR = PRODUTOS.DESC_GRUPO
                        PRODUTOS.ESPECIFICACOES.Add(especificacoes)

                        especificacoes = New ProdutoEspecificacaoMillennium
                        especificacoes.NOME_ESPECIFICACAO = "TIPO"
                        especificacoes.VALOR = PRODUTOS.DESC_TIPO
                        PRODUTOS.ESPECIFICACOES.Add(especificacoes)

                        especificacoes = New ProdutoEspecificacaoMillennium
                        especificacoes.NOME_ESPECIFICACAO = "CATEGORIA"
                        especificacoes.VALOR = PRODUTOS.DESC_CATEGORIA
                        PRODUTOS.ESPECIFICACOES.Add(especificacoes)

                        especificacoes = New ProdutoEspecificacaoMillennium
                        especificacoes.NOME_ESPECIFICACAO = "DEPARTAMENTO"
                        especificacoes.VALOR = PRODUTOS.DESC_DEPARTAMENTO
                        PRODUTOS.ESPECIFICACOES.Add(especificacoes)


                        especificacoes = New ProdutoEspecificacaoMillennium
                        especificacoes.NOME_ESPECIFICACAO = "MARCA"
                        especificacoes.VALOR = PRODUTOS.DESC_MARCA
                        PRODUTOS.ESPECIFICACOES.Add(especificacoes)

                        especificacoes = New ProdutoEspecificacaoMillennium
                        especificacoes.NOME_ESPECIFICACAO = "UTILIZACAO"
                        especificacoes.VALOR = "TE"
                        PRODUTOS.ESPECIFICACOES.Add(especificacoes)
                    End If

                    ' Each row becomes one SKU carrying its own barcode, color code, color
                    ' description and size.
                    skus = New SkusAtualizaMillennium
                    skus.BARRA = reader("ean") & ""
                    skus.COD_COR = reader("code") & ""
                    skus.DESC_COR = reader("sim_corgalrovio") & ""
                    skus.TAMANHO = reader("tamanho") & ""
                    PRODUTOS.SKUS.Add(skus)
                Loop
                reader.Close()
            End Using
        End Using
    End Sub

    Sub serializaJson()
        Dim produtoJson As String
        ' The object is serialized alone and then wrapped by hand, giving {"PRODUTOS":[{...}]}, an
        ' array holding one product.
        produtoJson = JsonConvert.SerializeObject(PRODUTOS)
        produtoJson = "{" & """PRODUTOS""" & ":[" & produtoJson & "]}"
        MsgBox(produtoJson)
        ' The request and the credential below both read the same configured URL.
        Dim httpReq As HttpWebRequest = TryCast(WebRequest.Create(System.Configuration.ConfigurationManager.AppSettings("UrlApiMillennium")), HttpWebRequest)
        Dim cookieContainer As CookieContainer = New CookieContainer()
        httpReq.CookieContainer = cookieContainer

        Dim Url As Uri = New Uri(System.Configuration.ConfigurationManager.AppSettings("UrlApiMillennium"))

        Dim netCred As NetworkCredential

        netCred = New NetworkCredential("administrador", "<PASSWORD>")

        Dim credCache As New CredentialCache()

        credCache.Add(New Uri(Url.Scheme & "://" & Url.Authority), "NTLM", netCred)

        httpReq.Credentials = credCache
        httpReq.CookieContainer = cookieContainer
        httpReq.ContentType = "application/json"
        httpReq.Method = "POST"

        Dim encoding As New UTF8Encoding()
        ' ContentLength must be the UTF-8 byte count, not the character count: "ção" is 3
        ' characters but 5 bytes.
        Dim requestBody As Byte() = encoding.GetBytes(produtoJson)
        httpReq.ContentLength = requestBody.Length
        ' The body is sent before the Try, so a failure while opening the request stream is not
        ' caught by the WebException handler below.
        Using requestStream As Stream = httpReq.GetRequestStream()
            requestStream.Write(requestBody, 0, requestBody.Length)
        End Using
        Try

            ' GetResponse throws WebException for non-success statuses, so this block only shows
            ' successful replies.
            Using response As HttpWebResponse = DirectCast(httpReq.GetResponse(), HttpWebResponse)
                Using reader As StreamReader = New StreamReader(response.GetResponseStream())
                    Dim Resp As String = reader.ReadToEnd()
                    MsgBox(Resp)
                End Using
            End Using
        Catch ex As WebException
            ' When the server answered with an error status, its body is shown first; the
            ' exception message is shown in every case.
            If ex.Response IsNot Nothing Then
                Using errorResponse As WebResponse = ex.Response
                    Using errorReader As StreamReader = New StreamReader(errorResponse.GetResponseStream())
                        Dim resp As String = errorReader.ReadToEnd()
                        MsgBox(resp)
                    End Using
                End Using
            End If
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
