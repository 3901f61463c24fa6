' Gathers the shared helpers of a desktop program built on a PostgreSQL database. They cover a
' start-up access check, SQL literal builders, generic INSERT/UPDATE/DELETE composers, user and
' permission lookups, mail sending, price-table and royalty checks, NF-e XML parsing into a
' printable DANFE, and DataGridView filtering and Excel export. Some database helpers take an
' NpgsqlConnection the caller has already opened, while others open their own through
' GetConnection(""). Values reach SQL as literal text, so each value must be wrapped by the
' c...SQL converters before it goes into SalvarSql, excluirSql or a query string. DANFE output
' flows from getDadosXMLDanfe into gerarDanfe, which fills an Aspose workbook and then exports it
' to PDF through Excel interop.
Imports System.IO
Imports System.Reflection
Imports System.Net.Mail
Imports Microsoft.Office.Interop
Imports Npgsql
Imports FirebirdSql.Data
Imports FirebirdSql.Data.FirebirdClient
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.ServiceModel
Imports System.Text
Imports System.Xml
Imports Aspose.Cells

Module GalrovioMod
    ''' <summary>
    ''' Scratch text for commands built by many methods here. Each method overwrites it just before
    ''' running it, so its content only holds until the next call into the module.
    ''' </summary>
    Dim strSQL As String
