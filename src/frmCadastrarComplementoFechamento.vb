' Windows form that creates or edits the financial complement row in the licensed_fina table for
' one licensee, stored through Npgsql. It also turns the customer code typed by the user into a
' CLIENTES row id held in Firebird, and back again. The constructor fills the combo boxes and
' loads the ids that already have a row. In edit mode it also loads the row into the controls and
' locks the licensee choice. Saving runs pegaObj, which validates through
' verificaCamposObrigatorios and builds a ComplementoFechamento; saveFields then writes it as an
' UPDATE or INSERT using the adapta* helpers.
Imports Npgsql
Imports System.Text.RegularExpressions
Imports FirebirdSql.Data.FirebirdClient

Public Class frmCadastrarComplementoFechamento

    ''' <summary>
    ''' Starts True and is set to False by the constructor when no id is given. populateCombo reads
    ''' it to choose the default country, so it must be set before that call.
    ''' </summary>
    Private isEdicao As Boolean = True
    ''' <summary>
    ''' Last accepted text of txtNumero; ValidIntegerTextBox restores it when a keystroke adds
    ''' anything other than digits.
    ''' </summary>
    Private textoTextBox As String = ""
    Private textoTextBoxMillenium As String = ""
    ''' <summary>
    ''' Ids of licensees that already have a licensed_fina row, reloaded by
    ''' atualizaLicenCadastrados; in add mode it is used to refuse a second row for the same
    ''' licensee.
    ''' </summary>
    Private licenciadosCadastrados As New List(Of Integer)

    ''' <summary>
    ''' A Nothing id means add mode. The combos must be filled before populateFields, because that
    ''' method selects entries by matching against the loaded items.
    ''' </summary>
    Public Sub New(Optional licensed_id As Integer? = Nothing)

        ' Esta chamada é exigida pelo designer.
        InitializeComponent()

        ' Adicione qualquer inicialização após a chamada InitializeComponent().

        If IsNothing(licensed_id) Then
            isEdicao = False 'é uma adição
        End If

        populateCombo()

        atualizaLicenCadastrados()

        Me.ToolTip1.SetToolTip(Me.txtVencRoy, "Exemplo: 30/45/60")

        If (isEdicao) Then
            Me.Text = "Editar Complemento Financeiro"
            populateFields(licensed_id)
            cbxLicenciados.Enabled = False
            ' Seeds the remembered number with the loaded value, so the first rejected keystroke
            ' restores it rather than blanking the field.
            textoTextBox = txtNumero.Text
        End If
    End Sub

    ''' <summary>
    ''' Every combo gets an empty entry at index 0. verificaCamposObrigatorios treats index 0 as
    ''' "nothing chosen" and cleanFields resets to it. Licensee entries are Licenciado objects whose
    ''' id and razaoSocial are later read through late binding.
    ''' </summary>
    Private Sub populateCombo()
        cbxLicenciados.Items.Add("") 'Coloca um elemento vazio no começo
        cbxPais.Items.Add("")
        Using conn = ConexaoDB.GetConnection("")
            conn.Open()
            Dim comando As String = "SELECT id, name AS razaoSocial FROM licensed ORDER BY razaoSocial;"
            Using drLicenciados As IDataReader = GalrovioMod.getReader(conn, comando)

                While (drLicenciados.Read)
                    Dim licenciado As New Licenciado
                    licenciado.id = mCInt(drLicenciados.Item("id"))
                    licenciado.razaoSocial = drLicenciados.Item("razaoSocial")
                    cbxLicenciados.Items.Add(licenciado)
                End While
                drLicenciados.Close()

            End Using

            comando = "SELECT pais FROM fap_pais_origem;"
            Using drPais As IDataReader = GalrovioMod.getReader(conn, comando)
                While (drPais.Read)
                    cbxPais.Items.Add(drPais.Item("pais").ToString)
                End While
                drPais.Close()
            End Using

            If (Not isEdicao) Then
                ' Setting the selection raises SelectedValueChanged, so cbxPais_SelectionChanged
                ' runs here and leaves txtUf enabled for Brazil.
                cbxPais.SelectedItem = "Brasil"
            End If

            ' These texts must match the stored tipo and parcela values exactly, because
            ' populateFields picks the entry by string equality.
            cbxTipo.Items.Add("")
            cbxTipo.Items.Add("Desconta nota e boleto")
            cbxTipo.Items.Add("Desconta apenas Boleto")
            cbxParcela.Items.Add("")
            cbxParcela.Items.Add("Rateado")
            cbxParcela.Items.Add("01 parcela")
            cbxParcela.Items.Add("02 parcela")
            cbxParcela.Items.Add("01 e 02 parcelas")
        End Using
    End Sub

    ''' <summary>
    ''' Copies the licensed_fina row of the given licensee into the controls. If no row exists the
    ''' loop body never runs and the controls keep their defaults.
    ''' </summary>
    Private Sub populateFields(licensed_id As Integer)
        Using conn = ConexaoDB.GetConnection("")
            conn.Open()
            Dim comando As String = "SELECT * FROM licensed_fina WHERE licensed_id=" & licensed_id.ToString

            Using dr As IDataReader = GalrovioMod.getReader(conn, comando)

                While (dr.Read)
                    For Each licenciado In cbxLicenciados.Items
                        ' Skips the blank placeholder so only Licenciado objects reach the id
                        ' comparison.
                        If (IsNothing(licenciado) Or licenciado.ToString.Trim = "") Then
                            Continue For
                        End If
                        If licenciado.id = licensed_id Then
                            cbxLicenciados.SelectedIndex = cbxLicenciados.Items.IndexOf(licenciado)
                        End If
                    Next
                    'pais
                    For Each pais In cbxPais.Items
                        If (IsNothing(pais) Or pais.ToString.Trim = "") Then
                            Continue For
                        End If
                        If pais.ToString = dr.Item("country") Then
                            cbxPais.SelectedIndex = cbxPais.Items.IndexOf(pais)
                        End If
                    Next
                    'tipo
                    For Each tipo In cbxTipo.Items
                        If (IsNothing(tipo) Or tipo.ToString.Trim = "") Then
                            Continue For
                        End If
                        ' A NULL tipo leaves the combo with no selection; the same applies to
                        ' parcela below.
                        If IsNothing(dr.Item("tipo")) Or IsDBNull(dr.Item("tipo")) Then
                            Continue For
                        End If
                        If tipo.ToString = dr.Item("tipo") Then
                            cbxTipo.SelectedIndex = cbxTipo.Items.IndexOf(tipo)
                        End If
                    Next
                    'parcela
                    For Each parcela_ In cbxParcela.Items
                        If (IsNothing(parcela_) Or parcela_.ToString.Trim = "") Then
                            Continue For
                        End If
                        If IsNothing(dr.Item("parcela")) Or IsDBNull(dr.Item("parcela")) Then
                            Continue For
                        End If
                        If parcela_.ToString = dr.Item("parcela") Then
                            cbxParcela.SelectedIndex = cbxParcela.Items.IndexOf(parcela_)
                        End If
                    Next

                    ' Columns wrapped in returnEmptyIfNothing may be NULL and become empty text;
                    ' the others are assigned as read.
                    txtEndereco.Text = dr.Item("street")
                    txtNumero.Text = dr.Item("street_number")
                    txtComplemento.Text = returnEmptyIfNothing(dr.Item("additional_info"))
                    txtUf.Text = dr.Item("state")
                    txtCidade.Text = dr.Item("city")
                    txtBairro.Text = dr.Item("neighborhood")
                    txtCep.Text = dr.Item("zipcode")
                    txtFone.Text = dr.Item("phone")
                    txtEmailRoy.Text = returnEmptyIfNothing(dr.Item("email_roy"))
                    txtEmailMkt.Text = returnEmptyIfNothing(dr.Item("email_mkt"))
                    txtEmailPrt.Text = returnEmptyIfNothing(dr.Item("email_prt"))
                    txtEmailRep.Text = returnEmptyIfNothing(dr.Item("email_rep"))
                    dtpDataModificacao.Value = CDate(dr.Item("modificationdate"))
                    dtpDataRegistro.Value = CDate(dr.Item("registrationdate"))
                    ' Concatenating with an empty string turns a DBNull into empty text instead of
                    ' failing.
                    txtNomeNota.Text = dr.Item("nome_nota") & ""
                    If (Not IsDBNull(dr.Item("cliente"))) Then
                        ' Tries the Firebird lookup up to twice. A success leaves the loop through
                        ' Exit For, a first failure is ignored and retried, and a second failure
                        ' shows the error and closes the form.
                        For i = 0 To 1
                            Try
                                'Essa parte tem que ser feita no Firebird mesmo
                                Using connClientes = ConexaoDB.GetConnectionComplementos(True)
                                    connClientes.Open()
                                    Dim cmd_get_cliente As String =
                                        String.Format("Select COD_CLIENTE from CLIENTES where CLIENTE={0}", CInt(dr.Item("cliente")))
                                    Using cmd As FbCommand = New FbCommand(cmd_get_cliente, connClientes)
                                        Using reader_cliente As FbDataReader = cmd.ExecuteReader()
                                            While (reader_cliente.Read)
                                                txtCodCliente.Text = reader_cliente.Item("COD_CLIENTE") & ""
                                            End While
                                        End Using
                                    End Using
                                End Using
                                Exit For
                            Catch ex As Exception
                                If i >= 1 Then
                                    MsgBox("Erro ao carregar o banco de dados: " & ex.Message, MsgBoxStyle.Critical)
                                    Me.Close()
                                End If
                            End Try
                        Next
                    End If
                    txtVencRoy.Text = returnEmptyIfNothing(dr.Item("venc_roy"))
                    txtVencMkt.Text = returnEmptyIfNothing(dr.Item("venc_mkt"))
                    txtVencPrt.Text = returnEmptyIfNothing(dr.Item("venc_prt"))
                    txtVencRep.Text = returnEmptyIfNothing(dr.Item("venc_rep"))
                    ' Missing loan dates are shown as the current moment. The helper returns text,
                    ' which CDate parses back into a date.
                    dtpEmpMesInicial.Value = CDate(returnNowDateIfNothing(dr.Item("emp_mes_inicio")))
                    dtpEmpMesFinal.Value = CDate(returnNowDateIfNothing(dr.Item("emp_mes_fim")))
                    txtValorMensal.Text = returnEmptyIfNothing(dr.Item("emp_valor_mensal"))

                End While
                dr.Close()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' pegaObj has already shown a message when it returns Nothing, so an invalid form writes
    ''' nothing. The UPDATE leaves registrationdate untouched, the database sets modificationdate
    ''' through Now(), and pconta is written as null in both branches.
    ''' </summary>
    Private Sub saveFields()
        Dim obj As ComplementoFechamento = pegaObj()
        If IsNothing(obj) Then
            Return
        End If

        Dim comando As String

        If (isEdicao) Then
            ' street_number goes in unquoted as produced by cSQLNumber. emp_valor_mensal passes
            ' through cSQLDoubleNumber, which yields null for a zero amount.
            comando = $"UPDATE licensed_fina
                        SET modificationdate=Now()
                        ,city={adaptaStringNaQuery(obj.city)}
                        ,email_roy={adaptaStringNaQuery(obj.email_roy)}
                        ,email_mkt={adaptaStringNaQuery(obj.email_mkt)}
                        ,email_prt={adaptaStringNaQuery(obj.email_prt)}
                        ,email_rep={adaptaStringNaQuery(obj.email_rep)}
                        ,neighborhood={adaptaStringNaQuery(obj.neighborhood)}
                        ,phone={adaptaStringNaQuery(obj.phone)}
                        ,state={adaptaStringNaQuery(obj.state)}
                        ,street={adaptaStringNaQuery(obj.street)}
                        ,street_number={obj.street_number}
                        ,additional_info={adaptaStringNaQuery(obj.additional_info)}
                        ,zipcode={adaptaStringNaQuery(obj.zipcode)}
                        ,country={adaptaStringNaQuery(obj.country)}
                        ,venc_roy={adaptaStringNaQuery(obj.venc_roy)}
                        ,venc_mkt={adaptaStringNaQuery(obj.venc_mkt)}
                        ,venc_prt={adaptaStringNaQuery(obj.venc_prt)}
                        ,venc_rep={adaptaStringNaQuery(obj.venc_rep)}
                        ,emp_mes_inicio={adaptaDataNaQuery(obj.emp_mes_inicio)}
                        ,emp_mes_fim={adaptaDataNaQuery(obj.emp_mes_fim)}
                        ,emp_valor_mensal={cSQLDoubleNumber(obj.emp_valor_mensal)}
                        ,tipo={adaptaStringNaQuery(obj.tipo)}
                        ,parcela={adaptaStringNaQuery(obj.parcela)}
                        ,cod_millennium={adaptaStringNaQuery(obj.cod_millenium)}
                        ,pconta=null
                        ,cliente={adaptaIntegerNaQuery(obj.cliente)}
                        ,nome_nota={adaptaStringNaQuery(obj.nome_nota)}
                        WHERE licensed_id={obj.licensed_id};
"
            Using conn = ConexaoDB.GetConnection("")
                conn.Open()
                GalrovioMod.getReader(conn, comando)
            End Using
        Else
            comando = $"
                INSERT INTO licensed_fina(licensed_id, modificationdate,registrationdate,city,email_roy,email_mkt,email_prt,email_rep,neighborhood,
                phone,state,street,street_number,additional_info,zipcode,country,venc_roy,venc_mkt,venc_prt,venc_rep,emp_mes_inicio,emp_mes_fim,
                emp_valor_mensal,tipo,parcela,cod_millennium,pconta,cliente,nome_nota)
                VALUES( {obj.licensed_id}
                    ,Now()
                    ,Now()
                    ,{adaptaStringNaQuery(obj.city)}
                    ,{adaptaStringNaQuery(obj.email_roy)}
                    ,{adaptaStringNaQuery(obj.email_mkt)}
                    ,{adaptaStringNaQuery(obj.email_prt)}
                    ,{adaptaStringNaQuery(obj.email_rep)}
                    ,{adaptaStringNaQuery(obj.neighborhood)}
                    ,{adaptaStringNaQuery(obj.phone)}
                    ,{adaptaStringNaQuery(obj.state)}
                    ,{adaptaStringNaQuery(obj.street)}
                    ,{obj.street_number}
                    ,{adaptaStringNaQuery(obj.additional_info)}
                    ,{adaptaStringNaQuery(obj.zipcode)}
                    ,{adaptaStringNaQuery(obj.country)}
                    ,{adaptaStringNaQuery(obj.venc_roy)}
                    ,{adaptaStringNaQuery(obj.venc_mkt)}
                    ,{adaptaStringNaQuery(obj.venc_prt)}
                    ,{adaptaStringNaQuery(obj.venc_rep)}
                    ,{adaptaDataNaQuery(obj.emp_mes_inicio)}
                    ,{adaptaDataNaQuery(obj.emp_mes_fim)}
                    ,{cSQLDoubleNumber(obj.emp_valor_mensal)}
                    ,{adaptaStringNaQuery(obj.tipo)}
                    ,{adaptaStringNaQuery(obj.parcela)}
                    ,{adaptaStringNaQuery(obj.cod_millenium)}
                    ,null
                    ,{adaptaIntegerNaQuery(obj.cliente)}
                    ,{adaptaStringNaQuery(obj.nome_nota)}
                );
"

            Using conn = ConexaoDB.GetConnection("")
                conn.Open()
                GalrovioMod.getReader(conn, comando)
            End Using
        End If

        ' After a write, edit mode closes the form. Add mode instead reloads the registered ids,
        ' so the licensee just saved is refused next time. Both modes refresh the list on
        ' frmComplementoFechamento.
        cleanFields()
        If (isEdicao) Then
            Me.Close()
        Else
            atualizaLicenCadastrados()
        End If
        frmComplementoFechamento.CarregarLicenciados()
    End Sub

    ''' <summary>
    ''' Returns Nothing after showing a message when validation fails or the customer code cannot be
    ''' resolved. Otherwise it returns the control values converted for saveFields.
    ''' </summary>
    Private Function pegaObj() As ComplementoFechamento
        Dim comp As New ComplementoFechamento
        Dim verificacao As String = verificaCamposObrigatorios()
        If (Not IsNothing(verificacao)) Then
            MsgBox(verificacao, MsgBoxStyle.Exclamation, "Erro de cadastro")
            Return Nothing
        End If

        ' Validation has already ensured a real Licenciado is selected, not the blank placeholder.
        comp.licensed_id = cbxLicenciados.SelectedItem.id
        comp.modificationdate = dtpDataModificacao.Value
        comp.registrationdate = dtpDataRegistro.Value
        comp.city = txtCidade.Text.ToString
        comp.neighborhood = txtBairro.Text.ToString
        ' State is stored uppercase and the four e-mails lowercase.
        comp.state = txtUf.Text.ToString.ToUpper
        comp.street = txtEndereco.Text.ToString
        comp.street_number = GalrovioMod.cSQLNumber(txtNumero.Text)
        comp.additional_info = txtComplemento.Text.ToString
        comp.zipcode = txtCep.Text.ToString
        comp.country = cbxPais.SelectedItem.ToString
        comp.phone = txtFone.Text.ToString
        comp.email_roy = txtEmailRoy.Text.ToString.ToLower
        comp.email_mkt = txtEmailMkt.Text.ToString.ToLower
        comp.email_prt = txtEmailPrt.Text.ToString.ToLower
        comp.email_rep = txtEmailRep.Text.ToString.ToLower

        ' A blank invoice name falls back to the licensee's razaoSocial.
        If txtNomeNota.Text.Trim <> "" Then
            comp.nome_nota = txtNomeNota.Text.ToString
        Else
            comp.nome_nota = cbxLicenciados.SelectedItem.razaoSocial
        End If
        ' Resolves the typed COD_CLIENTE to the CLIENTES id with a parameterized Firebird query. A
        ' connection error and a missing code both end in the same "not found" message and abort
        ' the save. A blank code leaves cliente unassigned.
        If txtCodCliente.Text.Trim <> "" Then
            Try
                'Essa parte tem que ser feita no Firebird mesmo
                Using connClientes = ConexaoDB.GetConnectionComplementos(True)
                    connClientes.Open()
                    Dim cmd_get_cliente As String =
                        "Select CLIENTE from CLIENTES where COD_CLIENTE=@cod_cliente;"
                    Using cmd As FbCommand = New FbCommand(cmd_get_cliente, connClientes)
                        cmd.Parameters.AddWithValue("@cod_cliente", txtCodCliente.Text)
                        Using reader_cliente As FbDataReader = cmd.ExecuteReader()
                            While (reader_cliente.Read)
                                comp.cliente = reader_cliente.Item("CLIENTE")
                            End While
                        End Using
                    End Using
                End Using
                ' When no row matched, cliente is still unassigned, and the throw routes that case
                ' into the catch below.
                If IsNothing(comp.cliente) Then
                    Throw New Exception()
                End If
            Catch ex As Exception
                MsgBox("Cliente não encontrado.", MsgBoxStyle.Exclamation, "Erro de cadastro")
                Return Nothing
            End Try
        End If
        comp.venc_roy = txtVencRoy.Text.ToString
        comp.venc_mkt = txtVencMkt.Text.ToString
        comp.venc_prt = txtVencPrt.Text.ToString
        comp.venc_rep = txtVencRep.Text.ToString
        ' A blank monthly value is written back into the textbox as 0, which the user sees, so the
        ' next assignment has a number to convert.
        If (txtValorMensal.Text.Trim = "") Then
            txtValorMensal.Text = 0
        End If
        comp.emp_valor_mensal = txtValorMensal.Text

        ' A zero amount means there is no loan. Dates, tipo and parcela are cleared, so everything
        ' saves as null. For example, with "0" the cleared dates become Date.MinValue, which
        ' adaptaDataNaQuery turns into null, and cSQLDoubleNumber("0") also gives null.
        If (IsNothing(comp.emp_valor_mensal) Or comp.emp_valor_mensal = 0) Then
            comp.emp_mes_inicio = Nothing
            comp.emp_mes_fim = Nothing
            comp.tipo = Nothing
            comp.parcela = Nothing
            comp.emp_valor_mensal = 0
        Else
            comp.emp_mes_inicio = dtpEmpMesInicial.Value
            comp.emp_mes_fim = dtpEmpMesFinal.Value
            comp.tipo = cbxTipo.SelectedItem.ToString
            comp.parcela = cbxParcela.SelectedItem.ToString
        End If
        Return comp
    End Function

    ''' <summary>
    ''' Puts every control back to its initial state so that another licensee can be added.
    ''' </summary>
    Private Sub cleanFields()
        cbxLicenciados.SelectedIndex = 0
        txtEndereco.Text = String.Empty
        txtNumero.Text = String.Empty
        txtComplemento.Text = String.Empty
        cbxPais.SelectedIndex = 0
        ' Setting cbxPais to the blank entry above fires cbxPais_SelectionChanged, which writes
        ' "EX" and disables txtUf. These two lines run afterwards to undo that.
        txtUf.Enabled = True
        txtUf.Text = String.Empty
        txtCidade.Text = String.Empty
        txtBairro.Text = String.Empty
        txtCep.Text = String.Empty
        txtFone.Text = String.Empty
        txtEmailRoy.Text = String.Empty
        txtEmailMkt.Text = String.Empty
        txtEmailPrt.Text = String.Empty
        txtEmailRep.Text = String.Empty
        dtpDataModificacao.Value = Now()
        dtpDataRegistro.Value = Now()
        txtPlanoDeContas.Text = String.Empty
        txtCodCliente.Text = String.Empty
        txtNomeNota.Text = String.Empty
        txtVencRoy.Text = String.Empty
        txtVencMkt.Text = String.Empty
        txtVencPrt.Text = String.Empty
        txtVencRep.Text = String.Empty
        dtpEmpMesInicial.Value = Now()
        dtpEmpMesFinal.Value = Now()
        txtValorMensal.Text = String.Empty
        cbxTipo.SelectedIndex = 0
        cbxParcela.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Checks the fields in a fixed order and returns the first problem found, so only one message
    ''' is shown per save attempt.
    ''' </summary>
    Private Function verificaCamposObrigatorios() As String
        'retorna string se tiver campo nao preenchido
        'retorna nulo se pode prosseguir com a inserçao
        If IsNothing(cbxLicenciados.SelectedItem) Or cbxLicenciados.SelectedIndex = 0 Then
            Return "Selecione o licenciado."
        End If
        ' The duplicate check applies only when adding, since in edit mode the licensee combo is
        ' disabled.
        If Not isEdicao Then
            If licenciadosCadastrados.Contains(cbxLicenciados.SelectedItem.id) Then
                Return "Os complementos desse licenciado já estão cadastrados."
            End If
        End If

        If (IsNothing(txtEndereco.Text.ToString) Or txtEndereco.Text.ToString.Trim = "") Then
            Return "Digite o endereço."
        ElseIf (IsNothing(txtNumero.Text) Or txtNumero.Text.ToString.Trim = "") Then
            Return "Digite o número do endereço."
        ElseIf (IsNothing(txtUf.Text.ToString) Or txtUf.Text.ToString.Trim = "") Then
            Return "Digite o estado."
        ElseIf (IsNothing(txtCidade.Text.ToString) Or txtCidade.Text.ToString.Trim = "") Then
            Return "Digite a cidade."
        ElseIf (IsNothing(txtBairro.Text.ToString) Or txtBairro.Text.ToString.Trim = "") Then
            Return "Digite o bairro."
        ElseIf (IsNothing(cbxPais.SelectedItem) Or cbxPais.SelectedIndex = 0) Then
            Return "Selecione o país."
        ElseIf (IsNothing(txtCep.Text.ToString) Or txtCep.Text.ToString.Trim = "") Then
            Return "Digite o CEP."
        ElseIf (IsNothing(txtFone.Text.ToString) Or txtFone.Text.ToString.Trim = "") Then
            Return "Digite o telefone."
        End If

        ' Loan fields are required only when the monthly value is neither blank nor exactly the
        ' text "0". Because this is a text comparison, "0,00" counts as filled.
        If Not IsNothing(txtValorMensal.Text) Then
            If (txtValorMensal.Text.ToString() <> "0" And txtValorMensal.Text.ToString.Trim <> "") Then
                If (IsNothing(dtpEmpMesInicial.Value) Or dtpEmpMesInicial.Value.ToString.Trim = "") Then
                    Return "Escolha a data inicial do empréstimo."
                ElseIf (IsNothing(dtpEmpMesFinal.Value) Or dtpEmpMesFinal.Value.ToString.Trim = "") Then
                    Return "Escolha a data final do empréstimo."
                ElseIf (IsNothing(cbxTipo.SelectedItem) Or cbxTipo.SelectedIndex = 0) Then
                    Return "Selecione o tipo do empréstimo."
                ElseIf (IsNothing(cbxParcela.SelectedItem) Or cbxParcela.SelectedIndex = 0) Then
                    Return "Selecione a parcela do empréstimo."
                End If
                ' The implicit conversion to Double only tests that the text is numeric; the
                ' result is discarded.
                Try
                    Dim cepTest As Double = txtValorMensal.Text
                Catch ex As Exception
                    Return "Digite um valor mensal válido."
                End Try

            End If
        End If

        Return Nothing

    End Function

    ''' <summary>
    ''' Clears the list before reloading so that repeated calls do not accumulate ids.
    ''' </summary>
    Private Sub atualizaLicenCadastrados()
        licenciadosCadastrados.Clear()
        Dim comando As String = "SELECT licensed_id AS id FROM licensed_fina;"
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using dr = GalrovioMod.getReader(conn, comando)
                While dr.Read()
                    licenciadosCadastrados.Add(dr("id"))
                End While
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Nothing, empty or whitespace-only text becomes an unquoted SQL null. Any other text is
    ''' wrapped in single quotes with inner quotes doubled, so O'Hara becomes 'O''Hara'.
    ''' </summary>
    Private Function adaptaStringNaQuery(str As String)
        'checa se é vazio, nothing ou nulo
        If (IsNothing(str)) Then Return "null"
        If (String.IsNullOrEmpty(str) Or String.IsNullOrWhiteSpace(str)) Then Return "null"
        Return $"'{str.Replace("'", "''")}'"
    End Function

    ''' <summary>
    ''' Nothing gives the SQL keyword null; any other value is returned as the number, which the
    ''' interpolation renders as digits.
    ''' </summary>
    Private Function adaptaIntegerNaQuery(num As Integer?)
        'checa se é vazio, nothing ou nulo
        If (IsNothing(num)) Then Return "null"
        Return num
    End Function

    ''' <summary>
    ''' Date is a value type, so a cleared date arrives as Date.MinValue. That value falls below the
    ''' lower bound checked further down and is returned as null. Valid dates come back quoted in
    ''' yyyy-MM-dd HH:mm:ss form.
    ''' </summary>
    Private Function adaptaDataNaQuery(valor As Date) As String
        'checa se é vazio, nothing ou nulo
        If (IsNothing(valor)) Then Return "null"
        If (String.IsNullOrWhiteSpace(valor) Or valor.Equals("null")) Then Return "null"

        'formato de inserçao no banco
        Dim dataFormatada As Date = valor
        ' Passing the value through text and back into a Date drops anything finer than whole
        ' seconds.
        dataFormatada = Format(dataFormatada, "yyyy-MM-dd HH:mm:ss")
        Dim dataString As String = Format(dataFormatada, "yyyy-MM-dd HH:mm:ss").ToString
        'data minima e maxima aceita no banco de dados
        If (dataFormatada < #1/1/1950#) Or (dataFormatada > #1/1/2500#) Then
            Return "null"
        End If
        Return $"'{dataString}'"
    End Function

    ''' <summary>
    ''' Returns the SQL null keyword when the value rounds to zero under CInt. Otherwise it converts
    ''' to Double and replaces a comma decimal separator with a dot. For example, "1500,5" in a
    ''' comma-decimal culture becomes 1500.5, is turned back into the text "1500,5", and is returned
    ''' as 1500.5.
    ''' </summary>
    Public Function cSQLDoubleNumber(ByVal valor As String) As String
        'esta função retorna uma string com numeros decimais para a SQL
        If CInt(valor) = 0 Then Return "null"

        valor = CDbl(valor)
        valor = Replace(valor, ",", ".")

        Return valor
    End Function

    ''' <summary>
    ''' Nothing or DBNull gives empty text; any other value is converted implicitly to String.
    ''' </summary>
    Private Function returnEmptyIfNothing(str As Object) As String
        If (IsNothing(str) Or IsDBNull(str)) Then Return String.Empty
        Return str
    End Function

    ''' <summary>
    ''' Missing values become the current moment as text, so callers can always parse the result
    ''' with CDate.
    ''' </summary>
    Private Function returnNowDateIfNothing(data As Object) As String
        If (IsNothing(data) Or IsDBNull(data)) Then Return Now.ToString
        Return data.ToString
    End Function

    ''' <summary>
    ''' Keeps a textbox digits-only by comparing it with the last accepted text. Blank input is
    ''' accepted and clears the memory, and all-digit input is accepted and remembered. Any other
    ''' input is replaced by the remembered text, minus a trailing '.' or ','. For example, with
    ''' "12" remembered, typing "12a" restores "12".
    ''' </summary>
    Private Shared Sub ValidIntegerTextBox(ByRef txtBox As TextBox, ByRef oldText As String)
        If String.IsNullOrWhiteSpace(txtBox.Text) Then
            oldText = String.Empty
            Return
        End If
        Dim textoSemNumeros As String = Regex.Replace(txtBox.Text, "[0-9]+", String.Empty)
        If textoSemNumeros = String.Empty Then
            oldText = txtBox.Text
            Return
        End If
        If oldText.EndsWith(".") OrElse oldText.EndsWith(",") Then
            oldText = oldText.Substring(0, oldText.Length - 1)
        End If
        txtBox.Text = oldText
    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        saveFields()
    End Sub

    ''' <summary>
    ''' A country other than Brazil forces the state to "EX" and locks it. Switching back clears
    ''' only that "EX", so a state the user typed is not lost.
    ''' </summary>
    Private Sub cbxPais_SelectionChanged(sender As Object, e As EventArgs) Handles cbxPais.SelectedValueChanged
        If cbxPais.SelectedItem.ToString = "Brasil" Then
            txtUf.Enabled = True
            If (txtUf.Text = "EX") Then
                txtUf.Text = ""
            End If
        Else
            txtUf.Text = "EX"
            txtUf.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' KeyUp fires after the key has changed the text, so the check sees the new value.
    ''' </summary>
    Private Sub txtNumero_KeyUp(sender As Object, e As EventArgs) Handles txtNumero.KeyUp
        ValidIntegerTextBox(txtNumero, textoTextBox)
    End Sub

    ''' <summary>
    ''' In add mode, choosing a licensee pre-fills the invoice name with its razaoSocial,
    ''' overwriting what was typed. The placeholder at index 0 is ignored, and edit mode keeps the
    ''' loaded name.
    ''' </summary>
    Private Sub cbxLicenciados_SelectionChanged(sender As Object, e As EventArgs) Handles cbxLicenciados.SelectedValueChanged
        If Not isEdicao Then
            If cbxLicenciados.SelectedIndex <> 0 Then
                txtNomeNota.Text = cbxLicenciados.SelectedItem.razaoSocial
            End If
        End If
    End Sub
End Class
