Imports System.Xml
Imports Newtonsoft.Json.Linq

' Stand-in for the CNPJ lookup HTTP API that frmDetalhaCliente, frmCadastrarRepresentantes,
' frmClassificarClientesGrandeMercado and getDadosReceitaLocal call:
'   GET /v2/cnpj/?xml&cnpj=<digits>&token=<token>[&ignore_db=true]
' The companies come from cnpj.json (keyed by the 14 CNPJ digits; a masked cnpj is accepted too).
' With "xml" in the query the answer is <xml><status/><return/><result>...</result></xml>, the
' layout the callers read by XPath (/xml/result/nome, /xml/result/atividades_secundarias/registro_0/text ...):
' objects become elements and array items become registro_<n>. Without "xml" the same answer is JSON.
' An unknown or malformed CNPJ is answered like the API does, HTTP 200 with status false, return NOK,
' a message and no result, which the callers take as "A consulta não retornou dados".
Module CnpjApi
    Private arquivoDados As String

    Public Sub Start(porta As Integer, dadosPath As String)
        arquivoDados = dadosPath
        JObject.Parse(File.ReadAllText(arquivoDados))
        ServirHttp("cnpj", porta, AddressOf Atender)
    End Sub

    Private Sub Atender(ctx As HttpListenerContext)
        If Not ctx.Request.Url.AbsolutePath.TrimEnd("/"c).EndsWith("/v2/cnpj") Then
            Responder(ctx, 404, "text/plain", "not found")
            Return
        End If

        Dim parametros As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each par As String In ctx.Request.Url.Query.TrimStart("?"c).Split("&"c)
            If par = "" Then Continue For
            Dim partes As String() = par.Split(New Char() {"="c}, 2)
            parametros(Uri.UnescapeDataString(partes(0))) = If(partes.Length > 1, Uri.UnescapeDataString(partes(1).Replace("+", " ")), "")
        Next

        Dim cnpj As String = New String(If(parametros.ContainsKey("cnpj"), parametros("cnpj"), "").Where(AddressOf Char.IsDigit).ToArray())
        Dim empresas As JObject = JObject.Parse(File.ReadAllText(arquivoDados))
        Dim resposta As New JObject()
        If empresas.ContainsKey(cnpj) Then
            resposta("status") = True
            resposta("return") = "OK"
            resposta("result") = empresas(cnpj)
        Else
            resposta("status") = False
            resposta("return") = "NOK"
            resposta("message") = If(cnpj.Length = 14, "CNPJ não encontrado.", "CNPJ inválido.")
        End If
        Program.Log("cnpj", "cnpj=" & cnpj & " -> " & resposta("return").ToString())

        If parametros.ContainsKey("xml") Then
            Responder(ctx, 200, "application/xml; charset=utf-8", ParaXml(resposta))
        Else
            Responder(ctx, 200, "application/json; charset=utf-8", resposta.ToString(Newtonsoft.Json.Formatting.None))
        End If
    End Sub

    Private Function ParaXml(resposta As JObject) As String
        Dim sb As New StringBuilder()
        Using w As XmlWriter = XmlWriter.Create(sb, New XmlWriterSettings With {.Encoding = Encoding.UTF8})
            w.WriteStartDocument()
            w.WriteStartElement("xml")
            EscreverFilhos(w, resposta)
            w.WriteEndElement()
        End Using
        Return sb.ToString().Replace("encoding=""utf-16""", "encoding=""UTF-8""")
    End Function

    Private Sub EscreverFilhos(w As XmlWriter, token As JToken)
        Select Case token.Type
            Case JTokenType.Object
                For Each p As JProperty In CType(token, JObject).Properties()
                    w.WriteStartElement(p.Name)
                    EscreverFilhos(w, p.Value)
                    w.WriteEndElement()
                Next
            Case JTokenType.Array
                Dim i As Integer = 0
                For Each item As JToken In CType(token, JArray)
                    w.WriteStartElement("registro_" & i)
                    EscreverFilhos(w, item)
                    w.WriteEndElement()
                    i += 1
                Next
            Case JTokenType.Boolean
                w.WriteString(If(CBool(token), "true", "false"))
            Case JTokenType.Null
            Case Else
                w.WriteString(token.ToString())
        End Select
    End Sub
End Module
