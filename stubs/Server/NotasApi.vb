' Stand-in for the server that issues the closings' service notes (NFS-e) with their receivables in
' the financial ERP, which EmissaoNotas.emitirNota posts to (setting UrlApiNotas):
'   POST /api/notas   body {"nota":{...entidadeNotaJson},"titulo":{...EntidadeTituloReceber}}   (application/json)
' The real server is not known. Each body it receives gets the next note number and is stored as it
' came in <number>.json in the folder; the answer is 200 and {"numero":"<number>"}. The count goes
' on from the highest number already stored there.
Module NotasApi
    Private pasta As String
    Private ultimo As Integer

    Public Sub Start(porta As Integer, pastaNotas As String)
        pasta = pastaNotas
        Directory.CreateDirectory(pasta)
        ultimo = Directory.GetFiles(pasta, "*.json").Select(Function(f) CInt(Val(Path.GetFileNameWithoutExtension(f)))).DefaultIfEmpty(0).Max()
        ServirHttp("notas", porta, AddressOf Atender)
    End Sub

    Private Sub Atender(ctx As HttpListenerContext)
        If ctx.Request.HttpMethod <> "POST" OrElse Not ctx.Request.Url.AbsolutePath.TrimEnd("/"c).EndsWith("/api/notas") Then
            Responder(ctx, 404, "text/plain", "not found")
            Return
        End If

        Dim numero As Integer = Interlocked.Increment(ultimo)
        GravarArquivo(pasta, numero & ".json", LerCorpo(ctx))
        Program.Log("notas", "stored " & numero & ".json")
        Responder(ctx, 200, "application/json; charset=utf-8", "{""numero"":""" & numero & """}")
    End Sub
End Module
