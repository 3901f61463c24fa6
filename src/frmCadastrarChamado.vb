' Opens, shows, answers and closes support tickets kept in PostgreSQL through Npgsql. Load sets up
' the combo boxes and the admin-only controls, then carregarDadosChamado reads the ticket row and
' its interactions into the grid. It also sets existe, the opener and responsible user ids, and
' lblId.Text, which later saves all rely on. Saving writes the chamado row, as an insert with id
' MAX+1 when existe is False or as an update otherwise, and then salvarInteracao appends the
' current text as a new interaction. That interaction can carry the attachment loaded by
' Button1_Click_1 and refreshes the notice for the other party. Closing runs the same chamado and
' interaction saves when needed and then writes situacao 4.
Imports System.IO
Imports Npgsql

Public Class frmCadastrarChamado

    ''' <summary>
    ''' Shared SQL text buffer that each method overwrites before running its own query.
    ''' </summary>
    Dim strSQL As String
    ''' <summary>
    ''' Set by the caller before the form is shown; if it matches no chamado row, existe stays False
    ''' and the form behaves as a new ticket.
    ''' </summary>
    Public chamadoID As Integer
    ''' <summary>
    ''' True once a chamado row was read or saved; it decides whether a new id is generated and
    ''' whether SalvarSql inserts or updates.
    ''' </summary>
    Dim existe As Boolean
    ''' <summary>
    ''' Attachment content read by Button1_Click_1; salvarInteracao writes it only when extensao is
    ''' not empty.
    ''' </summary>
    Dim bytes() As Byte
    ''' <summary>
    ''' Attachment extension without its dot, also used as the "has attachment" test in
    ''' salvarInteracao.
    ''' </summary>
    Dim extensao As String
    ''' <summary>
    ''' Set by salvarInteracao so its callers, which are Subs, can stop when the interaction insert
    ''' failed.
    ''' </summary>
    Dim interacaoSalva As Boolean
    ''' <summary>
    ''' When True, carregarDadosChamado disables the data group and hides the save and close
    ''' buttons.
    ''' </summary>
    Public viewMode As Boolean = False
    ''' <summary>
    ''' Read from the chamado row and left at 0 for a new ticket; they decide which user is
    ''' highlighted and notified.
    ''' </summary>
    Dim usuarioAbertura, usuarioResponsavel As Integer

    ''' <summary>
    ''' Default visibility is set first and the admin reveal second; carregarDadosChamado runs last
    ''' so its viewMode and situacao hiding overrides both.
    ''' </summary>
    Private Sub frmCadastrarChamado_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dtgInteracao.ShowCellToolTips = False
        existe = False
        cbxGrupo.Items.Add("FAP")
        cbxGrupo.Items.Add("LICENCIADO")
        cbxGrupo.Items.Add("QLIKVIEW")
        cbxGrupo.Items.Add("SIM")
        cbxTipo.Items.Add("DUVIDA")
        cbxTipo.Items.Add("PROBLEMA")
        cbxTipo.Items.Add("ALTERACAO")
        cbxTipo.Items.Add("CRIACAO")


        lblServico.Visible = False
        txtTempoCobrado.Visible = False
        txtTempoRealizado.Visible = False
        dtpPrevisao.Visible = False
        btnEncerrado.Visible = False
        lblPrevisao.Visible = False
        ' Starts unchecked so a forecast date is saved only if the user checks the picker, as the
        ' test in btnSalvar_Click requires.
        dtpPrevisao.Checked = False

        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            ' Only the "ADMINISTRADOR" profile sees the time fields and the close button;
            ' btnSalvar_Click and salvarInteracao repeat this check.
            If getPerfilUsuarioID(conn, frmMenu.usuarioLogadoID) = "ADMINISTRADOR" Then
                lblServico.Visible = True
                txtTempoCobrado.Visible = True
                txtTempoRealizado.Visible = True
                btnEncerrado.Visible = True
            End If
        End Using

        ' Wrapping plus AutoResizeRows after loading lets long interaction texts show in full.
        dtgInteracao.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        dtgInteracao.AllowUserToAddRows = False
        carregarDadosChamado()
        dtgInteracao.AutoResizeRows()

    End Sub
    ''' <summary>
    ''' Escape closes the form; Enter moves focus with a Tab except while txtAssunto has focus,
    ''' where the key is left to the text box.
    ''' </summary>
    Private Sub frmCadastrarChamado_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        If txtAssunto.Focused = False Then
            If e.KeyCode = Keys.Enter Then
                SendKeys.Send("{Tab}")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills the form from the chamado row and its interactions, then clears the highlight if it
    ''' was for the current user.
    ''' </summary>
    Sub carregarDadosChamado()
        lblId.Text = chamadoID
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Dim penditeDestacar As Boolean = False
            strSQL = "SELECT  descricao, tipo, grupo, data_previsao, data_abertura, usuario_abertura_id, usuario_responsavel_id, situacao, destacar_usuario" & vbCrLf
            strSQL += "FROM chamado" & vbCrLf
            strSQL += "WHERE id=" & chamadoID & vbCrLf
            ' Reset so that only a row actually returned by the query marks the ticket as
            ' existing.
            existe = False
            Dim RdAux As IDataReader = getReader(conn, strSQL)
            While RdAux.Read()
                usuarioAbertura = mCInt(RdAux("usuario_abertura_id"))
                usuarioResponsavel = mCInt(RdAux("usuario_responsavel_id"))
                cbxGrupo.Text = "" & RdAux("grupo")
                cbxTipo.Text = "" & RdAux("tipo")
                existe = True
                ' Only the responsible user sees the forecast picker and close button, filled with
                ' the stored date but unchecked so saving does not rewrite it unless rechecked.
                If frmMenu.usuarioLogadoID = mCInt(RdAux("usuario_responsavel_id")) Then
                    btnEncerrado.Visible = True
                    dtpPrevisao.Visible = True
                    lblPrevisao.Visible = True
                    dtpPrevisao.Text = "" & RdAux("data_previsao")
                    dtpPrevisao.Checked = False
                End If
                ' Group and type are locked once the row exists; they are written only on insert.
                cbxGrupo.Enabled = False
                cbxTipo.Enabled = False

                ' 4 is the situacao Button1_Click writes when closing, so a closed ticket loses
                ' both save and close buttons.
                If mCInt(RdAux("situacao")) = 4 Then
                    btnEncerrado.Visible = False
                    btnSalvar.Visible = False
                End If
                ' destacar_usuario holds the id of the user to highlight; a match is cleared at
                ' the end of this method so the highlight shows once.
                If mCInt(RdAux("destacar_usuario")) = frmMenu.usuarioLogadoID Then
                    penditeDestacar = True
                End If
            End While

            RdAux.Close()

            'Interações
            Dim arrAnexos As New ArrayList
            strSQL = "SELECT usuario_id, data, descricao, extensao, data_servico_inicial, data_servico_final" & vbCrLf
            strSQL += "FROM chamado_interacao" & vbCrLf
            strSQL += "WHERE chamado_id=" & chamadoID & vbCrLf
            strSQL += "ORDER BY sequencia" & vbCrLf
            ' Rows are added in sequencia order, so grid row i matches sequencia i+1 as long as
            ' the values run 1, 2, 3 as salvarInteracao assigns them; dtgInteracao_CellClick
            ' relies on this.
            RdAux = getReader(conn, strSQL)
            While RdAux.Read()
                dtgInteracao.Rows.Add()
                dtgInteracao.Rows(dtgInteracao.RowCount - 1).ReadOnly = True
                dtgInteracao.Item("data", dtgInteracao.RowCount - 1).Value = "" & RdAux("data")
                dtgInteracao.Item("usuario", dtgInteracao.RowCount - 1).Value = mCInt(RdAux("usuario_id"))
                dtgInteracao.Item("descricao", dtgInteracao.RowCount - 1).Value = "" & RdAux("descricao")
                ' The Tag keeps the extension for dtgInteracao_CellClick; image 0 marks a row with
                ' an attachment and image 1 one without.
                dtgInteracao.Item("anexo", dtgInteracao.RowCount - 1).Tag = "" & RdAux("extensao")
                If ("" & RdAux("extensao")) <> "" Then
                    dtgInteracao.Item("anexo", dtgInteracao.RowCount - 1).Value = ImageList1.Images(0)
                Else
                    dtgInteracao.Item("anexo", dtgInteracao.RowCount - 1).Value = ImageList1.Images(1)
                End If
                'Controle de tempo
                If IsDate(RdAux("data_servico_inicial")) Then
                    Dim tempo As Long = DateDiff(DateInterval.Day, RdAux("data_servico_inicial"), RdAux("data_servico_final"))
                End If

            End While
            RdAux.Close()
            ' Names are resolved after the reader is closed because getNomeUsuarioID uses the same
            ' connection, and Npgsql does not run a second command while a reader is open.
            For i = 0 To dtgInteracao.RowCount - 1
                dtgInteracao.Item("usuario", i).Value = getNomeUsuarioID(conn, dtgInteracao.Item("usuario", i).Value) & ""
            Next

            ' Applied after the row handling so view mode always hides the buttons, whatever the
            ' responsible user or situacao checks showed.
            If viewMode Then
                gbxDados.Enabled = False
                btnSalvar.Visible = False
                btnEncerrado.Visible = False
            End If

            If penditeDestacar Then
                strSQL = "UPDATE chamado set destacar_usuario=NULL WHERE id=" & chamadoID
                Dim CommandAux As New NpgsqlCommand
                CommandAux.Connection = conn
                CommandAux.CommandText = strSQL
                CommandAux.ExecuteNonQuery()
            End If

        End Using
    End Sub

    ''' <summary>
    ''' Validates, writes the chamado row, then appends the text as an interaction and closes the
    ''' form only if both writes succeeded.
    ''' </summary>
    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click

        If txtAssunto.Text = "" Then
            MsgBox("Informe a descricao do chamado.", MsgBoxStyle.OkOnly, "Impossível salvar")
            Exit Sub
        End If
        If cbxTipo.Text = "" Then
            MsgBox("É necessário selecionar um tipo.", MsgBoxStyle.OkOnly, "Impossível salvar")
            Exit Sub
        End If

        If cbxGrupo.Text = "" Then
            MsgBox("É necessário selecionar um grupo.", MsgBoxStyle.OkOnly, "Impossível salvar")
            Exit Sub
        End If

        If MsgBox("Confirma cadastro?", MsgBoxStyle.OkCancel, "Confirmação") = MsgBoxResult.Cancel Then
            Exit Sub
        End If

        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()

            ' For admins both time fields are required because salvarInteracao stores them with
            ' the interaction.
            If getPerfilUsuarioID(conn, frmMenu.usuarioLogadoID) = "ADMINISTRADOR" Then
                If txtTempoCobrado.Text & "" = "" Then
                    MsgBox("Informe o tempo de serviço.", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                If txtTempoRealizado.Text & "" = "" Then
                    MsgBox("Informe o tempo realizado.", MsgBoxStyle.Critical)
                    Exit Sub
                End If
            End If
            Dim RdAux As IDataReader

            ' New id is the current maximum plus one, e.g. MAX(id)=41 gives 42; lblId.Text carries
            ' it into salvarInteracao.
            If Not existe Then
                strSQL = "SELECT MAX(id) FROM chamado "
                RdAux = getReader(conn, strSQL)
                While RdAux.Read()
                    lblId.Text = mCInt(RdAux(0))
                End While
                RdAux.Close()
                lblId.Text = mCInt(lblId.Text) + 1
            End If


            Dim GerarAviso As Boolean = False
            Dim Ldados As New Dictionary(Of String, String)()
            Dim Lchaves As New Dictionary(Of String, String)()
            Dim nomeTabela As String = "chamado"
            If Not existe Then
                Lchaves.Add("id", cSQLNumber(lblId.Text))
                Ldados.Add("descricao", cSQLString(UCase(txtAssunto.Text)))
                Ldados.Add("grupo", cSQLString(UCase(cbxGrupo.Text)))
                Ldados.Add("tipo", cSQLString(UCase(cbxTipo.Text)))
                Ldados.Add("data_abertura", cTimeStampSQL(CStr(Now)))
                Ldados.Add("situacao", "1")
                Ldados.Add("visualizado", "False")
                Ldados.Add("usuario_abertura_id", frmMenu.usuarioLogadoID)
            Else
                Lchaves.Add("id", cSQLNumber(lblId.Text))
                ' The Integer is tested as a Boolean, so any nonzero responsible id gives situacao
                ' 3 and 0 gives 1.
                If mCInt(usuarioResponsavel) Then
                    Ldados.Add("situacao", "3")
                Else
                    Ldados.Add("situacao", "1")
                End If
                ' The forecast is written only by the responsible user, since only they see the
                ' picker, and only when it was checked.
                If dtpPrevisao.Visible And dtpPrevisao.Checked Then
                    Ldados.Add("data_previsao", cDateSQL(CStr(dtpPrevisao.Value)))
                End If
                ' When the saver is not the responsible user, visualizado goes back to False.
                If dtpPrevisao.Visible = False Then
                    Ldados.Add("visualizado", "False")
                End If

                ' Highlights the other party: with opener 5 and responsible 9, user 5 saving
                ' highlights 9 and anyone else highlights 5.
                Dim usuarioAvisoID As Integer = usuarioAbertura
                If frmMenu.usuarioLogadoID = usuarioAbertura Then
                    usuarioAvisoID = usuarioResponsavel
                End If
                Ldados.Add("destacar_usuario", usuarioAvisoID)
            End If
            ' The existe argument selects insert or update; a non-empty return is the error text
            ' and leaves existe unchanged.
            Dim erroSQL As String = SalvarSql(conn, Lchaves, Ldados, nomeTabela, existe)
            If erroSQL <> "" Then
                MsgBox("Erro ao salvar chamado." & vbCrLf & vbCrLf & erroSQL, MsgBoxStyle.Critical, "Erro")
                Exit Sub
            End If
            ' Marks the row as existing so a retry after a failed interaction updates instead of
            ' inserting a new id.
            existe = True
        End Using

        ' The interaction uses its own connection after the chamado is written; if it fails, the
        ' chamado row stays and the form stays open.
        salvarInteracao()
        If Not interacaoSalva Then Exit Sub
        MsgBox("Chamado cadastrado com sucesso.", MsgBoxStyle.Information, "Sucesso")
        Me.Close()
    End Sub

    Private Sub frmCadastrarNucleo_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing


    End Sub

    ''' <summary>
    ''' The last column holds the attachment icon; RowIndex -1 is the header and is ignored.
    ''' </summary>
    Private Sub dtgInteracao_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgInteracao.CellClick
        If e.ColumnIndex = dtgInteracao.ColumnCount - 1 AndAlso e.RowIndex >= 0 Then

            'Se possui anexo
            If dtgInteracao.Item(dtgInteracao.ColumnCount - 1, e.RowIndex).Tag <> "" Then
                Try
                    Dim filePath As String = System.IO.Path.GetTempPath + "anexo"
                    ' Trailing dots and spaces are trimmed, and any invalid file-name character is
                    ' refused so the extension cannot change the temp file's folder.
                    Dim extensaoAnexo As String = (CStr(dtgInteracao.Item("anexo", e.RowIndex).Tag) & "").TrimEnd("."c, " "c)
                    If extensaoAnexo.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 Then
                        MsgBox("Erro ao abrir anexo: " & vbCrLf & vbCrLf & "Extensão de arquivo inválida.")
                        Exit Sub
                    End If
                    ' With an extension "pdf" the file becomes the temp folder plus
                    ' "anexoanexo.pdf", overwritten on each open.
                    Dim arquivoAnexo As String = filePath & "anexo." & extensaoAnexo
                    Dim bytesAnexo() As Byte
                    Using conn As Npgsql.NpgsqlConnection = ConexaoDB.GetConnection("")
                        conn.Open()
                        ' Grid row index plus one gives the interaction's sequencia.
                        Dim cmd As Npgsql.NpgsqlCommand = New Npgsql.NpgsqlCommand("SELECT anexo FROM chamado_interacao WHERE chamado_id=" & chamadoID & " AND sequencia=" & e.RowIndex + 1, conn)
                        ' TryCast yields Nothing when the column is not a byte array;
                        ' WriteAllBytes then throws and the Catch shows the message.
                        bytesAnexo = TryCast(cmd.ExecuteScalar, Byte())
                    End Using
                    System.IO.File.WriteAllBytes(arquivoAnexo, bytesAnexo)
                    ' Extensions listed in PATHEXT are only shown selected in Explorer; other
                    ' files open with their associated program.
                    If ExtensaoExecutavel(Path.GetExtension(arquivoAnexo)) Then
                        Process.Start("explorer.exe", "/select,""" & arquivoAnexo & """")
                    Else
                        Process.Start(arquivoAnexo)
                    End If
                Catch erro As Exception
                    MsgBox("Erro ao abrir anexo: " & vbCrLf & vbCrLf & erro.Message)
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Compares a dotted extension with each PATHEXT entry ignoring case, e.g. ".exe" against
    ''' ".COM;.EXE" returns True; empty entries are skipped and a missing variable gives False.
    ''' </summary>
    Private Function ExtensaoExecutavel(ByVal ext As String) As Boolean
        If String.IsNullOrEmpty(ext) Then Return False
        Dim pathExt As String = Environment.GetEnvironmentVariable("PATHEXT") & ""
        For Each item As String In pathExt.Split(";"c)
            If item.Trim() <> "" AndAlso String.Equals(item.Trim(), ext, StringComparison.OrdinalIgnoreCase) Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Inserts the current text as the next interaction of the chamado in lblId.Text, adds any
    ''' attachment, and refreshes the notice row of the other party.
    ''' </summary>
    Sub salvarInteracao()
        Dim Ldados As New Dictionary(Of String, String)()
        Dim Lchaves As New Dictionary(Of String, String)()
        Dim nomeTabela As String = "chamado_interacao"

        Ldados.Clear()
        Lchaves.Clear()
        interacaoSalva = False
        Dim sequencia As Integer = 0
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            ' The next sequencia is the highest one plus one, so the first interaction of a
            ' chamado gets 1 and later ones follow in order.
            strSQL = "SELECT MAX(sequencia) FROM chamado_interacao WHERE chamado_id=" & lblId.Text
            Dim RdAux As IDataReader = getReader(conn, strSQL)
            While RdAux.Read()
                sequencia = mCInt(RdAux(0))
            End While
            RdAux.Close()
            sequencia += 1

            Lchaves.Add("chamado_id", lblId.Text)
            Lchaves.Add("sequencia", sequencia)

            Ldados.Add("usuario_id", frmMenu.usuarioLogadoID)
            Ldados.Add("descricao", cSQLString(txtAssunto.Text))
            Ldados.Add("data", cTimeStampSQL(CStr(Now)))
            If getPerfilUsuarioID(conn, frmMenu.usuarioLogadoID) = "ADMINISTRADOR" Then
                ' Times go through mCInt before storage, so the column receives the same whole
                ' number the Leave handlers show.
                Ldados.Add("tempo_minutos", cSQLNumber(CStr(mCInt(txtTempoCobrado.Text))))
                Ldados.Add("tempo_realizado", cSQLNumber(CStr(mCInt(txtTempoRealizado.Text))))
            End If

            ' False always inserts, as each save adds a new interaction row.
            Dim erroSQL As String = SalvarSql(conn, Lchaves, Ldados, nomeTabela, False)
            If erroSQL <> "" Then
                MsgBox("Erro ao salvar interação." & vbCrLf & vbCrLf & erroSQL, MsgBoxStyle.Critical, "Erro")
                Exit Sub
            End If
            interacaoSalva = True

            ' The attachment is written by a separate UPDATE after the row exists, with the bytes
            ' bound as a parameter.
            If extensao <> "" Then
                Dim CommandAux As New NpgsqlCommand("UPDATE chamado_interacao set anexo=@anexo, extensao=" & cSQLString(extensao) & " WHERE chamado_id=" & lblId.Text _
                                                    & " AND sequencia= " & sequencia, conn)
                CommandAux.Parameters.AddWithValue("@anexo", bytes)
                CommandAux.ExecuteNonQuery()
            End If

            Dim CommandAux2 As New NpgsqlCommand
            Dim usuarioID As Integer
            ' Same other-party rule as destacar_usuario in btnSalvar_Click: the opener notifies
            ' the responsible user, anyone else notifies the opener.
            If usuarioAbertura = frmMenu.usuarioLogadoID Then
                usuarioID = usuarioResponsavel
            Else
                usuarioID = usuarioAbertura
            End If
            Try
                ' A zero id skips the notice; DELETE then INSERT replaces that user's earlier row,
                ' and errors are swallowed so a failed notice never clears interacaoSalva.
                If mCInt(usuarioID) Then
                    CommandAux2.Connection = conn
                    CommandAux2.CommandText = "DELETE FROM chamado_aviso WHERE usuario_id=" & usuarioID
                    CommandAux2.ExecuteNonQuery()
                    CommandAux2.Connection = conn
                    CommandAux2.CommandText = "INSERT INTO chamado_aviso (usuario_id, pendente) VALUES (" & usuarioID & ",1)"
                    CommandAux2.ExecuteNonQuery()
                End If
            Catch ex As Exception

            End Try
        End Using

    End Sub
    ''' <summary>
    ''' Performs the same chamado write as btnSalvar_Click without its validation, confirmation or
    ''' admin time checks; used by the close button for a ticket not yet saved.
    ''' </summary>
    Sub salvarChamado()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()

            Dim RdAux As IDataReader

            If Not existe Then
                strSQL = "SELECT MAX(id) FROM chamado "
                RdAux = getReader(conn, strSQL)
                While RdAux.Read()
                    lblId.Text = mCInt(RdAux(0))
                End While
                RdAux.Close()
                lblId.Text = mCInt(lblId.Text) + 1
            End If


            Dim GerarAviso As Boolean = False
            Dim Ldados As New Dictionary(Of String, String)()
            Dim Lchaves As New Dictionary(Of String, String)()
            Dim nomeTabela As String = "chamado"
            If Not existe Then
                Lchaves.Add("id", cSQLNumber(lblId.Text))
                Ldados.Add("descricao", cSQLString(UCase(txtAssunto.Text)))
                Ldados.Add("grupo", cSQLString(UCase(cbxGrupo.Text)))
                Ldados.Add("tipo", cSQLString(UCase(cbxTipo.Text)))
                Ldados.Add("data_abertura", cTimeStampSQL(CStr(Now)))
                Ldados.Add("situacao", "1")
                Ldados.Add("visualizado", "False")
                Ldados.Add("usuario_abertura_id", frmMenu.usuarioLogadoID)
            Else
                Lchaves.Add("id", cSQLNumber(lblId.Text))
                If mCInt(usuarioResponsavel) Then
                    Ldados.Add("situacao", "3")
                Else
                    Ldados.Add("situacao", "1")
                End If
                If dtpPrevisao.Visible And dtpPrevisao.Checked Then
                    Ldados.Add("data_previsao", cDateSQL(CStr(dtpPrevisao.Value)))
                End If

                If dtpPrevisao.Visible = False Then
                    Ldados.Add("visualizado", "False")
                End If
                Dim usuarioAvisoID As Integer = usuarioAbertura
                If frmMenu.usuarioLogadoID = usuarioAbertura Then
                    usuarioAvisoID = usuarioResponsavel
                End If
                Ldados.Add("destacar_usuario", usuarioAvisoID)
            End If
            Dim erroSQL As String = SalvarSql(conn, Lchaves, Ldados, nomeTabela, existe)
            If erroSQL <> "" Then
                MsgBox("Erro ao salvar chamado." & vbCrLf & vbCrLf & erroSQL, MsgBoxStyle.Critical, "Erro")
                Exit Sub
            End If
            existe = True

        End Using
    End Sub

    ''' <summary>
    ''' Close path: ensure the chamado row exists, save the text as an interaction, then store it as
    ''' conclusao with situacao 4; each step stops the sequence on failure.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnEncerrado.Click

        If txtAssunto.Text = "" Then
            MsgBox("Informe a descricao do chamado.", MsgBoxStyle.OkOnly, "Impossível salvar")
            Exit Sub
        End If
        If MsgBox("Confirma encerramento do chamado?", MsgBoxStyle.YesNo, "Encerrar chamado") = MsgBoxResult.No Then
            Exit Sub
        End If
        If Not existe Then

            salvarChamado()
            ' existe turns True only if salvarChamado's write succeeded, so a failed insert ends
            ' here.
            If Not existe Then Exit Sub
        End If
        salvarInteracao()
        If Not interacaoSalva Then Exit Sub
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()

            Dim Ldados As New Dictionary(Of String, String)()
            Dim Lchaves As New Dictionary(Of String, String)()
            Dim nomeTabela As String = "chamado"
            Lchaves.Add("id", cSQLNumber(lblId.Text))
            Ldados.Add("conclusao", cSQLString(UCase(txtAssunto.Text)))
            Ldados.Add("data_encerramento", cTimeStampSQL(CStr(Now)))
            Ldados.Add("situacao", "4")
            ' existe is True here, so this is always an update of the row saved above.
            Dim erroSQL As String = SalvarSql(conn, Lchaves, Ldados, nomeTabela, existe)
            If erroSQL <> "" Then
                MsgBox("Erro ao encerrar chamado." & vbCrLf & vbCrLf & erroSQL, MsgBoxStyle.Critical, "Erro")
                Exit Sub
            End If

        End Using
        MsgBox("Chamado encerrado com sucesso.", MsgBoxStyle.Information, "Sucesso")
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads a file as the pending attachment; an empty path from RetornaCaminhoArquivo ends
    ''' without changes.
    ''' </summary>
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        Dim caminhoArquivo As String = RetornaCaminhoArquivo()
        If caminhoArquivo = "" Then
            Exit Sub
        End If
        Dim UploadFile As New IO.FileInfo(caminhoArquivo)
        ' Limit is 750000 bytes, so a 800000-byte file is refused and any earlier attachment stays
        ' pending.
        If UploadFile.Length > 750000 Then
            MsgBox("O tamanho do arquivo não pode ser superior a 750kb.", MsgBoxStyle.Critical, "Erro")
        Else
            ' The extension is kept without its dot, e.g. ".pdf" becomes "pdf".
            extensao = Replace(Path.GetExtension(caminhoArquivo), ".", "")
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'transforma o arquivo em um array de bytes
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim upload As IO.FileInfo = New IO.FileInfo(caminhoArquivo)
            Dim Tam As Long = upload.Length
            Dim revisedByteStream As New IO.FileStream(caminhoArquivo, IO.FileMode.Open, IO.FileAccess.Read)
            Dim binReader As New IO.BinaryReader(revisedByteStream)
            ' The whole file is read at once; the size limit keeps the Long length well inside the
            ' Integer that ReadBytes takes.
            Dim fileByteArray As Byte() = binReader.ReadBytes(Tam)
            binReader.Close()
            revisedByteStream.Close()
            ' The bytes stay pending until the next salvarInteracao writes them.
            bytes = fileByteArray
        End If
    End Sub

    ''' <summary>
    ''' Normalizes the text to a whole number through mCInt when focus leaves.
    ''' </summary>
    Private Sub txtTempoCobrado_Leave(sender As Object, e As EventArgs) Handles txtTempoCobrado.Leave
        txtTempoCobrado.Text = mCInt(txtTempoCobrado.Text)

    End Sub

    ''' <summary>
    ''' Same normalization as txtTempoCobrado, so the saved tempo_realizado matches what is shown.
    ''' </summary>
    Private Sub txtTempoRealizado_Leave(sender As Object, e As EventArgs) Handles txtTempoRealizado.Leave
        txtTempoRealizado.Text = mCInt(txtTempoRealizado.Text)
    End Sub

    ''' <summary>
    ''' Exports the interaction grid as shown.
    ''' </summary>
    Private Sub btnExportarExcel_Click(sender As Object, e As EventArgs) Handles btnExportarExcel.Click
        exportarExcel(dtgInteracao, True)
    End Sub
End Class
