' Stand-in servers for the outside services SIM Galrovio calls, all on 127.0.0.1 in one process:
' the SIM Master integration SOAP service, the CNPJ lookup API, the Millennium product API, the
' closings' note server, an SMTP sink and an FTP server. The ports are the ones src/App.config
' names. Run `mono StubServer.exe`; it serves until killed. What the stand-ins receive is kept
' under STUB_DIR (default /tmp/simgalrovio-stubs); each part's place there can be moved with its
' own variable below.
Module Program
    Public Const SimMasterPort As Integer = 18081
    Public Const CnpjApiPort As Integer = 18082
    Public Const MillenniumPort As Integer = 18083
    Public Const NotasPort As Integer = 18084
    Public Const SmtpPort As Integer = 18025
    Public Const FtpPort As Integer = 18021

    Private ReadOnly saida As New Object

    Sub Main()
        Dim dir As String = Setting("STUB_DIR", "/tmp/simgalrovio-stubs")

        SimMasterService.Start(SimMasterPort, Setting("STUB_SIMMASTER_LOG", Path.Combine(dir, "simmaster.log")))
        CnpjApi.Start(CnpjApiPort, Setting("STUB_CNPJ_FILE", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "cnpj.json")))
        MillenniumApi.Start(MillenniumPort, Setting("STUB_MILLENNIUM_DIR", Path.Combine(dir, "millennium")))
        NotasApi.Start(NotasPort, Setting("STUB_NOTAS_DIR", Path.Combine(dir, "notas")))
        SmtpSink.Start(SmtpPort, Setting("STUB_MAIL_DIR", Path.Combine(dir, "mail")), Setting("STUB_SMTP_PFX", Path.Combine(dir, "tls", "smtp.pfx")))
        FtpServer.Start(FtpPort, Setting("STUB_FTP_ROOT", Path.Combine(dir, "ftp")),
                        Setting("STUB_FTP_USER", "galrovio"), Setting("STUB_FTP_PASS", "galrovio"))

        Log("stub", "ready")
        Thread.Sleep(Timeout.Infinite)
    End Sub

    Private Function Setting(nome As String, padrao As String) As String
        Dim valor As String = Environment.GetEnvironmentVariable(nome)
        Return If(String.IsNullOrEmpty(valor), padrao, valor)
    End Function

    Public Sub Log(parte As String, texto As String)
        SyncLock saida
            Console.WriteLine(Now.ToString("HH:mm:ss.fff") & " [" & parte & "] " & texto)
        End SyncLock
    End Sub

    ''' <summary>Writes the file under a temporary name first, so a reader never sees it half written.</summary>
    Public Sub GravarArquivo(pasta As String, nome As String, conteudo As Byte())
        Directory.CreateDirectory(pasta)
        Dim temp As String = Path.Combine(pasta, "." & nome & ".tmp")
        File.WriteAllBytes(temp, conteudo)
        File.Move(temp, Path.Combine(pasta, nome))
    End Sub

    Private contador As Integer

    ''' <summary>A unique, time-ordered file name: 20240131-235959-123-0001.ext</summary>
    Public Function NomeUnico(extensao As String) As String
        Return Now.ToString("yyyyMMdd-HHmmss-fff") & "-" & Interlocked.Increment(contador).ToString("0000") & extensao
    End Function

    ''' <summary>Starts an HttpListener on 127.0.0.1:port and hands every request to atender on its own thread.</summary>
    Public Sub ServirHttp(parte As String, porta As Integer, atender As Action(Of HttpListenerContext))
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & porta & "/")
        listener.Start()
        Dim t As New Thread(Sub()
                                Do
                                    Dim ctx As HttpListenerContext = listener.GetContext()
                                    ThreadPool.QueueUserWorkItem(Sub()
                                                                     Try
                                                                         atender(ctx)
                                                                     Catch ex As Exception
                                                                         Log(parte, "error: " & ex.Message)
                                                                         Try
                                                                             ctx.Response.StatusCode = 500
                                                                             ctx.Response.Close()
                                                                         Catch
                                                                         End Try
                                                                     End Try
                                                                 End Sub)
                                Loop
                            End Sub)
        t.IsBackground = True
        t.Start()
        Log(parte, "listening on 127.0.0.1:" & porta)
    End Sub

    Public Sub Responder(ctx As HttpListenerContext, status As Integer, contentType As String, corpo As String)
        Dim bytes As Byte() = New UTF8Encoding(False).GetBytes(corpo)
        ctx.Response.StatusCode = status
        ctx.Response.ContentType = contentType
        ctx.Response.ContentLength64 = bytes.Length
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
        ctx.Response.Close()
    End Sub

    Public Function LerCorpo(ctx As HttpListenerContext) As Byte()
        Using ms As New MemoryStream()
            ctx.Request.InputStream.CopyTo(ms)
            Return ms.ToArray()
        End Using
    End Function
End Module
