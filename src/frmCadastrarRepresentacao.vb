' Creates or edits one row of licensed_representacao for a licensee in a PostgreSQL database
' through Npgsql. The constructor fills the licensee and type combo boxes and loads the ids of
' licensees that already have a representation. In edit mode it also copies the existing row into
' the controls and locks the licensee choice. Saving validates the controls, builds a
' Representacao from them, and runs an UPDATE or INSERT whose text is assembled from helper
' functions that turn each value into an SQL literal. After saving, the form clears itself, then
' either closes (edit) or remembers the new licensee id (insert), and asks frmRepresentacao to
' reload its list.
Imports System.Data
Imports Npgsql

Public Class frmCadastrarRepresentacao

    ''' <summary>
    ''' Set only in the constructor; the read-only property below lets the rest of the form read it
    ''' without changing it.
    ''' </summary>
    Private _isEdicao As Boolean = False
    Private ReadOnly Property isEdicao As Boolean
        Get
            Return _isEdicao
        End Get
    End Property
    ''' <summary>
    ''' Ids of licensees that already have a representation row. verificaCamposObrigatorios uses
    ''' this list to refuse a second insert for the same licensee. It is filled from the database in
    ''' the constructor and extended after each insert.
    ''' </summary>
    Private licenciadosCadastrados As List(Of Int32) = New List(Of Integer)

    ''' <summary>
    ''' The id is used as a licensee id: populaCampos filters on licensed_id and matches combo items
    ''' by it. Any value above zero turns on edit mode, while the default -1 or zero opens an empty
    ''' form for a new record.
    ''' </summary>
    Public Sub New(Optional representacao_id As Integer = -1)

        InitializeComponent()

        'Se veio algum id, entao é edição
        If representacao_id > 0 Then _isEdicao = True

        ' The combos must be filled before populaCampos, because it selects the licensee and type
        ' by searching the existing combo items.
        populaCbx()
        atualizaLicenCadastrados()

        If isEdicao Then
            Me.Text = "Editar Representação"
            populaCampos(representacao_id)
            ' The UPDATE finds its row by the licensee id, so changing the licensee here would
            ' redirect the update to another row.
            cbxLicenciado.Enabled = False
        End If
    End Sub

    Private Sub salvar()
        ' pegaObj has already shown a message when it returns Nothing, so the save just stops.
        Dim _rep As Representacao = pegaObj()
        If IsNothing(_rep) Then Exit Sub

        If isEdicao Then

            ' Every placeholder receives text that is already a literal, quoted or the word null,
            ' from the helpers in the region below.
            Dim str_sql_rep As String = String.Format("UPDATE licensed_representacao
                        SET modificationdate=Now()
                        ,comissao={0}
                        ,tipo={1}
                        ,prazo_inicial={2}
                        ,prazo_final={3}
                        ,ativo={4}
                        WHERE licensed_id={5};
", _
                                                       cSQLDecimalNumber(_rep.comissao), _
                                                       adaptaStringNaQuery(_rep.tipo), _
                                                       adaptaDataNaQuery(_rep.prazo_inicial), _
                                                       adaptaDataNaQuery(_rep.prazo_final), _
                                                       adaptaBooleanNaQuery(chkAtivo.Checked), _
                                                       _rep.licenciado.id)

            Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
                conn.Open()
                ' getReader is used only to execute the statement; its result is not read, and the
                ' Using block disposes the connection.
                GalrovioMod.getReader(conn, str_sql_rep)
            End Using

        Else

            Dim str_sql_ins_licen As String = String.Format("
                INSERT INTO licensed_representacao(licensed_id,modificationdate,registrationdate,comissao,tipo,prazo_inicial,prazo_final,ativo)
                VALUES( {0}
                    ,Now()
                    ,Now()
                    ,{1}
                    ,{2}
                    ,{3}
                    ,{4}
                    ,{5}
                );
", _rep.licenciado.id _
 , cSQLDecimalNumber(_rep.comissao) _
 , adaptaStringNaQuery(_rep.tipo) _
 , adaptaDataNaQuery(_rep.prazo_inicial) _
 , adaptaDataNaQuery(_rep.prazo_final) _
 , adaptaBooleanNaQuery(chkAtivo.Checked))

            Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
                conn.Open()
                GalrovioMod.getReader(conn, str_sql_ins_licen)
            End Using

        End If

        ' The fields are cleared before the branch, so in insert mode the form stays open and
        ' empty for the next entry.
        limpaCampos()

        If isEdicao Then
            Me.Close()
        Else
            ' Adding the id locally makes a repeated save of the same licensee in this session
            ' fail validation without another database read.
            licenciadosCadastrados.Add(_rep.licenciado.id)
        End If

        'Atualizar lista de rep
        frmRepresentacao.CarregarRepresentacoes()

    End Sub

    ''' <summary>
    ''' Returns Nothing after a message box if validation fails or a control value cannot be
    ''' converted. Otherwise it returns a filled Representacao.
    ''' </summary>
    Private Function pegaObj() As Representacao
        Dim _res As New Representacao

        Dim _msg As String = verificaCamposObrigatorios()

        If Not IsNothing(_msg) Then
            MsgBox(_msg, MsgBoxStyle.Exclamation, "Erro de cadastro")
            Return Nothing
        End If

        Try
            ' Validation already rejected the blank placeholder, so the selected item here is a
            ' Licenciado. CDec follows the current culture; text that is not a number throws and
            ' lands in the Catch.
            _res.licenciado = cbxLicenciado.SelectedItem
            _res.comissao = CDec(txtComissao.Text)
            _res.tipo = cbxTipo.Text
            _res.prazo_inicial = dtpPrazoInicial.Value
            _res.prazo_final = dtpPrazoFinal.Value
            _res.ativo = chkAtivo.Checked
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Erro de cadastro")
            Return Nothing
        End Try

        Return _res

    End Function

    ''' <summary>
    ''' Checks the controls in a fixed order and returns the first error message, or Nothing when
    ''' every check passes.
    ''' </summary>
    Private Function verificaCamposObrigatorios() As String

        ' Index 0 is the blank placeholder that populaCbx adds first.
        If IsNothing(cbxLicenciado.SelectedItem) Or cbxLicenciado.SelectedIndex = 0 Then
            Return "Selecione o licenciado."
        End If

        If Not isEdicao Then
            ' Only new records are checked, since an edit works on the licensee's existing row.
            If licenciadosCadastrados.Contains(cbxLicenciado.SelectedItem.id) Then
                Return "Esse licenciado já possui representação cadastrada."
            End If
        End If

        If IsNothing(txtComissao.Text) Or txtComissao.Text.ToString.Trim = "" Then
            Return "Digite a comissão."
        End If

        If IsNothing(cbxTipo.SelectedItem) Or cbxTipo.SelectedIndex = 0 Then
            Return "Selecione o tipo de representação."
        End If


        If IsNothing(dtpPrazoInicial.Value) Or dtpPrazoInicial.Value.ToString.Trim = "" Then
            Return "Escolha o prazo inicial da representação."
        End If

        If IsNothing(dtpPrazoFinal.Value) Or dtpPrazoFinal.Value.ToString.Trim = "" Then
            Return "Escolha o prazo final da representação."
        End If

        Return Nothing

    End Function

    ''' <summary>
    ''' The blank item is added first so index 0 means no choice. One Licenciado follows per
    ''' database row, sorted by name. The type combo gets the same blank entry plus two fixed texts,
    ''' and the chosen text is what gets stored.
    ''' </summary>
    Public Sub populaCbx()

        cbxLicenciado.Items.Add("")

        Dim str_sql_licen As String = "select
	                                id,
	                                name as licenciado,
                                    cnpj
                              from
	                                licensed
                              ORDER BY
                                    licenciado"

        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")

            conn.Open()

            Using reader As IDataReader = GalrovioMod.getReader(conn, str_sql_licen)

                Do While reader.Read
                    Dim _licenciado As Licenciado = New Licenciado
                    With _licenciado
                        .id = mCInt(reader("id"))
                        ' Concatenating with an empty string turns a DBNull into an empty string
                        ' instead of failing.
                        .razaoSocial = reader("licenciado") & ""
                        .cnpj = reader("cnpj") & ""
                    End With
                    cbxLicenciado.Items.Add(_licenciado)
                Loop

            End Using

        End Using

        cbxTipo.Items.Add("")
        cbxTipo.Items.Add("Liquidação")
        cbxTipo.Items.Add("Faturamento")

    End Sub

    ''' <summary>
    ''' Clearing first lets this be called again without duplicating ids.
    ''' </summary>
    Public Sub atualizaLicenCadastrados()
        licenciadosCadastrados.Clear()
        Dim str_sql_lic_cadastrados As String = "SELECT licensed_id AS id FROM licensed_representacao;"
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using reader As NpgsqlDataReader = GalrovioMod.getReader(conn, str_sql_lic_cadastrados)
                Do While reader.Read
                    licenciadosCadastrados.Add(CType(reader.Item("id"), Int32))
                Loop
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Reads the representation for this licensee, joined with licensed to get the CNPJ, and copies
    ''' each field into its control.
    ''' </summary>
    Public Sub populaCampos(representacao_id As Integer)

        Dim str_sql_rep As String

        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")

            conn.Open()

            str_sql_rep = "SELECT licensed_id,comissao,lr.tipo,prazo_inicial,prazo_final,cnpj , ativo
                       FROM licensed_representacao lr
                       INNER JOIN licensed l
                       ON l.id=lr.licensed_id
                       WHERE licensed_id=" & representacao_id.ToString
            Using reader As IDataReader = GalrovioMod.getReader(conn, str_sql_rep)
                Do While reader.Read

                    '*********************************
                    'SELECIONA LICENCIADO
                    '*********************************
                    For Each i In cbxLicenciado.Items
                        If IsNothing(i) Or i.ToString.Trim = "" Then Continue For
                        ' Selecting the licensee also fires cbxLicenciado_SelectedIndexChanged,
                        ' which fills the CNPJ box; the CNPJ is set again below.
                        If i.id = representacao_id Then cbxLicenciado.SelectedIndex = cbxLicenciado.Items.IndexOf(i)
                    Next

                    '*********************************
                    'SELECIONA TIPO
                    '*********************************
                    For Each i In cbxTipo.Items
                        If IsNothing(i) Or i.ToString.Trim = "" Then Continue For
                        If IsNothing(reader("tipo")) Or IsDBNull(reader("tipo")) Then Continue For
                        ' A stored type that matches none of the fixed entries leaves the type
                        ' combo unselected.
                        If i.ToString = reader("tipo") Then cbxTipo.SelectedIndex = cbxTipo.Items.IndexOf(i)
                    Next

                    '*********************************
                    'CNPJ
                    '*********************************
                    txtCnpj.Text = returnEmptyIfNothing(FormatarCnpjCpf(reader("cnpj")))

                    '*********************************
                    'COMISSÃO
                    '*********************************
                    txtComissao.Text = returnEmptyIfNothing(CDec(reader("comissao")))

                    '*********************************
                    'PRAZO INCIAL
                    '*********************************
                    dtpPrazoInicial.Value = CDate(returnNowDateIfNothing(reader("prazo_inicial")))

                    '*********************************
                    'PRAZO FIMAL
                    '*********************************
                    dtpPrazoFinal.Value = CDate(returnNowDateIfNothing(reader("prazo_final")))

                    '*********************************
                    'ATIVO
                    '*********************************
                    If reader("ativo") = "True" Then chkAtivo.Checked = True

                Loop
                reader.Close()
            End Using

        End Using
    End Sub

    ''' <summary>
    ''' Resets every input to its empty state; both pickers go back to the current time and the
    ''' active box is unchecked.
    ''' </summary>
    Private Sub limpaCampos()

        '*********************************
        'LIMPA LICENCIADO
        '*********************************
        cbxLicenciado.Text = String.Empty

        '*********************************
        'PRAZO INICIAL
        '*********************************
        dtpPrazoInicial.Value = Now

        '*********************************
        'PRAZO FINAL
        '*********************************
        dtpPrazoFinal.Value = Now

        '*********************************
        'CNPJ
        '*********************************
        txtCnpj.Text = String.Empty

        '*********************************
        'COMISSÃO
        '*********************************
        txtComissao.Text = String.Empty

        '*********************************
        'TIPO
        '*********************************
        cbxTipo.Text = String.Empty

        '*********************************
        'ATIVO
        '*********************************
        chkAtivo.Checked = False

    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        salvar()
    End Sub

    Private Sub cbxLicenciado_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxLicenciado.SelectedIndexChanged

        ' The blank placeholder clears the CNPJ. A real licensee shows its CNPJ formatted by
        ' FormatarCnpjCpf.
        If cbxLicenciado.Text.Trim = "" Or IsNothing(cbxLicenciado) Then
            txtCnpj.Text = ""
        Else
            txtCnpj.Text = FormatarCnpjCpf(cbxLicenciado.SelectedItem.cnpj)
        End If

    End Sub

