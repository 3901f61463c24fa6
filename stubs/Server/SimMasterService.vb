' Stand-in for the SIM Master integration SOAP service (contract SimMasterIntegration.Integration,
' namespace http://webservice.master.sim.galrovio.com/), which the program reaches through its
' generated WCF proxy (BasicHttpBinding, SOAP 1.1). It answers the three operations the screens
' call: revalidateOrder, revalidateInvoice and revalidateInvoiceAndOrdersFromCustomer (their Async
' forms are the same calls on the wire). Each such call appends one line to the log file:
' operation TAB token TAB id (integrationId, or customerCpfCnpj for the customer operation).
' What the real service does with them is not known here, so nothing else happens. Any other
' operation gets a SOAP fault.
' Mono's WCF (6.8) does not pair the proxy's Task-based XAsync members with their operation: it
' sends the same request but with the parts qualified by the service namespace, and then reads
' the reply through a wrapper named XAsyncResponse. A request with qualified parts is therefore
' answered with that wrapper, so the Async buttons complete under Mono (the call returns Nothing).
Module SimMasterService
    Private Const SoapEnv As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private Const Ns As String = "http://webservice.master.sim.galrovio.com/"
    Private ReadOnly operacoes As String() = {"revalidateOrder", "revalidateInvoice", "revalidateInvoiceAndOrdersFromCustomer"}
    Private ReadOnly travaLog As New Object
    Private arquivoLog As String

    Public Sub Start(porta As Integer, logPath As String)
        arquivoLog = logPath
        Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(logPath)))
        ServirHttp("simmaster", porta, AddressOf Atender)
    End Sub

    Private Sub Atender(ctx As HttpListenerContext)
        If ctx.Request.HttpMethod <> "POST" Then
            Responder(ctx, 405, "text/plain", "SOAP endpoint: POST only")
            Return
        End If

        Dim envelope As XDocument = XDocument.Parse(Encoding.UTF8.GetString(LerCorpo(ctx)))
        Dim corpo As XElement = envelope.Root.Element(XName.Get("Body", SoapEnv))
        Dim chamada As XElement = If(corpo Is Nothing, Nothing, corpo.Elements().FirstOrDefault())
        Dim operacao As String = If(chamada Is Nothing, "", chamada.Name.LocalName)

        If chamada Is Nothing OrElse chamada.Name.NamespaceName <> Ns OrElse Not operacoes.Contains(operacao) Then
            Program.Log("simmaster", "unsupported operation '" & operacao & "'")
            Responder(ctx, 500, "text/xml; charset=utf-8", Falha("Operation not supported by the stand-in: " & operacao))
            Return
        End If

        Dim token As String = Filho(chamada, "token")
        Dim id As String = If(operacao = "revalidateInvoiceAndOrdersFromCustomer", Filho(chamada, "customerCpfCnpj"), Filho(chamada, "integrationId"))
        SyncLock travaLog
            File.AppendAllText(arquivoLog, operacao & vbTab & token & vbTab & id & vbLf)
        End SyncLock
        Program.Log("simmaster", operacao & " token=" & token & " id=" & id)

        Dim formaAsync As Boolean = chamada.Elements().Any(Function(x) x.Name.NamespaceName = Ns)
        Responder(ctx, 200, "text/xml; charset=utf-8",
                  "<?xml version=""1.0"" encoding=""UTF-8""?><S:Envelope xmlns:S=""" & SoapEnv & """><S:Body>" &
                  "<ns2:" & operacao & If(formaAsync, "AsyncResponse", "Response") & " xmlns:ns2=""" & Ns & """/></S:Body></S:Envelope>")
    End Sub

    ''' <summary>The parts are unqualified elements (XmlElement Form:=Unqualified in the proxy).</summary>
    Private Function Filho(chamada As XElement, nome As String) As String
        Dim e As XElement = chamada.Elements().FirstOrDefault(Function(x) x.Name.LocalName = nome)
        Return If(e Is Nothing, "", e.Value)
    End Function

    Private Function Falha(mensagem As String) As String
        Return "<?xml version=""1.0"" encoding=""UTF-8""?><S:Envelope xmlns:S=""" & SoapEnv & """><S:Body><S:Fault>" &
               "<faultcode>S:Client</faultcode><faultstring>" & Security.SecurityElement.Escape(mensagem) & "</faultstring>" &
               "</S:Fault></S:Body></S:Envelope>"
    End Function
End Module
