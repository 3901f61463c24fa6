' Stand-in for the mail server of cfg_email_envio (GalrovioMod.enviarEmail): an SMTP sink that speaks
' what System.Net.Mail.SmtpClient sends in plain text (EHLO/HELO, AUTH LOGIN or PLAIN with any
' user and password, MAIL, RCPT, DATA, RSET, NOOP, QUIT), plus STARTTLS with the certificate of the
' .pfx file given to Start (start.sh makes it and has the machine trust it), for sends with
' EnableSsl = True (enviarEmail's ssl argument, enviarEmail2). Without that file STARTTLS is refused.
' Each message is written, as received, to its own <time>-<n>.eml file in the folder, after
' X-Stub-Mail-From, X-Stub-Rcpt-To (one per recipient) and X-Stub-Auth-User header lines.
Imports System.Net.Security
Imports System.Security.Authentication
Imports System.Security.Cryptography.X509Certificates

Module SmtpSink
    Private pasta As String
    Private certificado As X509Certificate2
    Private ReadOnly latin1 As Encoding = Encoding.GetEncoding(28591)

    Public Sub Start(porta As Integer, pastaMensagens As String, arquivoPfx As String)
        pasta = pastaMensagens
        If File.Exists(arquivoPfx) Then certificado = New X509Certificate2(arquivoPfx)
        Directory.CreateDirectory(pasta)
        Dim listener As New TcpListener(IPAddress.Loopback, porta)
        listener.Start()
        Dim t As New Thread(Sub()
                                Do
                                    Dim cliente As TcpClient = listener.AcceptTcpClient()
                                    Dim sessao As New Thread(Sub() Atender(cliente))
                                    sessao.IsBackground = True
                                    sessao.Start()
                                Loop
                            End Sub)
        t.IsBackground = True
        t.Start()
        Program.Log("smtp", "listening on 127.0.0.1:" & porta & If(certificado Is Nothing, " (no STARTTLS: " & arquivoPfx & " missing)", " (STARTTLS)"))
    End Sub

    Private Sub Atender(cliente As TcpClient)
        Try
            Using cliente
                Dim rede As Stream = cliente.GetStream()
                Dim leitor As New StreamReader(rede, latin1)
                Dim escritor As New StreamWriter(rede, latin1) With {.NewLine = vbCrLf, .AutoFlush = True}
                Dim de As String = ""
                Dim para As New List(Of String)
                Dim usuario As String = ""

                escritor.WriteLine("220 127.0.0.1 SIM Galrovio SMTP sink")
                Do
                    Dim linha As String = leitor.ReadLine()
                    If linha Is Nothing Then Exit Do
                    Dim verbo As String = linha.Split(" "c)(0).ToUpperInvariant()
                    Dim arg As String = If(linha.Length > verbo.Length, linha.Substring(verbo.Length).Trim(), "")

                    Select Case verbo
                        Case "EHLO"
                            escritor.WriteLine("250-127.0.0.1")
                            If certificado IsNot Nothing AndAlso TypeOf rede IsNot SslStream Then escritor.WriteLine("250-STARTTLS")
                            escritor.WriteLine("250-AUTH LOGIN PLAIN")
                            escritor.WriteLine("250-8BITMIME")
                            escritor.WriteLine("250 OK")
                        Case "HELO"
                            escritor.WriteLine("250 127.0.0.1")
                        ' Both mechanisms accept any user and any password with 235, because the
                        ' password is never checked. A real server answers 535 to wrong
                        ' credentials. Only the user name is kept, for the X-Stub-Auth-User
                        ' header.
                        Case "AUTH"
                            Dim partes As String() = arg.Split(" "c)
                            If partes(0).ToUpperInvariant() = "PLAIN" Then
                                Dim dados As String = If(partes.Length > 1, partes(1), "")
                                If dados = "" Then
                                    escritor.WriteLine("334 ")
                                    dados = leitor.ReadLine()
                                End If
                                Dim campos As String() = Encoding.UTF8.GetString(Convert.FromBase64String(dados)).Split(ChrW(0))
                                usuario = If(campos.Length > 1, campos(1), "")
                                escritor.WriteLine("235 2.7.0 Authentication successful")
                            ElseIf partes(0).ToUpperInvariant() = "LOGIN" Then
                                Dim user As String = If(partes.Length > 1, partes(1), "")
                                If user = "" Then
                                    escritor.WriteLine("334 VXNlcm5hbWU6")
                                    user = leitor.ReadLine()
                                End If
                                usuario = Encoding.UTF8.GetString(Convert.FromBase64String(user))
                                escritor.WriteLine("334 UGFzc3dvcmQ6")
                                leitor.ReadLine()
                                escritor.WriteLine("235 2.7.0 Authentication successful")
                            Else
                                escritor.WriteLine("504 5.5.4 Unrecognized authentication type")
                            End If
                        ' MAIL, RCPT and DATA are taken in any order, without EHLO or AUTH, and
                        ' DATA is accepted even with no recipients. SMTP servers refuse such
                        ' sequences with 503, or with 554 for DATA without a valid recipient.
                        Case "MAIL"
                            de = Endereco(arg)
                            para.Clear()
                            escritor.WriteLine("250 2.1.0 OK")
                        Case "RCPT"
                            para.Add(Endereco(arg))
                            escritor.WriteLine("250 2.1.5 OK")
                        Case "DATA"
                            escritor.WriteLine("354 End data with <CR><LF>.<CR><LF>")
                            Dim msg As New StringBuilder()
                            msg.Append("X-Stub-Mail-From: " & de & vbCrLf)
                            For Each p As String In para
                                msg.Append("X-Stub-Rcpt-To: " & p & vbCrLf)
                            Next
                            msg.Append("X-Stub-Auth-User: " & usuario & vbCrLf)
                            Do
                                Dim l As String = leitor.ReadLine()
                                If l Is Nothing OrElse l = "." Then Exit Do
                                If l.StartsWith("..") Then l = l.Substring(1)
                                msg.Append(l & vbCrLf)
                            Loop
                            Dim nome As String = NomeUnico(".eml")
                            GravarArquivo(pasta, nome, latin1.GetBytes(msg.ToString()))
                            Program.Log("smtp", "from=" & de & " to=" & String.Join(",", para) & " stored " & nome)
                            escritor.WriteLine("250 2.0.0 OK queued as " & nome)
                            para.Clear()
                        Case "RSET"
                            de = ""
                            para.Clear()
                            escritor.WriteLine("250 2.0.0 OK")
                        Case "NOOP"
                            escritor.WriteLine("250 2.0.0 OK")
                        Case "VRFY"
                            escritor.WriteLine("252 2.0.0 Cannot verify")
                        Case "STARTTLS"
                            If certificado Is Nothing OrElse TypeOf rede Is SslStream Then
                                escritor.WriteLine("454 4.7.0 TLS not available")
                            Else
                                escritor.WriteLine("220 2.0.0 Ready to start TLS")
                                Dim tls As New SslStream(rede, False)
                                tls.AuthenticateAsServer(certificado, False, SslProtocols.Tls Or SslProtocols.Tls11 Or SslProtocols.Tls12, False)
                                rede = tls
                                leitor = New StreamReader(rede, latin1)
                                escritor = New StreamWriter(rede, latin1) With {.NewLine = vbCrLf, .AutoFlush = True}
                                de = ""
                                para.Clear()
                                usuario = ""
                            End If
                        Case "QUIT"
                            escritor.WriteLine("221 2.0.0 Bye")
                            Exit Do
                        Case Else
                            escritor.WriteLine("502 5.5.2 Command not recognized")
                    End Select
                Loop
            End Using
        Catch ex As Exception
            Program.Log("smtp", "session error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>"FROM:&lt;a@b&gt; SIZE=10" gives "a@b".</summary>
    Private Function Endereco(arg As String) As String
        Dim i As Integer = arg.IndexOf("<"c)
        Dim f As Integer = arg.IndexOf(">"c)
        If i >= 0 AndAlso f > i Then Return arg.Substring(i + 1, f - i - 1)
        Return arg.Substring(arg.IndexOf(":"c) + 1).Trim()
    End Function
End Module