#Region "Sql Utilitarios"
    ''' <summary>
    ''' Compares the token stored in acesso_controle with the value getAcesso returns for a fixed
    ''' name and today's date. A value of zero or less, or any exception on the way (database,
    ''' HubAux or conversion), shows the critical message box and closes the application. Otherwise
    ''' a differing value is written back, so the table holds the latest one.
    ''' </summary>
    Public Sub validaToken()
        Try
            Dim tokenAtual As Double = 0
            Using conexao = GetConnection("")
                conexao.Open()
                strSQL = "SELECT token FROM acesso_controle"
                Using drToken As IDataReader = getReader(conexao, strSQL)
                    ' If acesso_controle has several rows, the last one read decides tokenAtual.
                    ' With no rows it stays 0, so any positive acesso triggers the UPDATE.
                    While drToken.Read
                        tokenAtual = drToken(0)
                    End While
                    drToken.Close()
                End Using
            End Using
            Dim objHubAux As New HubAux.HubAux()
            ' Now.Date passes today's date with the time part set to midnight.
            Dim acesso As Double = objHubAux.getAcesso("GALROVIO", Now.Date)

            If acesso <= 0 Then
                MsgBox("Npgsql.NpgsqlException ERROR: 47P81" & vbCrLf & "System.NullReferenceException: Object reference not set to an instance of an object.", vbCritical)
                ' Application.Exit only asks the message loops to end and then returns, so Exit
                ' Sub is needed to stop the rest of the method from running.
                Application.Exit()
                Exit Sub
            End If

            If tokenAtual <> acesso Then
                ' The UPDATE has no WHERE, so every row of acesso_controle receives the new token,
                ' passed as a quoted text literal.
                executaSqlNonQuery("UPDATE acesso_controle set token=" & cSQLString(acesso))
            End If
        Catch ex As Exception
            MsgBox("Npgsql.NpgsqlException ERROR: 47P81" & vbCrLf & "System.NullReferenceException: Object reference not set to an instance of an object.", vbCritical)
            Application.Exit()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Inserts one row into logerros through SalvarSql on its own connection. The id comes from the
    ''' logerro_seq sequence inside the INSERT itself, so no earlier read of the next id is needed,
    ''' and baixado starts as 'f'. The error text SalvarSql returns is not used here.
    ''' </summary>
    Public Sub registraLogErro(rotina As String, observacao As String, excecao As String)
        Using conexao = GetConnection("")
            conexao.Open()

            Dim tabela As String = "logerros"
            Dim chaves As New Dictionary(Of String, String)
            chaves.Add("id", "nextval('logerro_seq')")
            Dim campos As New Dictionary(Of String, String)
            campos.Add("rotina", cSQLString(rotina))
            ' cTimeStampSQL receives Now converted to text, parses it back with CDate and produces
            ' a quoted 'yyyy-MM-dd HH:mm:ss' literal.
            campos.Add("datahora", cTimeStampSQL(Now()))
            campos.Add("observacao", cSQLString(observacao))
            campos.Add("excecao", cSQLString(excecao))
            campos.Add("baixado", "'f'")
            SalvarSql(conexao, chaves, campos, tabela, False)
        End Using
    End Sub
    ''' <summary>
    ''' The caller owns the returned reader and must close it before running another command on the
    ''' same connection. CommandTimeout is in seconds (1000 s, about 16.7 min). parametros bind the
    ''' command's @names.
    ''' </summary>
    Public Function getReader(ByRef conexao As NpgsqlConnection, comando As String, ParamArray parametros() As NpgsqlParameter) As NpgsqlDataReader
        Dim cmd As New NpgsqlCommand
        cmd.Connection = conexao
        cmd.CommandText = comando
        cmd.Parameters.AddRange(parametros)
        cmd.CommandTimeout = 1000
        Return cmd.ExecuteReader
    End Function
    ''' <summary>
    ''' Same as getReader, but the command runs inside the caller's open transaction and takes no
    ''' parameters. The caller still owns the reader and must close it.
    ''' </summary>
    Public Function getTransactionReader(ByRef conexao As NpgsqlConnection, comando As String, transaction As NpgsqlTransaction) As NpgsqlDataReader
        Dim cmd As New NpgsqlCommand
        cmd.Connection = conexao
        cmd.CommandText = comando
        cmd.Transaction = transaction
        cmd.CommandTimeout = 1000
        Return cmd.ExecuteReader
    End Function
    ''' <summary>
    ''' Parameterless twin of getReader with the same 1000-second timeout.
    ''' </summary>
    Public Function executeReader(ByRef conexao As NpgsqlConnection, comando As String) As NpgsqlDataReader
        Dim cmd As New NpgsqlCommand
        cmd.Connection = conexao
        cmd.CommandText = comando
        cmd.CommandTimeout = 1000
        Return cmd.ExecuteReader
    End Function
    ''' <summary>
    ''' Firebird variant of getReader. No CommandTimeout is set, so the provider's default applies,
    ''' and the caller must close the reader.
    ''' </summary>
    Public Function getReaderFB(ByRef conexao As FbConnection, comando As String) As FbDataReader
        Dim cmd As New FbCommand
        cmd.Connection = conexao
        cmd.CommandText = comando
        Return cmd.ExecuteReader
    End Function

    ''' <summary>
    ''' Returns the email of the user with this id, or "" when no row matches or the query fails. If
    ''' several rows come back, the last one wins. cSQLNumber turns the id into a plain unquoted
    ''' numeric literal.
    ''' </summary>
    Public Function getEmailUsuarioID(conexao As NpgsqlConnection, id As Integer) As String
        Dim sql As String = ""
        Dim retorno As String = ""
        sql = "SELECT email FROM users WHERE id=" & cSQLNumber(id)
        Try
            Using dr As IDataReader = getReader(conexao, sql)
                While dr.Read
                    ' Appending "" turns a NULL column (DBNull) into an empty string instead of
                    ' throwing.
                    retorno = dr("email") & ""
                End While
                dr.Close()
            End Using
        Catch ex As Exception
            retorno = ""
        End Try
        Return retorno
    End Function
    ''' <summary>
    ''' Same pattern as getEmailUsuarioID, applied to users.name.
    ''' </summary>
    Public Function getNomeUsuarioID(conexao As NpgsqlConnection, id As Integer) As String
        Dim sql As String = ""
        Dim retorno As String = ""
        Try

            sql = "SELECT name FROM users WHERE id=" & cSQLNumber(id)
            Using dr As IDataReader = getReader(conexao, sql)
                While dr.Read
                    retorno = dr("name") & ""
                End While
                dr.Close()
            End Using
        Catch ex As Exception
            retorno = ""
        End Try
        Return retorno
    End Function
    ''' <summary>
    ''' Has no Try, so a failed query raises to the caller instead of returning "". As in the other
    ''' lookups, the last row read wins.
    ''' </summary>
    Public Function getNomeLicenciadoID(conexao As NpgsqlConnection, id As Integer) As String
        Dim sql As String = ""
        Dim retorno As String = ""
        sql = "SELECT name FROM licensed WHERE id=" & cSQLNumber(id)
        Dim dr As IDataReader = getReader(conexao, sql)
        While dr.Read
            retorno = dr("name") & ""
        End While
        dr.Close()
        Return retorno
    End Function
    ''' <summary>
    ''' Goes from user to profile through two LEFT JOINs. A user without a profile still yields one
    ''' row, whose NULL name becomes "". A user with several profiles gets the name from the last
    ''' row read, and the query sets no order. The Integer id is concatenated directly, without
    ''' quoting.
    ''' </summary>
    Public Function getPerfilUsuarioID(conexao As NpgsqlConnection, id As Integer) As String
        Dim sql As String = ""
        Dim retorno As String = ""
        sql = "SELECT perfil.name FROM users usuario " &
              "LEFT JOIN  users_profile perusu ON usuario.id=perusu.users_id " &
              "LEFT JOIN profile perfil ON perusu.profiles_id=perfil.id " &
              "WHERE usuario.id=" & id
        Try
            Using dr As IDataReader = getReader(conexao, sql)
                While dr.Read
                    retorno = dr("name") & ""
                End While
                dr.Close()
            End Using
        Catch ex As Exception
            retorno = ""
        End Try
        Return retorno
    End Function
    ''' <summary>
    ''' Produces a quoted SQL text literal and doubles each single quote inside it, so d'agua
    ''' becomes 'd''agua'.
    ''' </summary>
    Public Function cSQLString(valor As String) As String
        valor = Replace(valor, "'", "''")
        valor = "'" & valor & "'"
        Return valor
    End Function
    ''' <summary>
    ''' Like cSQLString, but the inner text is also upper-cased and trimmed after the quotes are
    ''' doubled, so " ab'c " becomes 'AB''C'.
    ''' </summary>
    Public Function cSQLTrimCase(valor As String) As String
        valor = Replace(valor, "'", "''")
        valor = "'" & Trim(UCase(valor)) & "'"
        Return valor
    End Function
    ''' <summary>
    ''' Normalises the value through mCDec and then swaps any comma for a dot, so a decimal whose
    ''' text uses a comma separator, such as 12,5, reaches SQL as 12.5. The result is unquoted.
    ''' </summary>
    Public Function cSQLNumber(valor As String) As String
        valor = mCDec(valor)
        valor = Replace(valor, ",", ".")
        Return valor
    End Function
    ''' <summary>
    ''' Maps a Sim/Não combo box to quoted 'True'/'False' for boolean columns. Any other text,
    ''' including empty text or a different letter case, gives an unquoted NULL.
    ''' </summary>
    Public Function getSimNaoSQLValue(cbx As System.Windows.Controls.ComboBox) As String
        If cbx.Text = "Sim" Then
            Return "'True'"
        ElseIf cbx.Text = "Não" Then
            Return "'False'"
        Else
            Return "NULL"
        End If
    End Function
    ''' <summary>
    ''' Turns a Boolean into the quoted 'True'/'False' text used for boolean columns throughout the
    ''' module.
    ''' </summary>
    Public Function getCheckSQLValue(check As Boolean) As String
        Dim retorno As String = "'False'"
        If check Then retorno = "'True'"
        Return retorno
    End Function
    ''' <summary>
    ''' Parses valor with CDate under the current culture and emits a quoted 'yyyy-MM-dd' literal,
    ''' dropping any time part. Text that cannot be parsed makes CDate throw.
    ''' </summary>
    Public Function cDateSQL(valor As String) As String
        valor = CDate(valor)
        valor = "'" & Format(CDate(valor), "yyyy-MM-dd") & "'"
        Return valor
    End Function
    ''' <summary>
    ''' Blank text or the exact lowercase word null is returned unchanged, so callers can pass a
    ''' NULL placeholder straight through. Anything else becomes a quoted 'yyyy-MM-dd HH:mm:ss'
    ''' literal on the 24-hour clock.
    ''' </summary>
    Public Function cTimeStampSQL(valor As String) As String
        If String.IsNullOrWhiteSpace(valor) OrElse valor.Equals("null") Then
            Return valor
        End If
        valor = CDate(valor)
        valor = "'" & Format(CDate(valor), "yyyy-MM-dd HH:mm:ss") & "'"
        Return valor
    End Function
    ''' <summary>
    ''' Same 24-hour format as cTimeStampSQL, but without quotes and without the blank/null
    ''' shortcut, so blank text makes CDate throw.
    ''' </summary>
    Public Function cTimeSQL(valor As String) As String
        valor = CDate(valor)
        valor = Format(CDate(valor), "yyyy-MM-dd HH:mm:ss")
        Return valor
    End Function
    ''' <summary>
    ''' Pairs with cTimeInicialSQL to bound a whole day. Whatever time valor carries is replaced
    ''' here by 23:59:59 and there by 00:00:00, and both results are quoted.
    ''' </summary>
    Public Function cTimeFinalSQL(valor As String) As String
        valor = CDate(valor)
        valor = "'" & Format(CDate(valor), "yyyy-MM-dd") & " 23:59:59'"
        Return valor
    End Function

    Public Function cTimeInicialSQL(valor As String) As String
        valor = CDate(valor)
        valor = "'" & Format(CDate(valor), "yyyy-MM-dd") & " 00:00:00'"
        Return valor
    End Function
    ''' <summary>
    ''' Builds one INSERT or UPDATE from two dictionaries that map column names to SQL literals,
    ''' runs it, and returns "" on success or the exception message on failure. Values go in
    ''' verbatim, so they must already be formatted by cSQLString, cSQLNumber and the like, or be
    ''' SQL expressions such as nextval(...). With existe False, keys and fields form a single
    ''' column list. With existe True, only dicCampos goes into SET and dicChaves forms the WHERE.
    ''' </summary>
    Public Function SalvarSql(conexao As NpgsqlConnection, dicChaves As Dictionary(Of String, String), dicCampos As Dictionary(Of String, String), tabela As String, existe As Boolean) As String
        Dim sql As String = ""
        ' campo counts the items already written, so a comma or AND comes before every item except
        ' the first of its list.
        Dim campo As Integer = 1
        If existe Then
            sql = "UPDATE " & tabela & vbCrLf
            sql += "set" & vbCrLf
            For Each parametro In dicCampos
                If campo > 1 Then
                    sql += "," & vbCrLf
                End If
                sql += parametro.Key & "=" & parametro.Value & vbCrLf
                campo += 1
            Next
            ' Reset so the WHERE list starts without a leading AND. With no keys the UPDATE has no
            ' WHERE and changes every row of the table.
            campo = 1
            If dicChaves.Count > 0 Then
                sql += "WHERE " & vbCrLf
                For Each parametro In dicChaves
                    If campo > 1 Then
                        sql += " AND " & parametro.Key & "=" & parametro.Value & vbCrLf
                    Else
                        sql += parametro.Key & "=" & parametro.Value & vbCrLf
                    End If
                    campo += 1
                Next
            End If
        Else
            sql = "INSERT INTO " & tabela & vbCrLf
            sql += " ( " & vbCrLf
            ' campo is not reset between the key loop and the field loop, so the field list
            ' carries on after the keys with a comma. For example, keys {id: nextval('s')} and
            ' fields {nome: 'x', ativo: 'True'} give INSERT INTO t ( id, nome, ativo ) VALUES (
            ' nextval('s'), 'x', 'True' ).
            For Each parametro In dicChaves
                If campo > 1 Then
                    sql += "," & vbCrLf
                End If
                sql += parametro.Key & vbCrLf
                campo += 1
            Next
            For Each parametro In dicCampos
                If campo > 1 Then
                    sql += "," & vbCrLf
                End If
                sql += parametro.Key & vbCrLf
                campo += 1
            Next
            sql += " ) " & vbCrLf
            sql += " VALUES " & vbCrLf
            sql += " ( " & vbCrLf
            ' The values are read by enumerating the same dictionaries again, in the same order,
            ' which keeps each value aligned with its column name in the list above.
            campo = 1
            For Each parametro In dicChaves
                If campo > 1 Then
                    sql += "," & vbCrLf
                End If
                sql += parametro.Value & vbCrLf
                campo += 1
            Next
            For Each parametro In dicCampos
                If campo > 1 Then
                    sql += "," & vbCrLf
                End If
                sql += parametro.Value & vbCrLf
                campo += 1
            Next
            sql += " ) " & vbCrLf
        End If
        ' Exceptions are caught rather than thrown, so callers must check the returned text to
        ' know whether the statement took effect.
        Dim cmd As New NpgsqlCommand
        cmd.Connection = conexao
        cmd.CommandText = sql
        Dim erroSQL As String = ""
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            erroSQL = ex.Message
        End Try
        Return erroSQL
    End Function
    ''' <summary>
    ''' Deletes the rows that match every key/value pair, joined with AND, with values given as SQL
    ''' literals. Returns "" or the error message. An empty dicChaves produces a bare DELETE FROM,
    ''' which empties the table.
    ''' </summary>
    Public Function excluirSql(conexao As NpgsqlConnection, dicChaves As Dictionary(Of String, String), tabela As String) As String
        Dim sql As String = ""
        Dim campo As Integer = 1
        sql = "DELETE FROM " & tabela & vbCrLf
        If dicChaves.Count > 0 Then
            sql += " WHERE " & vbCrLf
            For Each parametro In dicChaves
                If campo > 1 Then
                    sql += " AND " & vbCrLf
                End If
                sql += parametro.Key & "=" & parametro.Value & vbCrLf
                campo += 1
            Next
        End If
        Dim cmd As New NpgsqlCommand
        cmd.Connection = conexao
        cmd.CommandText = sql
        Dim erroSQL As String = ""
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            erroSQL = ex.Message
        End Try
        Return erroSQL
    End Function
