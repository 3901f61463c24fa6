' Stand-in for the Millennium ERP product API that frmAtualizaProdutoMillennium posts to:
'   POST /api/millenium_eco/produtos/atualiza   body {"PRODUTOS":[{...}]}   (application/json)
' The real server asks for NTLM; this one lets every request in. Each body it receives is stored
' as it came, one file per request (<time>-<n>.json) in the folder, and answered with 200 and a
' short JSON status.
Module MillenniumApi
    Private pasta As String

    Public Sub Start(porta As Integer, pastaCorpos As String)
        pasta = pastaCorpos
        Directory.CreateDirectory(pasta)
        ServirHttp("millennium", porta, AddressOf Atender)
    End Sub

    Private Sub Atender(ctx As HttpListenerContext)
        If ctx.Request.HttpMethod <> "POST" OrElse Not ctx.Request.Url.AbsolutePath.TrimEnd("/"c).EndsWith("/produtos/atualiza") Then
            Responder(ctx, 404, "text/plain", "not found")
            Return
        End If

        Dim nome As String = NomeUnico(".json")
        GravarArquivo(pasta, nome, LerCorpo(ctx))
        Program.Log("millennium", "stored " & nome)
        Responder(ctx, 200, "application/json; charset=utf-8", "{""status"":""OK"",""arquivo"":""" & nome & """}")
    End Sub
End Module
