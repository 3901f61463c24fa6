Imports Npgsql
Public Class frmCadastrarComplementoFranquia

    ''' <summary>
    ''' Read-only outside the constructor, which sets it through the backing field _isEdicao. It
    ''' chooses UPDATE or INSERT in salvar, turns the duplicate check on or off, decides whether the
    ''' form closes after saving and whether picking a franchise fills txtNomeNota.
    ''' </summary>
    Private ReadOnly Property isEdicao As Boolean = False

    ''' <summary>
    ''' Holds the franquia_id values already present in licensed_franquia. It is reloaded at
    ''' construction and after each insert, and verificaCamposObrigatorios uses it to refuse a
    ''' second record for the same franchise.
    ''' </summary>
    Private licenciadosCadastrados As New List(Of Integer)
    ''' <summary>
    ''' Last accepted text of txtMillenium. It is passed ByRef to ValidIntegerTextBox, which updates
    ''' it when the input is all digits and writes it back into the box otherwise.
    ''' </summary>
    Private textoTextBox As String = ""

#Region "Construtores"

    ''' <summary>
    ''' Inicia o formulário no modo de cadastro, ou no modo de edição quando franquia_id for maior que zero.
    ''' </summary>
    Sub New(Optional franquia_id As Integer = -1)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If franquia_id > 0 Then _isEdicao = True

        ' Must run before populaCampos, because populaCampos selects combo entries by matching
        ' them against the items loaded here.
        populaCbx()

        ' Loads the existing ids before any save, so the duplicate check has data even on the
        ' first click.
        atualizaLicenCadastrados()

        ToolTip1.SetToolTip(txtVencRoy, "Exemplo: 30/45/60")

        If isEdicao Then
            Me.Text = "Editar Complemento Franquia"

            ' Fills every field from the stored row for this franquia_id.
            populaCampos(franquia_id)

            ' The UPDATE is keyed on the selected franchise's id, so changing it here would
            ' redirect the update to another row.
            cbxFranquia.Enabled = False

            ' Takes the box's current content as the baseline that ValidIntegerTextBox restores
            ' when invalid input is typed.
            textoTextBox = txtMillenium.Text
        End If

    End Sub


#End Region


#Region "Funções Primárias"

    ''' <summary>
    ''' Salva no banco de dados ou atualiza o registro já existente.
    ''' </summary>
    Private Sub salvar()

        ' pegaObj has already shown a message when it returns Nothing, so the method just stops
        ' without touching the database.
        Dim newComp As ComplementoFechamento = pegaObj()
        If IsNothing(newComp) Then Exit Sub

        Dim qry As String

        If isEdicao Then
            ' Each value is turned into an SQL literal by the adapta helpers. Empty text becomes
            ' null, and other text is quoted with its single quotes doubled, so a'b becomes
            ' 'a''b'. The row is matched by the selected franchise's id.
            qry = String.Format("UPDATE licensed_franquia
                        SET modificationdate=Now()
                        ,email_roy={0}
                        ,email_mkt={1}
                        ,email_prt={2}
                        ,email_rep={3}
                        ,venc_roy={4}
                        ,venc_mkt={5}
                        ,venc_prt={6}
                        ,venc_rep={7}
                        ,emp_mes_inicio={8}
                        ,emp_mes_fim={9}
                        ,emp_valor_mensal={10}
                        ,tipo={11}
                        ,parcela={12}
                        ,cliente={13}
                        ,nome_nota={14}
                        WHERE franquia_id={15};
", adaptaStringNaQuery(newComp.email_roy),
   adaptaStringNaQuery(newComp.email_mkt),
   adaptaStringNaQuery(newComp.email_prt),
   adaptaStringNaQuery(newComp.email_rep),
   adaptaStringNaQuery(newComp.venc_roy),
   adaptaStringNaQuery(newComp.venc_mkt),
   adaptaStringNaQuery(newComp.venc_prt),
   adaptaStringNaQuery(newComp.venc_rep),
   adaptaDataNaQuery(newComp.emp_mes_inicio),
   adaptaDataNaQuery(newComp.emp_mes_fim),
   cSQLDoubleNumber(newComp.emp_valor_mensal),
   adaptaStringNaQuery(newComp.tipo),
   adaptaStringNaQuery(newComp.parcela),
   adaptaIntegerNaQuery(newComp.cliente),
   adaptaStringNaQuery(newComp.nome_nota),
   newComp.licensed_id)

            Using objConn As Npgsql.NpgsqlConnection = ConexaoDB.GetConnection("")
                objConn.Open()
                ' The finished statement is handed to getReader on the open connection; the Using
                ' block closes the connection afterwards.
                GalrovioMod.getReader(objConn, qry)
            End Using


        Else
            ' Both timestamps get Now() and id_millenium is always written as null; franquia_id is
            ' inserted as the raw integer from the selected franchise.
            qry = String.Format("
                INSERT INTO licensed_franquia(franquia_id, modificationdate,registrationdate,email_roy,email_mkt,email_prt,email_rep,
                venc_roy,venc_mkt,venc_prt,venc_rep,emp_mes_inicio,emp_mes_fim,emp_valor_mensal,tipo,parcela,id_millenium,cliente,nome_nota)
                VALUES( {0}
                    ,Now()
                    ,Now()
                    ,{1}
                    ,{2}
                    ,{3}
                    ,{4}
                    ,{5}
                    ,{6}
                    ,{7}
                    ,{8}
                    ,{9}
                    ,{10}
                    ,{11}
                    ,{12}
                    ,{13}
                    ,null
                    ,{14}
                    ,{15}
                );
",
   newComp.licensed_id,
   adaptaStringNaQuery(newComp.email_roy),
   adaptaStringNaQuery(newComp.email_mkt),
   adaptaStringNaQuery(newComp.email_prt),
   adaptaStringNaQuery(newComp.email_rep),
   adaptaStringNaQuery(newComp.venc_roy),
   adaptaStringNaQuery(newComp.venc_mkt),
   adaptaStringNaQuery(newComp.venc_prt),
   adaptaStringNaQuery(newComp.venc_rep),
   adaptaDataNaQuery(newComp.emp_mes_inicio),
   adaptaDataNaQuery(newComp.emp_mes_fim),
   cSQLDoubleNumber(newComp.emp_valor_mensal),
   adaptaStringNaQuery(newComp.tipo),
   adaptaStringNaQuery(newComp.parcela),
   adaptaIntegerNaQuery(newComp.cliente),
   adaptaStringNaQuery(newComp.nome_nota))

            Using objConn As Npgsql.NpgsqlConnection = ConexaoDB.GetConnection("")
                objConn.Open()
                GalrovioMod.getReader(objConn, qry)
            End Using

        End If

        ' Resets the form so another franchise can be entered right away.
        limpaCampos()

        ' Edit mode ends here. In insert mode the id list is reloaded so the franchise just saved
        ' is now rejected as a duplicate.
        If isEdicao Then Me.Close() Else atualizaLicenCadastrados()

        ' Asks the default instance of frmComplementoFranquia to reload its list so the saved data
        ' shows there.
        My.Forms.frmComplementoFranquia.CarregarFranquias()

    End Sub

    ''' <summary>
    ''' Retorna o objeto ComplementoFechamento a partir dos dados digitados pelo usuário. Se Nothing, algo deu errado.
    ''' </summary>
    ''' <returns></returns>
    Private Function pegaObj() As ComplementoFechamento

        Dim retorno As New ComplementoFechamento

        ' Returns Nothing when every check passes, otherwise the first error message found.
        Dim erroCampos As String = verificaCamposObrigatorios()

        If Not IsNothing(erroCampos) Then
            MsgBox(erroCampos, vbExclamation, "Erro de cadastro")
            Return Nothing
        End If

        ' The selected item is a Cliente, read late-bound. Index 0, the blank string, was already
        ' rejected by the validation.
        retorno.licensed_id = cbxFranquia.SelectedItem.id
        ' E-mail addresses are stored lowercased.
        retorno.email_roy = txtEmailRoy.Text.ToString.ToLower
        retorno.email_mkt = txtEmailMkt.Text.ToString.ToLower
        retorno.email_prt = txtEmailPrt.Text.ToString.ToLower
        retorno.email_rep = txtEmailRep.Text.ToString.ToLower

        retorno.venc_roy = txtVencRoy.Text.ToString
        retorno.venc_mkt = txtVencMkt.Text.ToString
        retorno.venc_prt = txtVencPrt.Text.ToString
        retorno.venc_rep = txtVencRep.Text.ToString

        ' A blank value is written back into the box as 0, so the user sees the zero that gets
        ' saved.
        If txtValorMensal.Text.Trim = "" Then
            txtValorMensal.Text = 0
        End If

        ' Validation has already confirmed that any text other than blank or "0" passes CDbl, so
        ' the conversion here does not fail on those inputs.
        retorno.emp_valor_mensal = CDbl(txtValorMensal.Text)

        ' A zero value means no loan. The dates are set to DateTime.MinValue, which
        ' adaptaDataNaQuery turns into null because it falls before 1950. Tipo and parcela become
        ' Nothing and then null, and cSQLDoubleNumber also stores 0 as null.
        If IsNothing(retorno.emp_valor_mensal) Or retorno.emp_valor_mensal = 0 Then
            retorno.emp_mes_inicio = DateTime.MinValue
            retorno.emp_mes_fim = DateTime.MinValue
            retorno.tipo = Nothing
            retorno.parcela = Nothing

            retorno.emp_valor_mensal = 0

        Else
            ' Validation has ensured that tipo and parcela are not the blank first entry when a
            ' value is given.
            retorno.emp_mes_inicio = dtpEmpMesInicial.Value
            retorno.emp_mes_fim = dtpEmpMesFinal.Value
            retorno.tipo = cbxTipo.SelectedItem.ToString
            retorno.parcela = cbxParcela.SelectedItem.ToString
        End If


        ' Resolves the typed client code to the numeric CLIENTE key in the Firebird CLIENTES
        ' table, using the @cod parameter. If several rows match, the last one read wins.
        If txtCodCliente.Text.Trim <> "" Then
            Try
                Using fb As FirebirdSql.Data.FirebirdClient.FbConnection = ConexaoDB.GetConnectionComplementos(True)
                    fb.Open()
                    Dim queryfb As String = "Select CLIENTE from CLIENTES where COD_CLIENTE=@cod;"

                    Using fbcmd As New FirebirdSql.Data.FirebirdClient.FbCommand(queryfb, fb)
                        fbcmd.Parameters.AddWithValue("@cod", txtCodCliente.Text)
                        Using fbreader As FirebirdSql.Data.FirebirdClient.FbDataReader = fbcmd.ExecuteReader()
                            While fbreader.Read()
                                retorno.cliente = fbreader.Item("CLIENTE")
                            End While
                        End Using
                    End Using
                End Using
                ' When no row matched, cliente is still Nothing. Throwing sends that case to the
                ' same catch as a connection error, so both show "Cliente não encontrado." and
                ' cancel the save.
                If IsNothing(retorno.cliente) Then Throw New Exception
            Catch ex As Exception
                MsgBox("Cliente não encontrado.", vbExclamation, "Erro de cadastro")
                Return Nothing
            End Try
        End If

        If txtNomeNota.Text.Trim <> "" Then
            retorno.nome_nota = txtNomeNota.Text.ToString
        Else
            ' Without a typed name, the invoice name falls back to the franchise's corporate name.
            retorno.nome_nota = cbxFranquia.SelectedItem.razaoSocial
        End If


        Return retorno
    End Function

    ''' <summary>
    ''' Popula todos os elementos da combobox cbxFranquia.
    ''' </summary>
    Private Sub populaCbx()
        Dim query As String

        ' The blank entry at index 0 means "no selection" for verificaCamposObrigatorios,
        ' limpaCampos and cbxFranquia_SelectionChanged.
        cbxFranquia.Items.Add("")

        ' Only franchises with franquia_ativa = 't' are listed, sorted by corporate name.
        query = "select
	                                id,
	                                corporatename as franquiado,
                                    nome_personalizado
                              from
	                                client c
                              where
                                    1=1
                                    AND franquia_ativa ='t'
                              ORDER BY
                                    franquiado"

        Using objConn As Npgsql.NpgsqlConnection = ConexaoDB.GetConnection("")
            objConn.Open()

            Dim reader As IDataReader = getReader(objConn, query)

            Using reader

                Do While reader.Read
                    Dim objFranquiado As New Cliente

                    objFranquiado.id = Ultis.mCInt(reader("id"))
                    ' Appending "" turns a DBNull name into an empty string instead of failing the
                    ' assignment.
                    objFranquiado.razaoSocial = reader("franquiado") & ""
                    objFranquiado.fantasia = reader("nome_personalizado") & ""
                    cbxFranquia.Items.Add(objFranquiado)
                Loop
            End Using
        End Using

        ' These texts are saved verbatim in the tipo column, and populaCampos selects by exact
        ' text. Rewording an entry leaves existing records unmatched.
        cbxTipo.Items.Add("")
        cbxTipo.Items.Add("Desconta nota e boleto")
        cbxTipo.Items.Add("Desconta apenas Boleto")

        ' Same rule as cbxTipo: the stored parcela text must equal one of these strings to be
        ' selected on edit.
        cbxParcela.Items.Add("")
        cbxParcela.Items.Add("Rateado")
        cbxParcela.Items.Add("01 parcela")
        cbxParcela.Items.Add("02 parcela")
        cbxParcela.Items.Add("01 e 02 parcelas")
    End Sub


    ''' <summary>
    ''' Popula todos os campos do formulário baseados nos dados de licensed_franquia.
    ''' </summary>
    ''' <param name="franquia_id"></param>
    Private Sub populaCampos(franquia_id As Integer)
        Using objConn As Npgsql.NpgsqlConnection = ConexaoDB.GetConnection("")
            objConn.Open()
            ' The parameter is an Integer, so the concatenated text can only be a number.
            Dim qry As String = "SELECT * FROM licensed_franquia WHERE franquia_id=" & franquia_id.ToString
            Dim reader As IDataReader = getReader(objConn, qry)

            Using reader

                While reader.Read

                    ' Skips the blank string entry and selects the Cliente whose id equals
                    ' franquia_id. A franchise that is no longer active is not in the list, so
                    ' nothing gets selected.
                    For Each item In cbxFranquia.Items
                        If Not (IsNothing(item) Or item.ToString.Trim = "") Then
                            If item.id = franquia_id Then
                                cbxFranquia.SelectedIndex = cbxFranquia.Items.IndexOf(item)
                            End If
                        End If
                    Next

                    ' When the stored tipo is null, nothing is selected and the blank state
                    ' remains.
                    For Each item In cbxTipo.Items
                        If IsNothing(item) Or item.ToString.Trim = "" Then
                        Else
                            If IsNothing(reader("tipo")) Or IsDBNull(reader("tipo")) Then
                            ElseIf item.ToString = reader("tipo") Then
                                cbxTipo.SelectedIndex = cbxTipo.Items.IndexOf(item)
                            End If
                        End If
                    Next

                    For Each item In cbxParcela.Items
                        If IsNothing(item) Or item.ToString.Trim = "" Then
                        Else
                            If IsNothing(reader("parcela")) Or IsDBNull(reader("parcela")) Then
                            ElseIf item.ToString = reader("parcela") Then
                                cbxParcela.SelectedIndex = cbxParcela.Items.IndexOf(item)
                            End If
                        End If
                    Next

                    ' DBNull columns become empty text instead of raising a conversion error.
                    txtEmailRoy.Text = returnEmptyIfNothing(reader("email_roy"))
                    txtEmailMkt.Text = returnEmptyIfNothing(reader("email_mkt"))
                    txtEmailPrt.Text = returnEmptyIfNothing(reader("email_prt"))
                    txtEmailRep.Text = returnEmptyIfNothing(reader("email_rep"))

                    txtVencRoy.Text = returnEmptyIfNothing(reader("venc_roy"))
                    txtVencMkt.Text = returnEmptyIfNothing(reader("venc_mkt"))
                    txtVencPrt.Text = returnEmptyIfNothing(reader("venc_prt"))
                    txtVencRep.Text = returnEmptyIfNothing(reader("venc_rep"))

                    ' A null date shows as today. The value goes to a string in the current
                    ' culture and back through CDate in that same culture.
                    dtpEmpMesInicial.Value = CDate(returnNowDateIfNothing(reader("emp_mes_inicio")))
                    dtpEmpMesFinal.Value = CDate(returnNowDateIfNothing(reader("emp_mes_fim")))
                    txtValorMensal.Text = returnEmptyIfNothing(reader("emp_valor_mensal"))

                    ' Reverse lookup of the stored numeric client key into its COD_CLIENTE code,
                    ' with one silent retry. Trace: count=0, a failure leaves it silent and sets
                    ' count=1. A second failure shows the error, closes the form and sets count=2,
                    ' which ends the loop. A success adds 2 at either pass and also ends it.
                    If Not IsDBNull(reader("cliente")) Then
                        Dim count As Integer = 0
                        While count < 2
                            Try
                                Using fb As FirebirdSql.Data.FirebirdClient.FbConnection = ConexaoDB.GetConnectionComplementos(True)
                                    fb.Open()
                                    Dim queryfb As String = String.Format("Select COD_CLIENTE from CLIENTES where CLIENTE={0}", CInt(reader("cliente")))

                                    Using fbcmd As New FirebirdSql.Data.FirebirdClient.FbCommand(queryfb, fb)
                                        Using fbreader As FirebirdSql.Data.FirebirdClient.FbDataReader = fbcmd.ExecuteReader()
                                            While fbreader.Read()
                                                txtCodCliente.Text = fbreader.Item("COD_CLIENTE") & ""
                                            End While
                                        End Using
                                    End Using
                                End Using
                                count += 2
                            Catch ex As Exception
                                If Not count < 1 Then
                                    MsgBox("Erro ao carregar o banco de dados: " & ex.Message, MsgBoxStyle.Critical)
                                    Me.Close()
                                End If
                                count += 1

                            End Try
                        End While

                    End If

                    ' A null invoice name leaves the box empty. In edit mode the selection handler
                    ' does not fill it in.
                    If IsDBNull(reader("nome_nota")) Then
                        txtNomeNota.Text = String.Empty
                    Else

                        txtNomeNota.Text = returnEmptyIfNothing(reader("nome_nota"))
                    End If
                End While

                ' Closes the reader before the Using blocks dispose it and the connection.
                reader.Close()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Limpa todos os campos e os reinicia no estado inicial.
    ''' </summary>
    Private Sub limpaCampos()
        ' Index 0 is the blank entry. The selection handler ignores it, so txtNomeNota is not
        ' refilled.
        cbxFranquia.SelectedIndex = 0

        ' The pickers go back to today, matching a freshly opened form.
        dtpEmpMesInicial.Value = Now
        dtpEmpMesFinal.Value = Now

        txtValorMensal.Text = String.Empty
        cbxTipo.Text = String.Empty
        cbxParcela.Text = String.Empty

        txtVencRoy.Text = String.Empty
        txtVencMkt.Text = String.Empty
        txtVencPrt.Text = String.Empty
        txtVencRep.Text = String.Empty

        txtEmailRoy.Text = String.Empty
        txtEmailMkt.Text = String.Empty
        txtEmailPrt.Text = String.Empty
        txtEmailRep.Text = String.Empty

        txtCodCliente.Text = String.Empty
        txtNomeNota.Text = String.Empty

    End Sub

    ''' <summary>
    ''' Confere os valores dos campos obrigatórios.
    ''' </summary>
    ''' <returns>Mensagem de erro, que pode ser mostrado ao usuário.</returns>
    Private Function verificaCamposObrigatorios() As String

        ' Checks run in order and only the first failing message is returned.
        If IsNothing(cbxFranquia.SelectedItem) Or cbxFranquia.SelectedIndex = 0 Then
            Return "Selecione o franquiado."
        End If

        ' Only new records are checked, since in edit mode the franchise is already in the list by
        ' definition.
        If Not isEdicao Then
            If licenciadosCadastrados.Contains(cbxFranquia.SelectedItem.id) Then
                Return "Os complementos desse franquiado já estão cadastrados."
            End If
        End If

        ' Loan fields are required only when the value is not blank and not exactly "0". For
        ' example, "0,00" counts as a value and requires dates, tipo and parcela.
        If Not IsNothing(txtValorMensal.Text) Then
            If (txtValorMensal.Text.ToString <> "0" And txtValorMensal.Text.ToString.Trim <> "") Then
                If (IsNothing(dtpEmpMesInicial.Value) Or dtpEmpMesInicial.Value.ToString.Trim = "") Then
                    Return "Escolha a data inicial do empréstimo."
                End If

                If (IsNothing(dtpEmpMesFinal.Value) Or dtpEmpMesFinal.Value.ToString.Trim = "") Then
                    Return "Escolha a data final do empréstimo."
                End If

                ' Index 0 is the blank entry added in populaCbx, so it counts as not chosen.
                If (IsNothing(cbxTipo.SelectedItem) Or cbxTipo.SelectedIndex = 0) Then
                    Return "Selecione o tipo do empréstimo."
                End If

                If (IsNothing(cbxParcela.SelectedItem) Or cbxParcela.SelectedIndex = 0) Then
                    Return "Selecione a parcela do empréstimo."
                End If

                ' A parse test only. For example, "abc" fails CDbl and returns the message.
                Try
                    Dim val As Double = CDbl(txtValorMensal.Text)
                Catch ex As Exception
                    Return "Digite um valor mensal válido."
                End Try
            End If
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Atualiza quais licenciados já estão cadastrados no banco de dados.
    ''' </summary>
    Private Sub atualizaLicenCadastrados()
        ' Cleared first so ids from an earlier load are not kept twice.
        licenciadosCadastrados.Clear()

        Dim query As String = "SELECT franquia_id AS id FROM licensed_franquia;"

        Using objConn As Npgsql.NpgsqlConnection = ConexaoDB.GetConnection("")
            objConn.Open()

            Using reader As Npgsql.NpgsqlDataReader = GalrovioMod.getReader(objConn, query)

                While reader.Read
                    ' Each id is converted implicitly to Integer to fit the list.
                    licenciadosCadastrados.Add(reader("id"))
                End While

            End Using
        End Using
    End Sub

#End Region

#Region "Click Events"

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        Salvar()
    End Sub

#End Region

#Region "Textbox Events"

    Private Sub txtMillenium_KeyUp(sender As Object, e As EventArgs) Handles txtMillenium.KeyUp
        ' Runs after each key release, so a non-digit character is removed as soon as it is typed.
        ValidIntegerTextBox(txtMillenium, textoTextBox)
    End Sub

#End Region

#Region "Métodos Auxiliares"

    ''' <summary>
    ''' Transforma uma string numa versão pronta pra Query.
    ''' Se a string for nula, retorna 'null' sem as aspas.
    ''' </summary>
    ''' <param name="str"></param>
    ''' <returns></returns>
    Private Function adaptaStringNaQuery(ByVal str As String)
        ' Nothing, empty and whitespace-only text all give the unquoted SQL keyword null. Any
        ' other text is wrapped in single quotes, with embedded quotes doubled.
        If IsNothing(str) Then
            Return "null"
        Else
            If String.IsNullOrEmpty(str) Or String.IsNullOrWhiteSpace(str) Then
                Return "null"
            Else
                Return "'" & str.Replace("'", "''") & "'"
            End If
        End If
    End Function

    ''' <summary>
    ''' Transforma um número inteiro numa versão pronta pra Query. Se o número for nulo, retorna 'null' sem as aspas.
    ''' </summary>
    ''' <param name="num"></param>
    ''' <returns></returns>
    Private Function adaptaIntegerNaQuery(num As Integer?)
        ' A number with no value gives the unquoted keyword null; otherwise the number itself is
        ' returned to be formatted into the query.
        If IsNothing(num) Then Return "null" Else Return num
    End Function

    ''' <summary>
    ''' Transforma uma coisa qualquer com cara de data numa versão correta da data, ou retorna 'null' para as converões que falharem.
    ''' </summary>
    ''' <param name="valor">Qualquer coisa que você quer transformar em Data.</param>
    ''' <returns>Uma string pronta pra ser usada numa query.</returns>
    Private Function adaptaDataNaQuery(valor As DateTime) As String
        If IsNothing(valor) Then
            Return "null"
        End If
        If String.IsNullOrWhiteSpace(valor) Or valor.Equals("null") Then
            Return "null"
        End If

        Dim valorFinal As DateTime

        valorFinal = valor
        ' Formatting to text and parsing back drops the fractional seconds, keeping whole seconds
        ' only.
        valorFinal = CDate((Format(valorFinal, "yyyy-MM-dd HH:mm:ss")))

        Dim data As String = Format(valorFinal, "yyyy-MM-dd HH:mm:ss").ToString()

        ' Dates outside 1950 to 2500 become null. This is how the DateTime.MinValue set by pegaObj
        ' for "no loan" ends up as null.
        If valorFinal < #1/1/1950# Or valorFinal > #1/1/2500# Then
            Return "null"
        Else
            Return "'" & data & "'"
        End If
    End Function

    ''' <summary>
    ''' Transforma uma string que contém o valor double e a deixa pronta para ser utilizada na query.
    ''' </summary>
    ''' <param name="valor">String</param>
    ''' <returns></returns>
    Public Function cSQLDoubleNumber(valor As String) As String
        ' Values that round to 0 under CInt are stored as null; for example 0.4 becomes null,
        ' while 0.6 is kept.
        If CInt(valor) = 0 Then Return "null"
        ' CStr follows the current culture, so a comma decimal such as 1234,5 is switched to
        ' 1234.5 for SQL.
        valor = CStr(CDbl(valor))
        valor = Replace(valor, ",", ".")
        Return valor
    End Function

    ''' <summary>
    ''' Se o valor é nulo, retorna Empty. De qualquer forma, retorna o valor em string.
    ''' </summary>
    ''' <param name="str"></param>
    ''' <returns></returns>
    Private Function returnEmptyIfNothing(str) As String
        ' DBNull and Nothing both give an empty string; anything else is returned converted to
        ' String.
        If IsNothing(str) Or IsDBNull(str) Then Return String.Empty Else Return str
    End Function

    ''' <summary>
    ''' Se a data é nula, retorna a data atual, em formato string. De qualquer forma, retorna a data como string.
    ''' </summary>
    ''' <param name="data"></param>
    ''' <returns></returns>
    Private Function returnNowDateIfNothing(data) As String
        If IsNothing(data) Or IsDBNull(data) Then
            ' The string uses the current culture so that the caller's CDate can parse it back.
            Return Now.ToString
        Else
            Return data.ToString
        End If
    End Function

    ''' <summary>
    ''' Accepts the text only when it is all digits. Removing every digit run leaves nothing in that
    ''' case. Otherwise the box is reset to oldText. For example, with old "12" and typed "12a", the
    ''' leftover is "a", so the box goes back to "12". An empty box resets oldText to empty.
    ''' </summary>
    Private Shared Sub ValidIntegerTextBox(ByRef txtBox As TextBox, ByRef oldText As String)

        If String.IsNullOrWhiteSpace(txtBox.Text) Then
            oldText = String.Empty
            Exit Sub
        End If
        Dim newText As String = System.Text.RegularExpressions.Regex.Replace(txtBox.Text, "[0-9]+", String.Empty)

        If newText = String.Empty Then
            oldText = txtBox.Text
            Exit Sub
        End If

        ' A trailing dot or comma in the saved text is dropped before it is restored.
        If oldText.EndsWith(".") OrElse oldText.EndsWith(",") Then
            oldText = oldText.Substring(0, oldText.Length - 1)
        End If
        txtBox.Text = oldText
    End Sub

#End Region

#Region "SelectionChanged Events"
    Private Sub cbxFranquia_SelectionChanged(sender As Object, e As EventArgs) Handles cbxFranquia.SelectedValueChanged
        ' In insert mode, choosing a franchise other than the blank first entry fills the invoice
        ' name with its corporate name. The user can still overwrite it before saving.
        If Not isEdicao AndAlso cbxFranquia.SelectedIndex <> 0 Then txtNomeNota.Text = cbxFranquia.SelectedItem.razaoSocial.ToString
    End Sub

#End Region


    ''' <summary>
    ''' All loading happens in the constructor; this Load handler has an empty body.
    ''' </summary>
    Private Sub frmCadastrarComplementoFranquia_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