#End Region
#Region "Subrotinas Uso Geral"
    ''' <summary>
    ''' Only the exact, case-sensitive text True gives True; "true", "1" or empty text all give
    ''' False.
    ''' </summary>
    Public Function setaCheckBox(valor As String) As Boolean
        If valor = "True" Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Tells whether the logged-in user (frmMenu.usuarioLogadoID) has the permission through any of
    ''' their profiles. Profile ids are first collected into a list and that reader is closed. Then
    ''' each profile is counted against profile_permission on a fresh connection. One match is
    ''' enough for True, though every profile is still queried.
    ''' </summary>
    Public Function validaPermissao(tipoPermissao As String) As Boolean
        Dim retorno As Boolean = False
        Dim lista As New ArrayList
        strSQL = "SELECT profiles_id FROM users_profile WHERE users_id=" & frmMenu.usuarioLogadoID
        Using conexao = GetConnection("")
            conexao.Open()
            Using dr As IDataReader = getReader(conexao, strSQL)
                While dr.Read
                    lista.Add(mCInt(dr(0)))
                End While
            End Using
        End Using
        Using conexao = GetConnection("")
            conexao.Open()
            ' Ids of zero or less are skipped, so a profile row that converts to 0 never grants a
            ' permission.
            For Each valor In lista
                If valor > 0 Then
                    strSQL = "SELECT count(permissions_id) FROM profile_permission WHERE profile_id=" & valor & " AND permissions_id=" & cSQLString(tipoPermissao)
                    Using dr As IDataReader = getReader(conexao, strSQL)
                        While dr.Read
                            If mCInt(dr(0)) > 0 Then
                                retorno = True
                            End If
                        End While
                    End Using
                End If
            Next
        End Using
        Return retorno
    End Function
    ''' <summary>
    ''' Shows only the rows where some cell contains texto, ignoring case, by matching against the
    ''' Like pattern *texto*. An empty texto matches every row, and characters such as ?, # or [
    ''' inside texto act as Like wildcards. A cell whose value throws during the comparison is
    ''' simply skipped.
    ''' </summary>
    Public Sub pesquisaDtg(dtg As DataGridView, texto As String)
        For i As Integer = 0 To dtg.RowCount - 1
            Dim linhaEncontrada As Boolean = False
            For j As Integer = 0 To dtg.ColumnCount - 1
                Try
                    If UCase(dtg(j, i).Value & "") Like UCase("*" & texto & "*") Then
                        linhaEncontrada = True
                    End If
                Catch ex As Exception

                End Try
            Next
            ' The row's visibility is set only after all its cells are checked; a match in any
            ' column keeps it visible.
            dtg.Rows(i).Visible = linhaEncontrada
        Next
    End Sub
    ''' <summary>
    ''' Returns the token column of the licensed row with this id, or "" for a NULL value or a
    ''' missing row. If several rows come back, the last one wins.
    ''' </summary>
    Public Function getToken(conexao As NpgsqlConnection, licenciado As Integer) As String
        strSQL = "SELECT token FROM licensed WHERE id=" & licenciado
        Dim dr As IDataReader = getReader(conexao, strSQL)
        Dim token As String = ""
        While dr.Read
            token = "" & dr("token")
        End While
        dr.Close()
        Return token
    End Function
    ''' <summary>
    ''' True when no row but the one whose campoId is valorId holds valor in campo. valorId and valor
    ''' are SQL literals (cSQLString for text).
    ''' </summary>
    Public Function validaCadastro(conexao As NpgsqlConnection, tabela As String, campoId As String, valorId As String, campo As String, valor As String) As Boolean
        ' COUNT returns one row even when nothing matches, so a single Read is enough. tabela,
        ' campoId and campo are spliced in as identifiers. For example, with tabela clientes,
        ' campoId id, valorId 5, campo nome and valor 'ABC', the result is True unless some row
        ' other than id 5 is named ABC.
        strSQL = "SELECT COUNT(" & campo & ") FROM " & tabela & " WHERE " & campoId & "<>" & valorId & " AND " & campo & "=" & valor
        Dim dr As IDataReader = getReader(conexao, strSQL)
        dr.Read()
        validaCadastro = mCInt(dr(0)) = 0
        dr.Close()
    End Function
    ''' <summary>
    ''' Reads sender, password, host and both ports from cfg_email_envio, with the last row winning,
    ''' and picks the SSL or plain port according to ssl. It then sends an HTML message. Send
    ''' failures are caught and only written to the console.
    ''' </summary>
    Public Sub enviarEmail(para As String, corpo As String, assunto As String, Optional ssl As Boolean = True)
        Dim email As String = ""
        Dim senha As String = ""
        Dim porta As Integer = 0
        Dim host As String = ""
        Using conexao = GetConnection("")
            conexao.Open()
            strSQL = "SELECT email_de, senha, porta_com_ssl, porta_sem_ssl, host from cfg_email_envio"
            Using rdoEmail As IDataReader = getReader(conexao, strSQL)
                While rdoEmail.Read
                    email = rdoEmail("email_de") & ""
                    senha = rdoEmail("senha") & ""
                    host = rdoEmail("host") & ""
                    If ssl Then
                        porta = mCInt(rdoEmail("porta_com_ssl"))
                    Else
                        porta = mCInt(rdoEmail("porta_sem_ssl"))
                    End If
                End While
                rdoEmail.Close()
            End Using
        End Using
        Dim SMTP As New SmtpClient(host, porta)
        SMTP.Credentials = New System.Net.NetworkCredential(email, senha)
        SMTP.EnableSsl = ssl
        Dim mailMessage As New MailMessage
        mailMessage.IsBodyHtml = True
        mailMessage.From = New MailAddress(email)

        ' para is split on ;, giving one recipient per piece. An empty piece, for example from a
        ' trailing ;, makes To.Add throw, and this happens outside the Try.
        For Each adress In Split(para, ";")
            mailMessage.To.Add(adress)
        Next

        mailMessage.Subject = assunto
        mailMessage.Body = corpo
        mailMessage.Priority = MailPriority.Normal
        Try
            SMTP.Send(mailMessage)
            Console.WriteLine("Email Enviado com Sucesso!", MsgBoxStyle.Information, "Sucesso")
        Catch ex As Exception
            Console.WriteLine("Falha no Envio: " & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Falha")
        End Try
    End Sub
    ''' <summary>
    ''' Sends through a fixed SMTP account on port 587 with SSL, while the From address is whatever
    ''' de holds. Every item of anexos is attached, so anexos must not be Nothing; an empty list
    ''' sends no attachments. The outcome is reported in a message box.
    ''' </summary>
    Public Sub enviarEmail2(de As String, para As String, corpo As String, assunto As String, anexos As List(Of Attachment), Optional tipoConexao As String = "LOCAL")
        Dim email As String = "noreply@empresa.example"
        Dim senha As String = "<SMTP_PASSWORD>"
        Dim SMTP As New SmtpClient("mail.empresa.example", 587)
        SMTP.EnableSsl = True
        SMTP.Credentials = New System.Net.NetworkCredential(email, senha)
        Dim mailMessage As New MailMessage
        mailMessage.IsBodyHtml = True
        mailMessage.From = New MailAddress(de)
        For Each adress In Split(para, ";")
            mailMessage.To.Add(adress)
        Next
        mailMessage.Subject = assunto
        mailMessage.Body = corpo
        mailMessage.Priority = MailPriority.Normal
        ' Timeout is in milliseconds, so 240000 gives the send, including large attachments, four
        ' minutes.
        SMTP.Timeout = 240000
        anexos.ForEach(Sub(a) mailMessage.Attachments.Add(a))
        Try
            SMTP.Send(mailMessage)
            MsgBox("Email Enviado com Sucesso!", MsgBoxStyle.Information, "Sucesso")
        Catch ex As Exception
            MsgBox("Falha no Envio: " & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Falha")
        End Try
    End Sub
    ''' <summary>
    ''' Returns the largest royalty configured for the licensee across the cliente, produto and pxc
    ''' rule tables. It returns 0 when licenciadoID is not positive or no table yields a larger
    ''' value. Each MAX query runs on its own connection, which is closed before the next one opens.
    ''' For example, maxima of 5, 7.5 and 0 give 7.5.
    ''' </summary>
    Public Function validaRoyalties(conexao As NpgsqlConnection, licenciadoID As Integer) As Decimal
        Dim maiorRoyalties As Decimal = 0
        Dim clienteRoyalties As Decimal = 0
        Dim produtoRoyalties As Decimal = 0
        Dim pxcRoyalties As Decimal = 0
        If licenciadoID > 0 Then

            strSQL = "SELECT MAX(regcli.sim_royalties) FROM sim_regra_royalties_cliente regra LEFT JOIN sim_regra_clientes regcli " & vbCrLf &
                     "ON regra.id=regcli.sim_regra_id " & vbCrLf &
                     "WHERE regra.sim_licensed_id = " & licenciadoID

            Dim sql As String = ""
            sql = "Select  MAX(regcli.sim_royalties)  FROM sim_regra_royalties_produto  regra " & vbCrLf
            sql += " Left Join sim_regra_produtos regcli  On regra.id=regcli.sim_regra_id" & vbCrLf
            sql += "WHERE regra.sim_licensed_id = " & licenciadoID
            Dim sql3 As String = ""
            sql3 = " Select  MAX(regcli.sim_royalties) from sim_regra_royalties_pxc  regra" & vbCrLf
            sql3 += " Left Join sim_regra_pxc regcli On regra.id=regcli.sim_regra_id" & vbCrLf
            sql3 += " WHERE regra.sim_licensed_id =  " & licenciadoID
            Using con = GetConnection("")
                con.Open()
                Using dr As IDataReader = getReader(con, strSQL)
                    ' An aggregate always returns one row, so Read is True. A NULL maximum,
                    ' meaning no rules, is handed to mCDecCulture as it is.
                    If dr.Read Then
                        clienteRoyalties = mCDecCulture(dr(0), "N2")
                    End If
                End Using
            End Using

            Using conexao2 = GetConnection("")
                conexao2.Open()
                Using dr2 As IDataReader = getReader(conexao2, sql)
                    If dr2.Read Then
                        produtoRoyalties = mCDecCulture(dr2(0), "N2")
                    End If
                End Using
            End Using

            Using conexao3 = GetConnection("")
                conexao3.Open()
                Using dr3 As IDataReader = getReader(conexao3, sql3)
                    If dr3.Read Then
                        pxcRoyalties = mCDecCulture(dr3(0), "N2")
                    End If
                End Using
            End Using

            ' Because the running maximum starts at 0, negative maxima never win.
            If clienteRoyalties > maiorRoyalties Then
                maiorRoyalties = clienteRoyalties
            End If
            If produtoRoyalties > maiorRoyalties Then
                maiorRoyalties = produtoRoyalties
            End If
            If pxcRoyalties > maiorRoyalties Then
                maiorRoyalties = pxcRoyalties
            End If

        End If
        Return maiorRoyalties

    End Function
    ''' <summary>
    ''' Returns the name of an active price table that holds the product as an active item, or "" if
    ''' there is none. With tabelaID 0 every table counts; otherwise the given table is excluded, so
    ''' a non-empty result means the product already sits in another active table. With several
    ''' hits, the last row read is returned.
    ''' </summary>
    Public Function validaItemTabelaPreco(conexao As NpgsqlConnection, tabelaID As Integer, produtoID As String) As String
        Dim retorno As String = ""
        strSQL = "Select tab.sim_nome FROM sim_tabela_preco tab " & vbCrLf &
                 "LEFT JOIN sim_tabela_preco_itens item " & vbCrLf &
                 "On tab.id=item.sim_tabela_id" & vbCrLf
        ' The WHERE conditions on item columns drop the rows that the LEFT JOIN would keep without
        ' an item, so only tables that actually contain the product can be returned.
        If tabelaID = 0 Then
            strSQL += "WHERE item.sim_product_integrationid=" & cSQLString(produtoID) & vbCrLf
        Else
            strSQL += "WHERE tab.id<>" & tabelaID & vbCrLf
            strSQL += "And item.sim_product_integrationid=" & cSQLString(produtoID) & vbCrLf
        End If
        strSQL += "And tab.sim_active='True'" & vbCrLf
        strSQL += "AND item.sim_active='True'" & vbCrLf
        Dim dr As IDataReader = getReader(conexao, strSQL)
        While dr.Read
            If "" & dr("sim_nome") <> "" Then
                retorno = dr("sim_nome") & ""
            End If
        End While
        dr.Close()
        Return retorno
    End Function
    ''' <summary>
    ''' Returns the next audit revision number for a product in a price table. This is the largest
    ''' rev in the audit table, or 0 when the item exists with no audit rows, plus 1. For example,
    ''' audit revisions 1 to 3 give 4, and an item with no audit history gives 1.
    ''' </summary>
    Public Function validaRevisaoTabelaPrecoAud(conexao As NpgsqlConnection, tabelaID As Integer, produtoID As String) As String
        Dim revisao As Integer = 0
        ' MAX(rev) yields a NULL row when there are no audit rows. The UNION's literal 0 row
        ' exists only when the item is in sim_tabela_preco_itens, so the outer MAX picks 0 over
        ' NULL.
        strSQL = "SELECT MAX(revisao) as revisao FROM (" &
                 "SELECT MAX(rev) As revisao FROM sim_tabela_preco_itens_aud " & vbCrLf &
                 "WHERE sim_tabela_id=" & tabelaID & vbCrLf &
                 "AND sim_product_integrationid=" & cSQLString(produtoID) & vbCrLf &
                 "UNION " & vbCrLf &
                 "SELECT 0 As revisao FROM sim_tabela_preco_itens" & vbCrLf &
                 "WHERE sim_tabela_id=" & tabelaID & vbCrLf &
                 "AND sim_product_integrationid=" & cSQLString(produtoID) & ") Revisoes " & vbCrLf

        Dim dr As IDataReader = getReader(conexao, strSQL)
        While dr.Read
            revisao = mCInt(dr(0))
        End While
        dr.Close()
        revisao += 1
        Return revisao
    End Function
    ''' <summary>
    ''' Finds sim_funcoes entries modified within the last 60 minutes, measured against the local
    ''' clock sent as a timestamp literal, and runs the routine each one names. Only TabelaPrecoEan
    ''' is handled; other names are ignored. A name listed twice runs twice.
    ''' </summary>
    Public Sub verificaFuncoes(conexao As NpgsqlConnection)
        strSQL = "SELECT sim_funcao FROM sim_funcoes WHERE modificationdate+interval '60 minutes'>=" & cTimeStampSQL(Now())
        Using dr As IDataReader = getReader(conexao, strSQL)
            While dr.Read
                Dim func As Object = dr("sim_funcao") & ""
                If func = "TabelaPrecoEan" Then
                    tabelaPrecoEan(conexao)
                End If
            End While
        End Using
    End Sub
    ''' <summary>
    ''' Collects the licensees present in sim_tabela_preco_ean. When there are any, it also reads
    ''' the next pending-entry id (MAX(ID)+1) and the responsible value for the TABELA PREÇO type.
    ''' For each licensee it then checks whether an open TABELA PREÇO pending entry already exists,
    ''' referenced as id-name.
    ''' </summary>
    Public Sub tabelaPrecoEan(conexao As NpgsqlConnection)
        Dim lstLicenciados As New ArrayList
        strSQL = "SELECT DISTINCT(sim_licensed_id) FROM sim_tabela_preco_ean " & vbCrLf
        Dim dr As IDataReader = getReader(conexao, strSQL)
        While dr.Read
            lstLicenciados.Add(mCInt(dr(0)))
        End While
        dr.Close()
        Dim idPendencia As Integer = 0
        Dim responsavel As String = 7
        If lstLicenciados.Count > 0 Then
            strSQL = "SELECT MAX(ID) FROM sim_pendencias"
            dr = getReader(conexao, strSQL)
            While dr.Read
                idPendencia = mCInt(dr(0))
            End While
            dr.Close()
            ' idPendencia is computed once and then advanced per licensee, so ids handed out in
            ' one run do not repeat. For example, MAX(ID) 40 gives 41 for the first licensee and
            ' 42 for the next.
            idPendencia += 1

            strSQL = "SELECT sim_responsaveis FROM sim_pendencias_responsaveis WHERE sim_tipo='TABELA PREÇO'"
            dr = getReader(conexao, strSQL)
            ' If several rows come back, the last one wins. With none, responsavel keeps its
            ' initial value.
            While dr.Read
                responsavel = "" & dr(0)
            End While
            dr.Close()
        End If
        For Each licenciado In lstLicenciados
            Dim temNaoBaixados As Boolean = False
            ' The reference joins the licensee id and the name from getNomeLicenciadoID with a
            ' hyphen. A NULL sim_databaixa marks an entry that is still open.
            strSQL = "SELECT COUNT(id) FROM sim_pendencias WHERE tipo='TABELA PREÇO' AND sim_referencia=" & cSQLString(licenciado & "-" & getNomeLicenciadoID(conexao, licenciado)) & " AND sim_databaixa IS NULL"
            dr = getReader(conexao, strSQL)
            While dr.Read
                If mCInt(dr(0)) > 0 Then
                    temNaoBaixados = True
                End If
            End While
            dr.Close()
            If Not temNaoBaixados Then
                Try
                    strSQL = "INSERT INTO sim_pendencias (id, sim_tipo, sim_referencia, sim_descricao, sim_prazo, sim_responsaveis, sim_dataabertura)" & vbCrLf
                    strSQL += "VALUES (" & idPendencia & ", 'TABELA PREÇO', " & cSQLString(licenciado & "-" & getNomeLicenciadoID(conexao, licenciado)) & ", 'Itens pendentes para importação da tabela de preço.'," &
                                        cDateSQL(Today.AddDays(3)) & ", " & cSQLString(responsavel) & ", " & cDateSQL(Today) & ")"
                Catch ex As Exception

                End Try
                idPendencia += 1
            End If
        Next

    End Sub
    ''' <summary>
    ''' Produces a DANFE PDF from an NF-e XML file. The template named nomeArquivo is copied from
    ''' the application folder to the temp folder and filled on sheet Plan1 with the data from
    ''' getDadosXMLDanfe. The workbook is saved beside the XML as an xlsx, exported to PDF through
    ''' Excel interop and optionally opened, and the intermediate xlsx is deleted. For example, xml
    ''' C:\nf\a.xml gives C:\nf\a.xml.pdf.
    ''' </summary>
    Public Sub gerarDanfe(xml As String, abrirArquivo As Boolean, nomeArquivo As String)
        Dim arquivo As String = nomeArquivo

        ' Copying with overwrite set to True leaves the template in the application folder
        ' untouched and replaces any copy left from an earlier run.
        IO.File.Copy(Application.StartupPath & "\" & arquivo, Path.GetTempPath() & arquivo, True)

        Using workbook As New Workbook(Path.GetTempPath() & arquivo)
            Using worksheet As Worksheet = workbook.Worksheets("Plan1")
                Dim dadosDanfe As NotaXML = getDadosXMLDanfe(xml)
                worksheet.Cells.Item("A2").Value = dadosDanfe.nomeEmitente
                worksheet.Cells.Item("AX1").Value = "Número: " & dadosDanfe.numero & " / Série: " & dadosDanfe.serie
                ' A tpNF of 1 is printed as SAÍDA; any other value is printed as ENTRADA.
                worksheet.Cells.Item("AE3").Value = IIf(dadosDanfe.tipoEntradaSaida = "1", "SAÍDA", "ENTRADA")
                worksheet.Cells.Item("AX5").Value = dadosDanfe.chave
                worksheet.Cells.Item("A8").Value = dadosDanfe.naturezaOperacao
                worksheet.Cells.Item("A10").Value = dadosDanfe.inscricaoEstadualEmitente
                worksheet.Cells.Item("X10").Value = dadosDanfe.inscricaoEstadualSubsTrib
                worksheet.Cells.Item("BD10").Value = dadosDanfe.cnpjEmitente
                worksheet.Cells.Item("A13").Value = dadosDanfe.nomeDestinatario
                worksheet.Cells.Item("AZ13").Value = dadosDanfe.cnpjDestinatario
                ' Keeps the text before the first T, which is the date of an ISO date-time. Text
                ' without a T is kept whole.
                worksheet.Cells.Item("BQ13").Value = Split(dadosDanfe.dataEmissao, "T")(0)
                worksheet.Cells.Item("A15").Value = dadosDanfe.enderecoDestinatario
                worksheet.Cells.Item("AM15").Value = dadosDanfe.bairroDestinatario
                worksheet.Cells.Item("BD15").Value = dadosDanfe.cepDestinatario
                worksheet.Cells.Item("A17").Value = dadosDanfe.municipioDestinatario
                worksheet.Cells.Item("AM17").Value = dadosDanfe.ufDestinatario
                worksheet.Cells.Item("AO17").Value = dadosDanfe.fone
                worksheet.Cells.Item("BD17").Value = dadosDanfe.inscricaoEstadualDestinatario

                If dadosDanfe.dataSaidaEntrada <> "" Then
                    worksheet.Cells.Item("BQ15").Value = Split(dadosDanfe.dataSaidaEntrada, "T")(0)
                    Try
                        ' Takes the part after T up to the first -, which is the time before a UTC
                        ' offset. When the text has no T the index fails, and the empty Catch
                        ' leaves the cell blank.
                        worksheet.Cells.Item("BQ17").Value = Split(Split(dadosDanfe.dataSaidaEntrada, "T")(1), "-")(0)
                    Catch ex As Exception

                    End Try
                End If

                ' Each total goes through mCDec and is formatted N2, with two decimals and the
                ' current culture's separators.
                worksheet.Cells.Item("A20").Value = Format(mCDec(dadosDanfe.baseIcms), "N2")
                worksheet.Cells.Item("I20").Value = Format(mCDec(dadosDanfe.valorIcms), "N2")
                worksheet.Cells.Item("Q20").Value = Format(mCDec(dadosDanfe.baseSt), "N2")
                worksheet.Cells.Item("Z20").Value = Format(mCDec(dadosDanfe.valorSt), "N2")
                worksheet.Cells.Item("AI20").Value = Format(mCDec(dadosDanfe.valorImportacao), "N2")
                worksheet.Cells.Item("AR20").Value = Format(mCDec(dadosDanfe.valorIcmsUfRemetente), "N2")
                worksheet.Cells.Item("BA20").Value = Format(mCDec(dadosDanfe.valorFcp), "N2")
                worksheet.Cells.Item("BJ20").Value = Format(mCDec(dadosDanfe.valorPis), "N2")
                worksheet.Cells.Item("BS20").Value = Format(mCDec(dadosDanfe.valorTotalProdutos), "N2")

                worksheet.Cells.Item("A22").Value = Format(mCDec(dadosDanfe.valorFrete), "N2")
                worksheet.Cells.Item("I22").Value = Format(mCDec(dadosDanfe.valorSeguro), "N2")
                worksheet.Cells.Item("Q22").Value = Format(mCDec(dadosDanfe.valorDesconto), "N2")
                worksheet.Cells.Item("Z22").Value = Format(mCDec(dadosDanfe.outrasDespesas), "N2")
                worksheet.Cells.Item("AI22").Value = Format(mCDec(dadosDanfe.valorIpi), "N2")
                worksheet.Cells.Item("AR22").Value = Format(mCDec(dadosDanfe.valorIcmsUfDestinatario), "N2")
                worksheet.Cells.Item("BA22").Value = Format(mCDec(dadosDanfe.valorTotalTrib), "N2")
                worksheet.Cells.Item("BJ22").Value = Format(mCDec(dadosDanfe.valorCofins), "N2")
                worksheet.Cells.Item("BS22").Value = Format(mCDec(dadosDanfe.valorTotalNota), "N2")

                worksheet.Cells.Item("A25").Value = dadosDanfe.nomeTransp
                worksheet.Cells.Item("V25").Value = dadosDanfe.fretePorConta
                worksheet.Cells.Item("AI25").Value = dadosDanfe.codigoAntt
                worksheet.Cells.Item("AT25").Value = dadosDanfe.placa
                worksheet.Cells.Item("BH25").Value = ""
                worksheet.Cells.Item("BJ25").Value = dadosDanfe.cnpjTransp

                worksheet.Cells.Item("A27").Value = dadosDanfe.enderecoTransp
                worksheet.Cells.Item("AI27").Value = dadosDanfe.municipioTransp
                worksheet.Cells.Item("BH27").Value = dadosDanfe.UfTransp
                worksheet.Cells.Item("BJ27").Value = dadosDanfe.inscricaoEstadualTransp
                worksheet.Cells.Item("A30").Value = dadosDanfe.dadosAdicionais

                ' Item rows start at sheet row 37 and go down one per item. UnhideRow is called
                ' with the current row number and a height of 20 as each row is filled.
                Dim linhaAtual As Integer = 37
                For Each itemNota In dadosDanfe.listaItens
                    worksheet.Cells.Item("A" & linhaAtual).Value = itemNota.codigo
                    worksheet.Cells.Item("H" & linhaAtual).Value = itemNota.descricao
                    worksheet.Cells.Item("AB" & linhaAtual).Value = itemNota.ncm
                    worksheet.Cells.Item("AG" & linhaAtual).Value = itemNota.cst
                    worksheet.Cells.Item("AJ" & linhaAtual).Value = itemNota.cfop
                    worksheet.Cells.Item("AM" & linhaAtual).Value = itemNota.un
                    worksheet.Cells.Item("AO" & linhaAtual).Value = Format(mCDec(itemNota.qtde), "N2")
                    worksheet.Cells.Item("AS" & linhaAtual).Value = Format(mCDec(itemNota.valorUnit), "N2")
                    worksheet.Cells.Item("AX" & linhaAtual).Value = Format(mCDec(itemNota.valorTotal), "N2")
                    worksheet.Cells.Item("BC" & linhaAtual).Value = Format(mCDec(itemNota.baseCalcIcms), "N2")
                    worksheet.Cells.Item("BH" & linhaAtual).Value = Format(mCDec(itemNota.valorIcms), "N2")
                    worksheet.Cells.Item("BM" & linhaAtual).Value = Format(mCDec(itemNota.valorIpi), "N2")
                    worksheet.Cells.Item("BR" & linhaAtual).Value = itemNota.aliqIcms
                    worksheet.Cells.Item("BW" & linhaAtual).Value = itemNota.aliqIpi
                    worksheet.Cells.UnhideRow(linhaAtual, 20)
                    linhaAtual += 1
                Next

                Try
                    ' The workbook is saved beside the source XML. If that file is already open
                    ' elsewhere, the save fails and only a message is shown; the PDF step below
                    ' still runs.
                    workbook.Save(xml & ".xlsx")
                Catch ex As Exception
                    MsgBox("Erro ao criar o arquivo do excel." & vbCrLf & vbCrLf &
                           "O sistema gera um único arquivo temporário por vez. Verifique se já não existe outro arquivo em aberto.", MsgBoxStyle.Critical, "Erro ao gerar arquivo")
                End Try
                releaseObject(worksheet)
                releaseObject(workbook)
            End Using
        End Using

        ' A separate Excel instance opens the xlsx and exports sheet Plan1 as PDF. Its COM objects
        ' are released afterwards so the Excel process can end.
        Dim objApp As New Excel.Application
        Dim objBook As Excel.Workbook = Nothing
        Dim objSheet2 As Excel.Worksheet = Nothing

        Try
            objBook = objApp.Workbooks.Open(xml & ".xlsx")
            objSheet2 = objBook.Worksheets("Plan1")
            objSheet2.ExportAsFixedFormat(Type:=Excel.XlFixedFormatType.xlTypePDF, Filename:=xml & ".pdf")
            If abrirArquivo Then
                Process.Start(xml & ".pdf")
            End If
        Catch ex As Exception
            MsgBox("Não foi possível gerar o arquivo." & vbCrLf & vbCrLf & ex.Message)
        End Try

        objBook.Close()
        objApp.Quit()
        releaseObject(objSheet2)
        releaseObject(objBook)
        releaseObject(objApp)

        ' The xlsx is only an intermediate step; the PDF is the output that is kept.
        IO.File.Delete(xml & ".xlsx")

    End Sub
    ''' <summary>
    ''' Loads the NF-e XML, given as a path or URI for XmlDocument.Load, and copies the header,
    ''' issuer, recipient, carrier, totals, additional information and items into a NotaXML.
    ''' Required elements are read directly, so a missing one makes InnerXml throw a
    ''' NullReferenceException. Optional elements are checked for Nothing first.
    ''' </summary>
    Public Function getDadosXMLDanfe(xml As String) As NotaXML
        Dim dados As New NotaXML
        Dim xmlDoc As New XmlDocument
        xmlDoc.Load(xml)
        Dim xmlNavigator As XPath.XPathNavigator = xmlDoc.CreateNavigator()
        Dim chaveNav As XPath.XPathNavigator
        Dim chaveNsmgr As New XmlNamespaceManager(xmlDoc.NameTable)
        chaveNsmgr.AddNamespace("nfeProc", "http://www.portalfiscal.inf.br/nfe")
        ' The access key is read from protNFe/infProt, so the file must contain the authorisation
        ' protocol. Without it chaveNav is Nothing and the next line throws.
        chaveNav = xmlNavigator.SelectSingleNode("//nfeProc:protNFe/nfeProc:infProt/nfeProc:chNFe", chaveNsmgr)
        dados.chave = chaveNav.InnerXml

        Dim nsmgr As New XmlNamespaceManager(xmlDoc.NameTable)
        nsmgr.AddNamespace("nfe", "http://www.portalfiscal.inf.br/nfe")

        Dim itensnav As XPath.XPathNavigator
        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:ide/nfe:nNF", nsmgr)
        dados.numero = itensnav.InnerXml
        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:ide/nfe:serie", nsmgr)
        dados.serie = itensnav.InnerXml
        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:ide/nfe:natOp", nsmgr)
        dados.naturezaOperacao = itensnav.InnerXml
        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:ide/nfe:dhEmi", nsmgr)
        ' dhEmi is tried first and dEmi is the fallback. Either one is parsed with CDate and kept
        ' as the current culture's short date text.
        If itensnav IsNot Nothing Then
            dados.dataEmissao = CDate(itensnav.InnerXml).ToShortDateString
        Else
            itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:ide/nfe:dEmi", nsmgr)
            If itensnav IsNot Nothing Then
                dados.dataEmissao = CDate(itensnav.InnerXml).ToShortDateString
            End If
        End If
        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:ide/nfe:dhSaiEnt", nsmgr)
        If itensnav IsNot Nothing Then
            dados.dataSaidaEntrada = CDate(itensnav.InnerXml).ToShortDateString
        End If

        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:ide/nfe:tpNF", nsmgr)
        dados.tipoEntradaSaida = itensnav.InnerXml
        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:emit/nfe:CNPJ", nsmgr)
        dados.cnpjEmitente = itensnav.InnerXml
        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:emit/nfe:xNome", nsmgr)
        dados.nomeEmitente = itensnav.InnerXml
        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:emit/nfe:enderEmit/nfe:xLgr", nsmgr)
        dados.enderecoEmitente = itensnav.InnerXml
        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:emit/nfe:enderEmit/nfe:xBairro", nsmgr)
        dados.bairroEmitente = itensnav.InnerXml
        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:emit/nfe:enderEmit/nfe:xMun", nsmgr)
        dados.municipioEmitente = itensnav.InnerXml
        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:emit/nfe:enderEmit/nfe:UF", nsmgr)
        dados.ufEmitente = itensnav.InnerXml
        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:emit/nfe:enderEmit/nfe:CEP", nsmgr)
        dados.cepEmitente = itensnav.InnerXml
        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:emit/nfe:IE", nsmgr)
        dados.inscricaoEstadualEmitente = itensnav.InnerXml

        ' The recipient id comes from CNPJ, or from CPF when there is no CNPJ. With neither, the
        ' field stays unset.
        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:dest/nfe:CNPJ", nsmgr)
        If itensnav IsNot Nothing Then
            dados.cnpjDestinatario = itensnav.InnerXml
        Else
            itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:dest/nfe:CPF", nsmgr)
            If itensnav IsNot Nothing Then
                dados.cnpjDestinatario = itensnav.InnerXml
            End If
        End If

        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:dest/nfe:xNome", nsmgr)
        dados.nomeDestinatario = itensnav.InnerXml
        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:dest/nfe:enderDest/nfe:xLgr", nsmgr)
        dados.enderecoDestinatario = itensnav.InnerXml
        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:dest/nfe:enderDest/nfe:xBairro", nsmgr)
        dados.bairroDestinatario = itensnav.InnerXml
        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:dest/nfe:enderDest/nfe:xMun", nsmgr)
        dados.municipioDestinatario = itensnav.InnerXml
        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:dest/nfe:enderDest/nfe:UF", nsmgr)
        dados.ufDestinatario = itensnav.InnerXml
        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:dest/nfe:enderDest/nfe:CEP", nsmgr)
        If itensnav IsNot Nothing Then
            dados.cepDestinatario = itensnav.InnerXml
        End If
        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:dest/nfe:IE", nsmgr)
        If itensnav IsNot Nothing Then
            dados.inscricaoEstadualDestinatario = itensnav.InnerXml
        End If

        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:transp/nfe:transporta/nfe:CNPJ", nsmgr)
        ' Carrier fields are read only when a carrier CNPJ exists, and in that case xNome is
        ' required.
        If itensnav IsNot Nothing Then
            dados.cnpjTransp = itensnav.InnerXml
            itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:transp/nfe:transporta/nfe:xNome", nsmgr)
            dados.nomeTransp = itensnav.InnerXml
            itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:transp/nfe:transporta/nfe:IE", nsmgr)
            If itensnav IsNot Nothing Then
                dados.inscricaoEstadualTransp = itensnav.InnerXml
            End If
            itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:transp/nfe:transporta/nfe:xEnder", nsmgr)
            If itensnav IsNot Nothing Then
                dados.enderecoTransp = itensnav.InnerXml
            End If
            itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:transp/nfe:transporta/nfe:xMun", nsmgr)
            If itensnav IsNot Nothing Then
                dados.municipioTransp = itensnav.InnerXml
            End If
            itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:transp/nfe:transporta/nfe:UF", nsmgr)
            If itensnav IsNot Nothing Then
                dados.UfTransp = itensnav.InnerXml
            End If
        End If

        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:total/nfe:ICMSTot/nfe:vBC", nsmgr)
        ' The XML uses a dot as decimal separator. Swapping it for a comma before mCDec suits a
        ' comma-decimal culture, so 1234.56 becomes 1234,56.
        dados.baseIcms = mCDec(Replace(itensnav.InnerXml, ".", ","))
        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:total/nfe:ICMSTot/nfe:vICMS", nsmgr)
        dados.valorIcms = mCDec(Replace(itensnav.InnerXml, ".", ","))
        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:total/nfe:ICMSTot/nfe:vBCST", nsmgr)
        dados.baseSt = mCDec(Replace(itensnav.InnerXml, ".", ","))
        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:total/nfe:ICMSTot/nfe:vST", nsmgr)
        dados.valorSt = mCDec(Replace(itensnav.InnerXml, ".", ","))
        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:total/nfe:ICMSTot/nfe:vII", nsmgr)
        dados.valorImportacao = mCDec(Replace(itensnav.InnerXml, ".", ","))
        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:total/nfe:ICMSTot/nfe:vPIS", nsmgr)
        dados.valorPis = mCDec(Replace(itensnav.InnerXml, ".", ","))
        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:total/nfe:ICMSTot/nfe:vProd", nsmgr)
        dados.valorTotalProdutos = mCDec(Replace(itensnav.InnerXml, ".", ","))

        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:total/nfe:ICMSTot/nfe:vFrete", nsmgr)
        dados.valorFrete = mCDec(Replace(itensnav.InnerXml, ".", ","))
        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:total/nfe:ICMSTot/nfe:vSeg", nsmgr)
        dados.valorSeguro = mCDec(Replace(itensnav.InnerXml, ".", ","))
        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:total/nfe:ICMSTot/nfe:vDesc", nsmgr)
        dados.valorDesconto = mCDec(Replace(itensnav.InnerXml, ".", ","))
        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:total/nfe:ICMSTot/nfe:vOutro", nsmgr)
        dados.outrasDespesas = mCDec(Replace(itensnav.InnerXml, ".", ","))
        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:total/nfe:ICMSTot/nfe:vIPI", nsmgr)
        dados.valorIpi = mCDec(Replace(itensnav.InnerXml, ".", ","))
        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:total/nfe:ICMSTot/nfe:vCOFINS", nsmgr)
        dados.valorCofins = mCDec(Replace(itensnav.InnerXml, ".", ","))
        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:total/nfe:ICMSTot/nfe:vNF", nsmgr)
        dados.valorTotalNota = mCDec(Replace(itensnav.InnerXml, ".", ","))

        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:infAdic/nfe:infCpl", nsmgr)
        If itensnav IsNot Nothing Then
            ' infCpl and infAdFisco are concatenated, each one followed by a line break.
            dados.dadosAdicionais = itensnav.InnerXml & vbCrLf
        End If

        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:infAdic/nfe:infAdFisco", nsmgr)
        If itensnav IsNot Nothing Then
            dados.dadosAdicionais += itensnav.InnerXml & vbCrLf
        End If

        ' When there is no referenced note, the first lookup returns Nothing and InnerXml throws
        ' before anything is appended. So neither line is added, and the Try swallows the
        ' exception.
        Try
            itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:ide/nfe:NFref/nfe:refNF/nfe:nNF", nsmgr)
            dados.dadosAdicionais += "NF Ref: " & itensnav.InnerXml & vbCrLf
            itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:ide/nfe:NFref/nfe:refNF/nfe:serie", nsmgr)
            dados.dadosAdicionais += "Série: " & itensnav.InnerXml & vbCrLf
        Catch ex As Exception

        End Try

        ' Counts the det items by probing det[1], det[2] and so on, using 1-based XPath positions,
        ' until xProd is missing. With three items the probe at 4 fails and i is set back to 3.
        Dim i As Integer = 0
        Dim fimDosItens As Boolean = False
        While Not fimDosItens
            i += 1
            itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:det[" & i & "]/nfe:prod/nfe:xProd", nsmgr)
            If itensnav Is Nothing Then
                fimDosItens = True
                i -= 1
            End If
        End While
        For controlei As Integer = 1 To i
            Dim item As New NotaItemXML
            itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:det[" & controlei & "]/nfe:prod/nfe:cProd", nsmgr)
            item.codigo = itensnav.InnerXml
            itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:det[" & controlei & "]/nfe:prod/nfe:xProd", nsmgr)
            item.descricao = itensnav.InnerXml

            itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:det[" & controlei & "]/nfe:prod/nfe:NCM", nsmgr)
            item.ncm = itensnav.InnerXml

            itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:det[" & controlei & "]/nfe:prod/nfe:CFOP", nsmgr)
            item.cfop = itensnav.InnerXml

            itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:det[" & controlei & "]/nfe:prod/nfe:uCom", nsmgr)
            item.un = itensnav.InnerXml

            itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:det[" & controlei & "]/nfe:prod/nfe:qCom", nsmgr)
            item.qtde = mCDec(Replace(itensnav.InnerXml, ".", ","))

            itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:det[" & controlei & "]/nfe:prod/nfe:vUnCom", nsmgr)
            item.valorUnit = mCDec(Replace(itensnav.InnerXml, ".", ","))

            itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:det[" & controlei & "]/nfe:prod/nfe:vProd", nsmgr)
            item.valorTotal = mCDec(Replace(itensnav.InnerXml, ".", ","))

            ' The ICMS rate, value and base are taken from the first of ICMS00, ICMS10 or ICMS20
            ' that is present. Any other ICMS group leaves these three fields unset.
            itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:det[" & controlei & "]/nfe:imposto/nfe:ICMS/nfe:ICMS00/nfe:pICMS", nsmgr)
            If itensnav IsNot Nothing Then
                item.aliqIcms = itensnav.InnerXml
                itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:det[" & controlei & "]/nfe:imposto/nfe:ICMS/nfe:ICMS00/nfe:vICMS", nsmgr)
                item.valorIcms = mCDec(Replace(itensnav.InnerXml, ".", ","))
                itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:det[" & controlei & "]/nfe:imposto/nfe:ICMS/nfe:ICMS00/nfe:vBC", nsmgr)
                item.baseCalcIcms = mCDec(Replace(itensnav.InnerXml, ".", ","))
            Else
                itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:det[" & controlei & "]/nfe:imposto/nfe:ICMS/nfe:ICMS10/nfe:pICMS", nsmgr)
                If itensnav IsNot Nothing Then
                    item.aliqIcms = itensnav.InnerXml
                    itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:det[" & controlei & "]/nfe:imposto/nfe:ICMS/nfe:ICMS10/nfe:vICMS", nsmgr)
                    item.valorIcms = mCDec(Replace(itensnav.InnerXml, ".", ","))
                    itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:det[" & controlei & "]/nfe:imposto/nfe:ICMS/nfe:ICMS10/nfe:vBC", nsmgr)
                    item.baseCalcIcms = mCDec(Replace(itensnav.InnerXml, ".", ","))
                Else
                    itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:det[" & controlei & "]/nfe:imposto/nfe:ICMS/nfe:ICMS20/nfe:pICMS", nsmgr)
                    If itensnav IsNot Nothing Then
                        item.aliqIcms = itensnav.InnerXml
                        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:det[" & controlei & "]/nfe:imposto/nfe:ICMS/nfe:ICMS20/nfe:vICMS", nsmgr)
                        item.valorIcms = mCDec(Replace(itensnav.InnerXml, ".", ","))
                        itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:det[" & controlei & "]/nfe:imposto/nfe:ICMS/nfe:ICMS20/nfe:vBC", nsmgr)
                        item.baseCalcIcms = mCDec(Replace(itensnav.InnerXml, ".", ","))
                    End If
                End If
            End If

            ' The IPI rate and value are read only under IPITrib, so other IPI groups leave them
            ' unset.
            itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:det[" & controlei & "]/nfe:imposto/nfe:IPI/nfe:IPITrib/nfe:pIPI", nsmgr)
            If itensnav IsNot Nothing Then
                item.aliqIpi = mCDec(Replace(itensnav.InnerXml, ".", ","))
            End If

            itensnav = xmlNavigator.SelectSingleNode("//nfe:infNFe/nfe:det[" & controlei & "]/nfe:imposto/nfe:IPI/nfe:IPITrib/nfe:vIPI", nsmgr)
            If itensnav IsNot Nothing Then
                item.valorIpi = mCDec(Replace(itensnav.InnerXml, ".", ","))
            End If

            dados.listaItens.Add(item)
        Next
        Return dados
    End Function
    ''' <summary>
    ''' Opens the workbook in Excel, deletes every sheet but the first, and saves. Sheets are
    ''' 1-based, so deleting index 2 repeatedly removes the following sheets one at a time.
    ''' DisplayAlerts False suppresses the delete confirmation.
    ''' </summary>
    Public Sub removePlanilha(arquivo)
        Dim objApp As New Excel.Application
        Dim objBook As Excel.Workbook = objApp.Workbooks.Open(arquivo)
        Dim list As Excel.Sheets = objBook.Worksheets

        objApp.DisplayAlerts = False
        While list.Count > 1
            list(2).Delete()
        End While

        objBook.Save()
        objBook.Close()

        releaseObject(list)
        releaseObject(objBook)
        releaseObject(objApp)
    End Sub
    ''' <summary>
    ''' Lowers the COM wrapper's reference count so Excel can exit. Setting obj to Nothing clears
    ''' only this ByVal copy, not the caller's variable. GC.Collect runs on every call, whether the
    ''' release succeeded or not.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()

        End Try
    End Sub
    ''' <summary>
    ''' With abreExcel the file opens in its default application. Otherwise the shell's printto verb
    ''' sends it to the printer named in Arguments. Only the print path catches errors.
    ''' </summary>
    Public Sub imprimeArquivo(arquivo As String, abreExcel As Boolean)
        If abreExcel Then
            Process.Start(arquivo)
        Else
            Dim start As New ProcessStartInfo(arquivo)
            With start
                .FileName = arquivo
                .WindowStyle = ProcessWindowStyle.Normal
                .Verb = "printto"
                .CreateNoWindow = False
                .UseShellExecute = True
                .Arguments = "PDFCreator"
            End With
            Try
                Process.Start(start)
            Catch ex As Exception
                MsgBox(ex.ToString())
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Copies the grid's headers and visible rows into a new Excel workbook, column by column, then
    ''' saves it to the temp folder as nomeArquivo.xlsx and opens it through the shell. The sheet of
    ''' the new workbook is looked up by the name Plan1.
    ''' </summary>
    Public Sub exportarExcel(dtgDados As DataGridView, nomeArquivo As String)
        Dim objApp As Excel.Application
        Dim objBook As Excel.Workbook
        Dim objSheets As Object
        Dim objSheet As Excel.Worksheet
        Dim misValue As Object

        misValue = System.Reflection.Missing.Value

        objApp = New Excel.Application
        objBook = objApp.Workbooks.Add(misValue)
        objSheet = objBook.Sheets("Plan1")

        Dim linha As Integer = 2
        For j As Integer = 0 To dtgDados.ColumnCount - 1
            ' The whole column is formatted as text (@) before writing, so a value such as 00123
            ' keeps its leading zeros.
            objSheet.Cells(1, j + 1).EntireColumn.NumberFormat = "@"
            objSheet.Cells(1, j + 1) = dtgDados.Columns(j).HeaderText
            ' linha restarts at 2 for each column. Every column skips the same hidden grid rows,
            ' so the rows stay aligned across columns.
            linha = 2
            For i As Integer = 0 To dtgDados.RowCount - 1
                If dtgDados.Rows(i).Visible Then
                    Try
                        objSheet.Cells(linha, j + 1) = dtgDados(j, i).Value & ""
                    Catch ex As Exception

                    End Try
                    linha += 1
                End If
            Next
            objSheets = objSheet.Columns(j + 1)
            objSheets.AutoFit()
        Next

        ' The file goes to the current user's temp folder, and the shell then opens it from there.
        Dim arquivo As String = Path.GetTempPath()
        Try
            objSheet.SaveAs(arquivo & nomeArquivo & ".xlsx")
        Catch ex As Exception
            MsgBox("Erro ao criar o arquivo do excel." & vbCrLf & vbCrLf &
                   "O sistema gera um único arquivo temporário por vez. Verifique se já não existe outro arquivo em aberto.", MsgBoxStyle.Critical, "Erro ao gerar arquivo")
        End Try

        objBook.Close()
        objApp.Quit()

        objBook = Nothing
        objSheet = Nothing
        objApp = Nothing
        Try
            Process.Start(arquivo & nomeArquivo & ".xlsx")
        Catch ex As Exception
            MsgBox("Erro ao abrir o arquivo do excel." & vbCrLf & vbCrLf &
                       ex.Message, MsgBoxStyle.Critical, "Erro ao gerar arquivo")
        End Try
    End Sub
    ''' <summary>
    ''' Variant that writes to the first sheet by index and can leave hidden grid columns empty. It
    ''' stores short numeric values as numbers and saves under the fixed name ExportacaoSIM.xls,
    ''' replacing any earlier export.
    ''' </summary>
    Public Sub exportarExcel(dtgDados As DataGridView, Optional exibeInvisivel As Boolean = True)
        Dim objApp As Excel.Application
        Dim objBook As Excel.Workbook
        Dim objSheets As Object
        Dim objSheet As Excel.Worksheet
        Dim misValue As Object

        misValue = System.Reflection.Missing.Value

        objApp = New Excel.Application
        objBook = objApp.Workbooks.Add(misValue)
        objSheet = objBook.Sheets(1)

        Dim linha As Integer = 2
        For j As Integer = 0 To dtgDados.ColumnCount - 1
            objSheet.Cells(1, j + 1).EntireColumn.NumberFormat = "@"
            objSheet.Cells(1, j + 1) = dtgDados.Columns(j).HeaderText
            linha = 2
            ' With exibeInvisivel False, the header of a hidden column is still written, but its
            ' cells are left empty.
            If Not exibeInvisivel And Not dtgDados.Columns(j).Visible Then
                Continue For
            End If
            For i As Integer = 0 To dtgDados.RowCount - 1
                If dtgDados.Rows(i).Visible Then
                    Try
                        ' A value goes in as a number only when it is numeric, below 1000000000
                        ' and shorter than 20 characters. For example, 1234567890 fails the size
                        ' test and is written as text.
                        If IsNumeric(dtgDados(j, i).Value & "") AndAlso
                            mCDec(dtgDados(j, i).Value) < 1000000000 AndAlso
                            dtgDados(j, i).Value.ToString.Length() < 20 Then
                            objSheet.Cells(linha, j + 1) = mCDec(dtgDados(j, i).Value)
                        Else
                            objSheet.Cells(linha, j + 1) = dtgDados(j, i).Value & ""
                        End If
                    Catch ex As Exception

                    End Try
                    linha += 1
                End If
            Next
            objSheets = objSheet.Columns(j + 1)
            objSheets.AutoFit()
        Next

        Dim arquivo As String = Path.GetTempPath()
        Dim nomeArquivo As String = "ExportacaoSIM.xls"
        ' On the machine named CLIENTE-PC the file goes to the desktop instead of the temp folder;
        ' the file name stays the same.
        If UCase(My.Computer.Name) = "CLIENTE-PC" Then
            arquivo = My.Computer.FileSystem.SpecialDirectories.Desktop & "\"
            nomeArquivo = "ExportacaoSIM.xls"
        End If
        Try
            ' Deleting the file first lets SaveAs write it again. File.Delete does nothing when
            ' the file is absent.
            File.Delete(arquivo & nomeArquivo)
            objSheet.SaveAs(arquivo & nomeArquivo, True)
            objBook.Close()
            objApp.Quit()
        Catch ex As Exception
            MsgBox("Erro ao criar o arquivo do excel." & vbCrLf & vbCrLf &
                   "O sistema gera um único arquivo temporário por vez. Verifique se já não existe outro arquivo em aberto.", MsgBoxStyle.Critical, "Erro ao gerar arquivo")
        End Try


        objBook = Nothing
        objSheet = Nothing
        objApp = Nothing
        Try
            Process.Start(arquivo & nomeArquivo)
        Catch ex As Exception
            MsgBox("Erro ao abrir o arquivo do excel." & vbCrLf & vbCrLf &
                       ex.Message, MsgBoxStyle.Critical, "Erro ao gerar arquivo")
        End Try
    End Sub
    ''' <summary>
    ''' Shows only the rows whose cell in column coluna equals valor, ignoring case; all other rows
    ''' are hidden.
    ''' </summary>
    Public Sub FiltraValorCelula(dtg As DataGridView, valor As String, coluna As Integer)
        For i As Integer = 0 To dtg.RowCount - 1
            With dtg.Rows(i)
                .Visible = UCase(dtg(coluna, i).Value) = UCase(valor)
            End With
        Next
    End Sub
    ''' <summary>
    ''' Like FiltraValorCelula, but matches on containment against text typed into an InputBox.
    ''' Cancelling returns "", which gives the pattern ** and shows every row.
    ''' </summary>
    Public Sub FiltraValorDigitado(dtg As DataGridView, coluna As Integer)
        Dim pesquisa As String = InputBox("Digite o texto a ser filtrado.", "Informe o valor")
        For i As Integer = 0 To dtg.RowCount - 1
            With dtg.Rows(i)
                .Visible = UCase(dtg(coluna, i).Value) Like "*" & UCase(pesquisa) & "*"
            End With
        Next
    End Sub
    ''' <summary>
    ''' Makes every row visible again, undoing the row filters above.
    ''' </summary>
    Public Sub mostrarTudo(dtg As DataGridView)
        For i As Integer = 0 To dtg.RowCount - 1
            dtg.Rows(i).Visible = True
        Next
    End Sub
    ''' <summary>
    ''' Returns the chosen path, or "" when the dialog is cancelled, since the ShowDialog result is
    ''' not checked.
    ''' </summary>
    Public Function RetornaCaminhoArquivo() As String
        Dim dialogo As New OpenFileDialog
        dialogo.ShowDialog()
        Return dialogo.FileName
    End Function
    ''' <summary>
    ''' Hashes the UTF-8 bytes of input with MD5 and returns 32 lowercase hex characters, two per
    ''' byte through the x2 format. The same input always gives the same text, so the result can be
    ''' compared with a stored hash.
    ''' </summary>
    Function GetMd5Hash(input As String) As String

        Dim md5Hasher As MD5 = MD5.Create()


        Dim data As Byte() = md5Hasher.ComputeHash(Encoding.UTF8.GetBytes(input))


        Dim sBuilder As New StringBuilder()


        For i As Integer = 0 To data.Length - 1
            ' x2 pads each byte to two digits, so a byte of value 10 becomes 0a and the total
            ' length is always 32.
            sBuilder.Append(data(i).ToString("x2"))
        Next

        Return sBuilder.ToString()


    End Function

#End Region

End Module