#Region "Funcoes auxiliares"

    ''' <summary>
    ''' Empty or whitespace text becomes the unquoted word null. Other text is wrapped in single
    ''' quotes with each quote doubled, so O'Neil becomes 'O''Neil'.
    ''' </summary>
    Private Function adaptaStringNaQuery(ByVal str As String) As Object
        If IsNothing(str) Then Return "null"
        If String.IsNullOrEmpty(str) Or String.IsNullOrWhiteSpace(str) Then Return "null"
        Return "'" & Replace(str, "'", "''") & "'"
    End Function

    ''' <summary>
    ''' Produces a quoted literal in the form yyyy-MM-dd HH:mm:ss. Values outside the range compared
    ''' below become null.
    ''' </summary>
    Private Function adaptaDataNaQuery(ByVal valor As Date) As String
        If IsNothing(valor) = True Then Return "null"
        If String.IsNullOrWhiteSpace(valor) Or valor.Equals("null") Then Return "null"
        valor = valor
        valor = CDate(Format(valor, "yyyy-MM-dd HH:mm:ss"))
        Dim _dataFormatada As String = Format(valor, "yyyy-MM-dd HH:mm:ss").ToString
        If valor < #01/01/1950# Or valor > #01/01/2500# Then Return "null"
        Return "'" & _dataFormatada & "'"
    End Function

    ''' <summary>
    ''' Returns the PostgreSQL boolean literals 't' or 'f', quoted.
    ''' </summary>
    Private Function adaptaBooleanNaQuery(ByVal valor As Boolean) As String
        Dim _val As String = ""
        If valor Then
            _val = "t"
        Else
            _val = "f"
        End If
        Return "'" & _val & "'"
    End Function

    ''' <summary>
    ''' Converts through Decimal and back to culture text, then swaps the comma for a dot. Under a
    ''' comma-decimal culture, 5,5 becomes 5.5, which the SQL expects.
    ''' </summary>
    Public Function cSQLDecimalNumber(ByVal valor As String) As String
        valor = CDec(valor)
        valor = Replace(valor, ",", ".")
        Return valor
    End Function

    ''' <summary>
    ''' Maps Nothing or DBNull to an empty string and returns any other value as text.
    ''' </summary>
    Private Function returnEmptyIfNothing(str As Object) As String
        If IsNothing(str) Or IsDBNull(str) Then
            Return String.Empty
        End If
        Return str
    End Function

    Private Function returnNowDateIfNothing(data As Object) As String
        If IsNothing(data) Or IsDBNull(data) Then
            Return Now.ToString
        End If
        Return data.ToString
    End Function

#End Region

    ''' <summary>
    ''' Empty handler; all setup happens in the constructor.
    ''' </summary>
    Private Sub frmCadastrarRepresentacao_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
