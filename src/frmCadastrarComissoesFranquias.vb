' Edits one row of comissionados_franquias: a caller sets comissionadoId, and on load a nonzero id
' fills the fields from that row while zero shows "Novo". Saving checks the name and CPF/CNPJ,
' takes the id back from lblId, and gives a new record MAX(id)+1 through getNewID. It then builds
' key and field dictionaries of SQL literals and passes them to GalrovioMod.SalvarSql inside a
' transaction. Closing the form runs the search on frmComissoesFranquias.
Imports Npgsql
Imports NpgsqlTypes

Public Class frmCadastrarComissoesFranquias
    Dim strSQL As String
    ''' <summary>
    ''' Set by the caller before the form loads, with 0 meaning a new record; btnSalvar_Click
    ''' overwrites it with the id it saves under.
    ''' </summary>
    Public comissionadoId As Integer
    Dim dicComissoes As New Dictionary(Of Integer, Comissao)
    Dim dicDepartamentos As New Dictionary(Of Integer, String)
    Dim dicLicenciados As New Dictionary(Of Integer, String)
    Dim listaEstados As New List(Of String)

    Private Sub frmCadastrarComissoes_Load(sender As Object, e As EventArgs) Handles Me.Load
        carregaComissionado()
    End Sub

    Sub carregaComissionado()
        dicComissoes.Clear()

        If Me.comissionadoId = 0 Then
            lblId.Text = "Novo"
        Else
            strSQL = "SELECT c.name, c.inscription, valor_fixo,perc_comissao, observacoes, ativo " +
                    "FROM comissionados_franquias c" + vbCrLf
            strSQL = strSQL + " WHERE id= " & Me.comissionadoId & vbCrLf
            Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
                conn.Open()
                Using rdLeitura As IDataReader = GalrovioMod.getReader(conn, strSQL)
                    ' If no row matches, nothing here runs, so the fields keep their current
                    ' contents.
                    While rdLeitura.Read
                        lblId.Text = Me.comissionadoId
                        txtNome.Text = rdLeitura("name") & ""
                        txtCpfCnpj.Text = rdLeitura("inscription") & ""
                        txtValorFixo.Text = Ultis.mCDec(rdLeitura("valor_fixo"))
                        txtPercComissao.Text = Ultis.mCDec(rdLeitura("perc_comissao"))
                        txtObservacoes.Text = rdLeitura("observacoes") & ""
                        ' This only ever checks the box, so an inactive row leaves chkAtivo in
                        ' whatever state it already had.
                        If rdLeitura("ativo") = "True" Then
                            chkAtivo.Checked = True
                        End If
                    End While
                    rdLeitura.Close()
                End Using
            End Using
        End If

    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click    'Editado em 08/08/2024
        Dim strTabela As String = "comissionados_franquias"
        Dim dicTabelaChavesSql As New Dictionary(Of String, String)
        Dim dicTabelaCamposSql As New Dictionary(Of String, String)
        Dim mensagemErro As String
        Dim existe As Boolean

        If txtNome.Text & "" = "" Then
            MsgBox("Informe o nome do comissionado.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If txtCpfCnpj.Text & "" = "" Then
            MsgBox("Informe o Cpf/Cnpj do comissionado.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' The id comes from lblId rather than the field. After the first save of a new record,
        ' lblId holds the assigned id, so a second click saves the same row again instead of
        ' creating another.
        Me.comissionadoId = Ultis.mCInt(lblId.Text)

        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            existe = True

            If Me.comissionadoId = 0 Then
                ' The new id is read before the transaction starts.
                Me.comissionadoId = Me.getNewID(conn)
                lblId.Text = Ultis.mCInt(Me.comissionadoId)
                existe = False
            End If

            Dim transacao As NpgsqlTransaction = Nothing
            Try
                transacao = conn.BeginTransaction()

                ' Values are stored already quoted and formatted as SQL literals, so SalvarSql
                ' receives text ready to place in a statement.
                dicTabelaChavesSql.Add("id", Me.comissionadoId)
                dicTabelaCamposSql.Add("name", GalrovioMod.cSQLString(txtNome.Text))
                dicTabelaCamposSql.Add("inscription", GalrovioMod.cSQLString(txtCpfCnpj.Text))
                dicTabelaCamposSql.Add("valor_fixo", GalrovioMod.cSQLNumber(Ultis.mCDec(txtValorFixo.Text)))
                dicTabelaCamposSql.Add("perc_comissao", GalrovioMod.cSQLNumber(Ultis.mCDec(txtPercComissao.Text)))
                dicTabelaCamposSql.Add("observacoes", GalrovioMod.cSQLString(txtObservacoes.Text))
                If chkAtivo.Checked Then
                    ' The boolean column is written as the PostgreSQL literals 't' and 'f'.
                    dicTabelaCamposSql.Add("ativo", "'t'")
                Else
                    dicTabelaCamposSql.Add("ativo", "'f'")
                End If

                ' An empty string means success; any other text is the error message, and the
                ' transaction is rolled back.
                mensagemErro = GalrovioMod.SalvarSql(conn, dicTabelaChavesSql, dicTabelaCamposSql, strTabela, existe)
                If mensagemErro <> "" Then
                    transacao.Rollback()
                    MsgBox("Erro ao salvar comissionado" & vbNewLine & vbNewLine &
                    "Mensagem do sistema: " & vbNewLine & mensagemErro)

                    Exit Sub
                End If

                transacao.Commit()

                ' Name is late-bound on sender, so the success message appears only when this
                ' handler was raised by btnSalvar itself.
                If sender.name = "btnSalvar" Then
                    MsgBox("Comissões registradas com sucesso.", MsgBoxStyle.Information)
                End If

            Catch ex As Exception
                transacao.Rollback()
                MsgBox("Erro ao salvar." & vbNewLine & vbNewLine &
                "Mensagem do sistema: " & vbNewLine & ex.Message)

                Exit Sub
            End Try
        End Using
    End Sub


    ''' <summary>
    ''' Returns one more than the largest stored id, so if the highest id is 41 the result is 42.
    ''' </summary>
    Public Function getNewID(conexao As NpgsqlConnection) As Integer
        Dim idr As Integer = 0

        strSQL = "SELECT MAX(id) FROM comissionados_franquias"
        Using rd As IDataReader = GalrovioMod.getReader(conexao, strSQL)
            While rd.Read
                idr = Ultis.mCInt(rd(0))
            End While
            rd.Close()
        End Using
        Return idr + 1

    End Function

    Private Sub frmCadastrarComissoes_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Reruns the list form's search so it shows what was saved here.
        frmComissoesFranquias.btnPesquisa_Click(sender, e)
    End Sub
End Class
