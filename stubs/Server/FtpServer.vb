' Stand-in for the company FTP server that frmAnexosCliente (client attachments, through
' FtpWebRequest and My.Computer.Network.UploadFile/DownloadFile) and frmCadastrarProduto (product
' photos) use. Passive mode only (PASV/EPSV), binary and ASCII transfers alike. Commands: USER,
' PASS, SYST, FEAT, OPTS, PWD, CWD, CDUP, TYPE, MODE, STRU, NOOP, PASV, EPSV, NLST, LIST, RETR,
' STOR, APPE, DELE, MKD, RMD, SIZE, MDTM, QUIT. Login: the configured user and password. The
' FTP root is a folder; the two folders the callers write to, anexos_clientes and galrovio, are
' created at start.
Module FtpServer
    Private raiz As String
    Private usuarioConf As String
    Private senhaConf As String

    Public Sub Start(porta As Integer, pastaRaiz As String, usuario As String, senha As String)
        raiz = Path.GetFullPath(pastaRaiz)
        usuarioConf = usuario
        senhaConf = senha
        Directory.CreateDirectory(Path.Combine(raiz, "anexos_clientes"))
        Directory.CreateDirectory(Path.Combine(raiz, "galrovio"))
        Dim listener As New TcpListener(IPAddress.Loopback, porta)
        listener.Start()
        Dim t As New Thread(Sub()
                                Do
                                    Dim cliente As TcpClient = listener.AcceptTcpClient()
                                    Dim sessao As New Thread(Sub() Call New Sessao(cliente).Atender())
                                    sessao.IsBackground = True
                                    sessao.Start()
                                Loop
                            End Sub)
        t.IsBackground = True
        t.Start()
        Program.Log("ftp", "listening on 127.0.0.1:" & porta & ", root " & raiz)
    End Sub

    Private Class Sessao
        Private ReadOnly cliente As TcpClient
        Private leitor As StreamReader
        Private escritor As StreamWriter
        Private usuario As String = ""
        Private logado As Boolean
        Private atual As String = "/"
        Private passivo As TcpListener

        Public Sub New(c As TcpClient)
            cliente = c
        End Sub

        Public Sub Atender()
            Try
                Using cliente
                    Dim rede As NetworkStream = cliente.GetStream()
                    leitor = New StreamReader(rede, New UTF8Encoding(False))
                    escritor = New StreamWriter(rede, New UTF8Encoding(False)) With {.NewLine = vbCrLf, .AutoFlush = True}
                    Responder("220 SIM Galrovio FTP stand-in")
                    Do
                        Dim linha As String = leitor.ReadLine()
                        If linha Is Nothing Then Exit Do
                        Dim espaco As Integer = linha.IndexOf(" "c)
                        Dim verbo As String = If(espaco < 0, linha, linha.Substring(0, espaco)).ToUpperInvariant()
                        Dim arg As String = If(espaco < 0, "", linha.Substring(espaco + 1))
                        Program.Log("ftp", "> " & If(verbo = "PASS", "PASS ***", linha))
                        If Not Executar(verbo, arg) Then Exit Do
                    Loop
                End Using
            Catch ex As Exception
                Program.Log("ftp", "session error: " & ex.Message)
            Finally
                If passivo IsNot Nothing Then passivo.Stop()
            End Try
        End Sub

        Private Sub Responder(texto As String)
            escritor.WriteLine(texto)
        End Sub

        ''' <summary>Runs one command; False ends the session.</summary>
        Private Function Executar(verbo As String, arg As String) As Boolean
            If Not logado AndAlso Not {"USER", "PASS", "QUIT", "SYST", "FEAT", "OPTS", "NOOP"}.Contains(verbo) Then
                Responder("530 Please login with USER and PASS.")
                Return True
            End If

            Select Case verbo
                Case "USER"
                    usuario = arg
                    logado = False
                    Responder("331 Please specify the password.")
                Case "PASS"
                    logado = usuario = usuarioConf AndAlso arg = senhaConf
                    Responder(If(logado, "230 Login successful.", "530 Login incorrect."))
                Case "SYST"
                    Responder("215 UNIX Type: L8")
                Case "FEAT"
                    Responder("211-Features:")
                    Responder(" EPSV")
                    Responder(" PASV")
                    Responder(" SIZE")
                    Responder(" MDTM")
                    Responder(" UTF8")
                    Responder("211 End")
                Case "OPTS"
                    Responder("200 Always in UTF8 mode.")
                Case "NOOP"
                    Responder("200 NOOP ok.")
                Case "PWD", "XPWD"
                    Responder("257 """ & atual & """ is the current directory")
                Case "CWD", "CDUP"
                    Dim destino As String = Virtual(If(verbo = "CDUP", "..", arg))
                    If Directory.Exists(Real(destino)) Then
                        atual = destino
                        Responder("250 Directory successfully changed.")
                    Else
                        Responder("550 Failed to change directory.")
                    End If
                Case "TYPE"
                    ' Any type argument gets 200 and nothing is converted, so every transfer goes
                    ' byte for byte. Under FTP's ASCII type (TYPE A) line endings travel as CRLF,
                    ' but here text files keep whatever line endings they have on disk.
                    Responder("200 Type set to " & arg & ".")
                ' Any mode or structure argument gets 200, though data always moves as a plain
                ' stream of one file. FTP servers answer 504 to a parameter they do not implement,
                ' such as block mode.
                Case "MODE", "STRU"
                    Responder("200 OK.")
                Case "PASV", "EPSV"
                    If passivo IsNot Nothing Then passivo.Stop()
                    passivo = New TcpListener(IPAddress.Loopback, 0)
                    passivo.Start()
                    Dim porta As Integer = CType(passivo.LocalEndpoint, IPEndPoint).Port
                    If verbo = "PASV" Then
                        Responder("227 Entering Passive Mode (127,0,0,1," & (porta \ 256) & "," & (porta Mod 256) & ").")
                    Else
                        Responder("229 Entering Extended Passive Mode (|||" & porta & "|)")
                    End If
                ' Active mode is refused, although FTP counts PORT among the commands every server
                ' must take. An FtpWebRequest with UsePassive set to False therefore fails here.
                Case "PORT", "EPRT"
                    Responder("502 Active mode not supported; use PASV.")
                Case "NLST", "LIST"
                    Dim alvo As String = Real(Virtual(If(arg.StartsWith("-"), "", arg)))
                    If Not Directory.Exists(alvo) Then
                        Responder("550 Failed to open directory.")
                    Else
                        Dim texto As New StringBuilder()
                        For Each item As String In Directory.GetFileSystemEntries(alvo).OrderBy(Function(x) x, StringComparer.Ordinal)
                            texto.Append(If(verbo = "NLST", Path.GetFileName(item), LinhaLista(item)) & vbCrLf)
                        Next
                        Transferir(Sub(s)
                                       Dim b As Byte() = Encoding.UTF8.GetBytes(texto.ToString())
                                       s.Write(b, 0, b.Length)
                                   End Sub)
                    End If
                Case "RETR"
                    Dim arquivo As String = Real(Virtual(arg))
                    If Not File.Exists(arquivo) Then
                        Responder("550 Failed to open file.")
                    Else
                        Transferir(Sub(s)
                                       Using f As FileStream = File.OpenRead(arquivo)
                                           f.CopyTo(s)
                                       End Using
                                   End Sub)
                    End If
                Case "STOR", "APPE"
                    Dim arquivo As String = Real(Virtual(arg))
                    If arg = "" OrElse Not Directory.Exists(Path.GetDirectoryName(arquivo)) Then
                        Responder("553 Could not create file.")
                    Else
                        Transferir(Sub(s)
                                       Using f As New FileStream(arquivo, If(verbo = "STOR", FileMode.Create, FileMode.Append))
                                           s.CopyTo(f)
                                       End Using
                                   End Sub)
                    End If
                Case "DELE"
                    Dim arquivo As String = Real(Virtual(arg))
                    If File.Exists(arquivo) Then
                        File.Delete(arquivo)
                        Responder("250 Delete operation successful.")
                    Else
                        Responder("550 Delete operation failed.")
                    End If
                Case "MKD", "XMKD"
                    Dim pasta As String = Real(Virtual(arg))
                    If arg = "" OrElse Directory.Exists(pasta) OrElse File.Exists(pasta) OrElse Not Directory.Exists(Path.GetDirectoryName(pasta)) Then
                        Responder("550 Create directory operation failed.")
                    Else
                        Directory.CreateDirectory(pasta)
                        Responder("257 """ & Virtual(arg) & """ created")
                    End If
                Case "RMD", "XRMD"
                    Dim pasta As String = Real(Virtual(arg))
                    If Virtual(arg) <> "/" AndAlso Directory.Exists(pasta) AndAlso Not Directory.EnumerateFileSystemEntries(pasta).Any() Then
                        Directory.Delete(pasta)
                        Responder("250 Remove directory operation successful.")
                    Else
                        Responder("550 Remove directory operation failed.")
                    End If
                Case "SIZE"
                    Dim arquivo As String = Real(Virtual(arg))
                    Responder(If(File.Exists(arquivo), "213 " & New FileInfo(arquivo).Length, "550 Could not get file size."))
                Case "MDTM"
                    Dim arquivo As String = Real(Virtual(arg))
                    Responder(If(File.Exists(arquivo), "213 " & File.GetLastWriteTimeUtc(arquivo).ToString("yyyyMMddHHmmss"), "550 Could not get file modification time."))
                Case "QUIT"
                    Responder("221 Goodbye.")
                    Return False
                Case Else
                    Responder("502 Command not implemented.")
            End Select
            Return True
        End Function

        ''' <summary>Answers 150, moves the data over the passive connection, closes it and answers 226.</summary>
        Private Sub Transferir(acao As Action(Of Stream))
            If passivo Is Nothing Then
                Responder("425 Use PASV first.")
                Return
            End If
            Responder("150 Opening data connection.")
            Dim espera As DateTime = Now.AddSeconds(15)
            While Not passivo.Pending() AndAlso Now < espera
                Thread.Sleep(10)
            End While
            If Not passivo.Pending() Then
                passivo.Stop()
                passivo = Nothing
                Responder("425 Can't open data connection.")
                Return
            End If
            Using dados As TcpClient = passivo.AcceptTcpClient()
                passivo.Stop()
                passivo = Nothing
                Using s As NetworkStream = dados.GetStream()
                    acao(s)
                End Using
            End Using
            Responder("226 Transfer complete.")
        End Sub

        ''' <summary>The path the client names, made absolute from the current directory, with . and .. resolved (never above /).</summary>
        Private Function Virtual(arg As String) As String
            Dim caminho As String = If(arg.StartsWith("/"), arg, atual.TrimEnd("/"c) & "/" & arg)
            Dim partes As New List(Of String)
            For Each p As String In caminho.Split("/"c)
                If p = "" OrElse p = "." Then Continue For
                If p = ".." Then
                    If partes.Count > 0 Then partes.RemoveAt(partes.Count - 1)
                Else
                    partes.Add(p)
                End If
            Next
            Return "/" & String.Join("/", partes)
        End Function

        Private Function Real(virtualPath As String) As String
            Return Path.Combine(raiz, virtualPath.TrimStart("/"c))
        End Function

        Private Function LinhaLista(item As String) As String
            Dim ehPasta As Boolean = Directory.Exists(item)
            Dim tamanho As Long = If(ehPasta, 4096, New FileInfo(item).Length)
            Dim data As DateTime = If(ehPasta, Directory.GetLastWriteTime(item), File.GetLastWriteTime(item))
            ' The date column always shows month, day and time, in local time. Unix ls shows the
            ' year instead of the time for entries older than about six months, so a listing
            ' parser never sees a year here.
            Return If(ehPasta, "drwxr-xr-x", "-rw-r--r--") & " 1 ftp ftp " & tamanho.ToString().PadLeft(12) & " " &
                   data.ToString("MMM dd HH:mm", Globalization.CultureInfo.InvariantCulture) & " " & Path.GetFileName(item)
        End Function
    End Class
End Module
