Imports System.Configuration
Imports System.IO
Imports System.Net
Imports System.Xml
Imports Npgsql

''' <summary>
''' Client data from the Receita Federal, through the CNPJ lookup API (appSettings UrlApiCnpj and
''' TokenApiCnpj), saved into the client table.
''' </summary>
Module clsBanco
    ''' <summary>
    ''' Looks cnpjCpf (masked or not) up in the CNPJ API and writes what it returns into client
    ''' clientid, as frmDetalhaCliente's own Receita lookup does: a 14-digit CNPJ fills the address,
    ''' names, activities and situacao_receita; any other length only corporatename. Returns "" on
    ''' success, otherwise the error text, and then nothing is saved.
    ''' </summary>
    Public Function getDadosReceitaLocal(cnpjCpf As String, clientid As Integer) As String
        ' Every failure (a network error, a reply that is not XML, a database error or a null
        ' cnpjCpf) ends in the Catch below, so the caller always gets a string back and never an
        ' exception.
        Try
            ' Strips the mask so the API gets digits only and the length test below can tell a
            ' CNPJ from other numbers, e.g. "12.345.678/0001-90" becomes "12345678000190" (14
            ' digits).
            Dim inscricao As String = cnpjCpf.Replace(".", "").Replace("/", "").Replace("-", "").Trim()
            ' The xml flag makes the API answer in XML, which the XPath lookups through Valor
            ' read.
            Dim url As String = ConfigurationManager.AppSettings("UrlApiCnpj") & "?xml&cnpj=" & inscricao & "&token=" & ConfigurationManager.AppSettings("TokenApiCnpj")
            Dim retorno As String
            ' The whole body is read as UTF-8 text, then the response and reader are disposed
            ' before any parsing.
            Using resposta As WebResponse = WebRequest.Create(url).GetResponse()
                Using leitor As New StreamReader(resposta.GetResponseStream(), System.Text.Encoding.UTF8)
                    retorno = leitor.ReadToEnd()
                End Using
            End Using

            Dim xml As New XmlDocument()
            xml.LoadXml(retorno)
            ' An empty or absent result name counts as no data; the reply's message, or the raw
            ' reply when there is none, is returned instead and no row is touched.
            If Valor(xml, "/xml/result/nome") = "" Then
                Return "A consulta não retornou dados: " & If(Valor(xml, "/xml/message") <> "", Valor(xml, "/xml/message"), retorno)
            End If

            ' The keys are client column names; the UPDATE text and its parameter names are both
            ' built from them.
            Dim campos As New Dictionary(Of String, Object)
            If inscricao.Length = 14 Then
                ' Secondary activities arrive as registro_0, registro_1 and so on; the loop stops
                ' at the first empty or absent one, e.g. two activities give "0 - A", a line
                ' break, then "1 - B".
                Dim secundarias As String = "0 - " & Valor(xml, "/xml/result/atividades_secundarias/registro_0/text")
                Dim c As Integer = 1
                While Valor(xml, "/xml/result/atividades_secundarias/registro_" & c & "/text") <> ""
                    secundarias &= vbCrLf & c & " - " & Valor(xml, "/xml/result/atividades_secundarias/registro_" & c & "/text")
                    c += 1
                End While

                ' Dots are dropped from the CEP before it is saved.
                campos.Add("zipcode", Valor(xml, "/xml/result/cep").Replace(".", ""))
                campos.Add("city", Valor(xml, "/xml/result/municipio"))
                campos.Add("state", Valor(xml, "/xml/result/uf"))
                ' Street and number are joined with ", " into the single street column.
                campos.Add("street", Valor(xml, "/xml/result/logradouro") & ", " & Valor(xml, "/xml/result/numero"))
                campos.Add("neighborhood", Valor(xml, "/xml/result/bairro"))
                campos.Add("corporatename", Valor(xml, "/xml/result/nome"))
                campos.Add("tradename", Valor(xml, "/xml/result/fantasia"))
                campos.Add("atividade_principal", Valor(xml, "/xml/result/atividade_principal/text"))
                campos.Add("atividades_secundarias", secundarias)
                campos.Add("situacao_receita", UCase(Valor(xml, "/xml/result/situacao")))
            Else
                campos.Add("corporatename", Valor(xml, "/xml/result/nome"))
            End If
            ' Both dates are written on every successful lookup, the CPF branch included.
            campos.Add("modificationdate", Now)
            campos.Add("externalupdatedate", Now)

            Using conexao = ConexaoDB.GetConnection("")
                conexao.Open()
                ' For a non-14-digit number this builds "UPDATE client SET corporatename =
                ' @corporatename, modificationdate = @modificationdate, externalupdatedate =
                ' @externalupdatedate WHERE id = @id".
                Using cmd As New NpgsqlCommand("UPDATE client SET " & String.Join(", ", campos.Keys.Select(Function(k) k & " = @" & k)) & " WHERE id = @id", conexao)
                    For Each campo In campos
                        cmd.Parameters.AddWithValue("@" & campo.Key, campo.Value)
                    Next
                    cmd.Parameters.AddWithValue("@id", clientid)
                    ' No row updated means the id does not exist, which is reported as an error
                    ' string.
                    If cmd.ExecuteNonQuery() = 0 Then
                        Return "Cliente " & clientid & " não encontrado."
                    End If
                End Using
            End Using
            ' The empty string is the success signal the summary describes.
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' An absent node gives "" instead of Nothing, so callers can compare and concatenate without
    ''' null checks.
    ''' </summary>
    Private Function Valor(xml As XmlDocument, caminho As String) As String
        Dim no As XmlNode = xml.SelectSingleNode(caminho)
        Return If(no Is Nothing, "", no.InnerText)
    End Function
End Module
