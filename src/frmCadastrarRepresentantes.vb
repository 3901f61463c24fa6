' Builds a Windows Forms screen that edits one agent record and its licensee-by-state-by-city rows
' in a PostgreSQL database. The caller sets representantesID, and optionally cnpj, before the form
' loads. carregarLicenciados, carregarEstados and carregarCidades then fill three linked lists,
' where choosing a licensee reloads the states and checking states reloads the cities.
' btnSalvar_Click writes the agent row, deletes that licensee's rows and inserts one row per
' checked state or city. Other handlers update the row from an external CNPJ lookup, toggle the
' active flag, or remove one licensee's rows from a context menu.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml
Imports System.Xml.XPath
Imports Npgsql

''' <summary>
''' Every list item carries its keys in its text, split on "-": licensees and states are "id-name"
''' and cities are "state_id-city_id-name". Methods recover the ids by splitting that text.
''' </summary>
Public Class frmCadastrarRepresentantes
    ''' <summary>
    ''' Shared SQL buffer that each loading and saving method overwrites before running its query.
    ''' </summary>
    Dim strSQL As String
    ''' <summary>
    ''' Key of the agent being edited. Every query and write in the form filters on it.
    ''' </summary>
    Public representantesID As Integer
    ''' <summary>
    ''' Set to True only when carregarDadosRepresentantes finds an agent row. It is passed to
    ''' SalvarSql on save and decides whether registrationdate is written.
    ''' </summary>
    Dim existe As Boolean
    ''' <summary>
    ''' Inscription sent to the external lookup. btnConsultarReceita_Click uses this field, not the
    ''' text box.
    ''' </summary>
    Public cnpj As String
  ''' <summary>
  ''' Licensee id for desmarcaLicenciado. Only a right-click on a licensee that has rows fills it
  ''' in.
  ''' </summary>
  Dim idLicenciadoDesmarcar As String
    ''' <summary>
    ''' The load order matters. Licensees come first, and carregarEstados only clears the state and
    ''' city lists because no licensee is selected yet. The agent's own data loads last.
    ''' </summary>
    Private Sub frmCadastrarRepresentantes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.existe = False
      chkConsultarReceita.Checked = True
        carregarLicenciados()
        carregarEstados()
        carregarDadosRepresentantes()

    End Sub

  ''' <summary>
  ''' Escape closes the form, and Enter is turned into Tab so the user moves from field to field.
  ''' </summary>
  Private Sub frmCadastrarRepresentantes_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
    If e.KeyCode = Keys.Escape Then
      Me.Close()

    End If
    If (e.KeyCode = Keys.Enter) Then
      SendKeys.Send("{Tab}")

    End If
  End Sub

    ''' <summary>
    ''' Lists every licensee. A licensee is greyed when this agent has no state or city row for it,
    ''' and ltvLicenciados_MouseUp relies on that Silver colour to hide the "unmark" menu.
    ''' </summary>
    Public Sub carregarLicenciados()
        ltvLicenciados.Items.Clear()
        Using cn = ConexaoDB.GetConnection("")
            cn.Open()
            strSQL = "SELECT lic.id, lic.name, " & vbCrLf
            ' The subquery returns 1 if at least one row links this agent to the licensee.
            ' Coalesce turns "no row" into 0, so PossuiEstadoCidade is always 0 or 1.
            strSQL &= " coalesce((select 1" &
                " from sim_agent_licensed_state_city alsc" &
                " where alsc.agent_id = " & Me.representantesID &
            " and alsc.licensed_id = lic.id limit 1),0) as PossuiEstadoCidade" & vbCrLf
            strSQL &= "FROM licensed lic" & vbCrLf
            strSQL &= "ORDER BY lic.name" & vbCrLf
            Dim dr As IDataReader
            dr = getReader(cn, strSQL)
            While dr.Read()
                ltvLicenciados.Items.Add(dr("id") & "-" & dr("name"))
                ' Colour is set on the item just added, the last one in the list.
                If mCInt(dr("PossuiEstadoCidade")) = 0 Then
                    ltvLicenciados.Items(ltvLicenciados.Items.Count - 1).ForeColor = Color.Silver
                End If

            End While
            dr.Close()
        End Using

    End Sub
    ''' <summary>
    ''' Reloads the states for the selected licensee and clears the cities, so carregarCidades then
    ''' fetches every city afresh. With nothing selected, both lists are just left empty.
    ''' </summary>
    Public Sub carregarEstados()
        chkCidades.Items.Clear()
        chkEstados.Items.Clear()

        ' Only the first selected item is used. The licensee id is the text before the first "-".
        If ltvLicenciados.SelectedItems.Count > 0 Then
            Using cn = ConexaoDB.GetConnection("")
                cn.Open()

                ' The left join is grouped by state_id so each state appears once.
                ' estadoSelecionado is non-null only for states where the agent already has rows
                ' for this licensee.
                strSQL = " select s.id, s.name, sa.state_id as estadoSelecionado" &
                " from sim_state s" &
                " LEFT JOIN ( " &
                    "    Select state_id" &
                    "	from sim_agent_licensed_state_city alsc " &
                    "	where " &
                    "		alsc.agent_id=" & Me.representantesID &
                    "		AND alsc.licensed_id=" & mCInt(Split(ltvLicenciados.SelectedItems(0).Text, "-")(0)) &
                    "	group by alsc.state_id" &
                    "	) sa on sa.state_id = s.id" &
                " order by s.name"

                Dim dr As IDataReader
                dr = getReader(cn, strSQL)
                While dr.Read()
                    ' The second argument is the checked state. Appending "" turns a DBNull into
                    ' an empty string, so a state is checked exactly when estadoSelecionado had a
                    ' value.
                    chkEstados.Items.Add(dr("id") & "-" & dr("name"), dr("estadoSelecionado") & "" <> "")
                End While
                dr.Close()
            End Using
            ' Cities are loaded after the state checks are restored, so the previously linked
            ' cities show up.
            Call carregarCidades()
        End If


    End Sub
    ''' <summary>
    ''' Brings the city list in line with the checked states. It drops cities of unchecked states,
    ''' keeps cities of states already listed (with their check marks) and queries only the newly
    ''' checked states. This method assumes a licensee is selected, since the query reads
    ''' SelectedItems(0).
    ''' </summary>
    Public Sub carregarCidades()
        ' Quoted, comma-separated ids of checked states that already have cities in the list. For
        ' example, if "10-..." is still listed, this becomes "'10'" and state 10 is excluded from
        ' the new query.
        Dim strEstadosJaCarregados As String = ""

        Dim selEstados As New List(Of String)
        For Each estadoSel In chkEstados.CheckedItems
            selEstados.Add(estadoSel.ToString.Split("-")(0))
        Next

        ' Items to remove are gathered first, because a list cannot be changed while it is being
        ' enumerated with For Each.
        Dim remover As New List(Of String)
        For Each cidadeItem In chkCidades.Items
            Dim estado = cidadeItem.ToString.Split("-")(0)
            If Not selEstados.Contains(estado) Then
                remover.Add(cidadeItem)
            Else
                ' Each state id is added only once. This works as a substring test on the
                ' accumulated string.
                If Not strEstadosJaCarregados.Contains(estado) Then
                    If strEstadosJaCarregados <> "" Then
                        strEstadosJaCarregados &= ","
                    End If
                    strEstadosJaCarregados &= "'" & Split(cidadeItem, "-")(0) & "'"
                End If
            End If

        Next
        For Each itemRemover In remover
            chkCidades.Items.Remove(itemRemover)
        Next

        ' Builds the IN list from every checked state. For example, checked items "10-A" and
        ' "20-B" give "'10','20'". If no state is checked, no query runs and the city list ends up
        ' empty.
        Dim strEstadoSelecionados As String = ""
        For Each estadoSel In chkEstados.CheckedItems
            If strEstadoSelecionados <> "" Then
                strEstadoSelecionados &= ","
            End If

            strEstadoSelecionados &= "'" & Split(estadoSel, "-")(0) & "'"
        Next


        ' cidadeSelecionada is non-null only for cities the agent already has under this licensee.
        ' It becomes the item's initial check state.
        If strEstadoSelecionados <> "" Then
            strSQL = " SELECT c.id, c.name, c.state_id, ca.city_id as cidadeSelecionada" & vbCrLf &
            " FROM sim_city c" & vbCrLf &
            " LEFT JOIN ( " & vbCrLf &
            " Select city_id" & vbCrLf &
           "	from sim_agent_licensed_state_city alsc " & vbCrLf &
           "	where " & vbCrLf &
           "alsc.agent_id=" & Me.representantesID & " " & vbCrLf &
           " AND alsc.licensed_id=" & mCInt(Split(ltvLicenciados.SelectedItems(0).Text, "-")(0)) & " " & vbCrLf &
           " AND alsc.state_id IN (" & strEstadoSelecionados & ") " & vbCrLf &
           "	group by alsc.city_id" & vbCrLf &
           ") ca on ca.city_id = c.id" & vbCrLf &
           " WHERE c.state_id IN (" & strEstadoSelecionados & ") " & vbCrLf
            ' States whose cities are already listed are skipped, so those items are not
            ' duplicated and their current check marks are kept.
            If strEstadosJaCarregados <> "" Then
                strSQL &= " AND c.state_id NOT IN (" & strEstadosJaCarregados & ") " & vbCrLf
            End If

            strSQL &= " ORDER BY c.state_id, c.name" & vbCrLf

            Using cn = ConexaoDB.GetConnection("")
                cn.Open()

                Dim dr As IDataReader
                dr = getReader(cn, strSQL)
                While dr.Read()
                    If Not chkCidades.Items.Contains(dr("state_id")) Then
                        chkCidades.Items.Add(dr("state_id") & "-" & dr("id") & "-" & dr("name"), dr("cidadeSelecionada") & "" <> "")
                    End If

                End While
                dr.Close()
            End Using
        End If


    End Sub

    ''' <summary>
    ''' Fills the form fields from the agent row. If no row exists, the fields stay blank and existe
    ''' stays False.
    ''' </summary>
    Public Sub carregarDadosRepresentantes()
        Me.lblId.Text = representantesID
        Using cn = ConexaoDB.GetConnection("")
            cn.Open()

            strSQL = "SELECT  corporatename, inscription, neighborhood, " & vbCrLf
            strSQL &= "email, street, state, city, zipcode, phone, " & vbCrLf
            strSQL &= "registrationdate, modificationdate, information, tradename " & vbCrLf
            strSQL &= "FROM agent" & vbCrLf
            strSQL &= "WHERE id=" & Me.representantesID & " "

            Dim dr As IDataReader
            dr = getReader(cn, strSQL)
            ' Each column is prefixed with "" so a DBNull becomes an empty string instead of
            ' throwing.
            If dr.Read() Then
                Me.existe = True
                Me.txtRazaoSocial.Text = "" & dr("corporatename")
                ' The stored inscription is shown formatted. btnSalvar_Click strips ".", "/" and
                ' "-" again before writing it back.
                Me.txtCnpjCpf.Text = FormatarCnpjCpf("" & dr("inscription")) & ""
                Me.txtBairro.Text = "" & dr("neighborhood")
                Me.txtEmail.Text = "" & dr("email")
                Me.txtRua.Text = "" & dr("street")
                Me.txtEstado.Text = "" & dr("state")
                Me.txtCidade.Text = "" & dr("city")
                Me.txtCEP.Text = "" & dr("zipcode")
                Me.txtTelefone.Text = "" & dr("phone")
                Me.txtDataCadastro.Text = "" & dr("registrationdate")
                Me.txtDataAlteracao.Text = "" & dr("modificationdate")
                Me.txtInformacoes.Text = "" & dr("information")
                Me.txtNomeFantasia.Text = "" & dr("tradename")

            End If
            dr.Close()

        End Using

    End Sub
    ''' <summary>
    ''' Saves in a fixed order: validate, check for a duplicate name, confirm, write the agent row,
    ''' then replace the selected licensee's state and city rows. Any Cancel or error returns before
    ''' the success message, and the form stays open.
    ''' </summary>
    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        'Valida preenchimento
        Dim exibeMsgConfirmarJanelaModal As Boolean
        If txtRazaoSocial.Text = "" Then
            MsgBox("Informe a Razão Social.", MsgBoxStyle.OkOnly, "Impossível salvar")
            Return
        End If
        If txtCnpjCpf.Text = "" Then
            MsgBox("Informe o CNPJ/CPF.", MsgBoxStyle.OkOnly, "Impossível salvar")
            Return
        End If
        exibeMsgConfirmarJanelaModal = False
        ' exibeMsgConfirmarJanelaModal is True when a licensee is selected but no state is
        ' checked. Save then only deletes that licensee's rows and does not insert any new ones.
        If ltvLicenciados.SelectedItems.Count > 0 Then
            If chkEstados.CheckedItems.Count = 0 Then
                exibeMsgConfirmarJanelaModal = True
            End If
            ' Warns once when states are checked but no city at all is checked, meaning every city
            ' of those states will count.
            If Not exibeMsgConfirmarJanelaModal And chkCidades.CheckedItems.Count = 0 Then
                If MsgBox("Nenhuma cidade selecionada. O sistema irá considerar todas as cidades para o(s) estado(s) selecionado(s)", MsgBoxStyle.OkCancel, "Confirmação") = MsgBoxResult.Cancel Then
                    Return
                End If
            End If
        End If

        Using cn = ConexaoDB.GetConnection("")
            cn.Open()
            'Verifica se existe
            strSQL = "SELECT COUNT(0)" &
                  " FROM agent" &
                  " WHERE id<>" & Me.representantesID &
                  " AND UPPER(TRIM(corporatename))=" & cSQLString(UCase(Trim(txtRazaoSocial.Text)))

            Dim dr As IDataReader
            dr = getReader(cn, strSQL)
            Dim confirma As Boolean = True
            While dr.Read()
                If (mCInt(dr(0)) > 0) Then
                    confirma = False
                End If

            End While
            dr.Close()
            If Not confirma Then
                MsgBox("Este representante ja existe no sistema.", MsgBoxStyle.OkOnly, "Impossível salvar")
                Return
            End If


            ' Maps each checked state id to the ids of its checked cities. For example, city
            ' "10-3550-X" adds 3550 under state "10". An empty list means the state is saved with
            ' no city.
            Dim licensed_state_city_cities_without_city As New Dictionary(Of String, List(Of Integer))
            For Each estadoSel In chkEstados.CheckedItems
                Dim state_id As String = Split(estadoSel, "-")(0)
                licensed_state_city_cities_without_city.Add(state_id, New List(Of Integer))

                For Each cliadeSel In chkCidades.CheckedItems
                    Dim city = Split(cliadeSel, "-")(1)
                    Dim ufCity = Split(cliadeSel, "-")(0)

                    If state_id = ufCity Then
                        licensed_state_city_cities_without_city(state_id).Add(Integer.Parse(city))
                    End If
                Next

            Next

            ' Asks for each checked state that has no city checked. Cancelling any of them aborts
            ' before anything is written.
            For Each licensed_state_city_city In licensed_state_city_cities_without_city
                If licensed_state_city_city.Value.Count = 0 Then
                    If MsgBox("O estado '" & licensed_state_city_city.Key & "' está selecionado, porém o mesmo não possui cidades selecionandas. O sistema irá considerar todas as cidades. Confirma?", MsgBoxStyle.OkCancel, "Confirmação") = MsgBoxResult.Cancel Then
                        Return
                    End If
                End If
            Next

            ' Final confirmation. Nothing has been written to the database up to this point.
            If MsgBox("Confirma cadastro?", MsgBoxStyle.OkCancel, "Confirmação") = MsgBoxResult.Cancel Then
                Return
            End If
            Dim tabelaAgent As New Dictionary(Of String, String)
            Dim tabelaWhere As New Dictionary(Of String, String)

            Dim tabela As String = "agent"

            ' Removes the mask characters so only digits and letters are stored as the
            ' inscription.
            Dim strcnpj = Me.txtCnpjCpf.Text.Replace(".", "").Replace("/", "").Replace("-", "")

            tabelaAgent.Add("corporatename", cSQLString(txtRazaoSocial.Text))
            tabelaAgent.Add("inscription", cSQLString(strcnpj))
            tabelaAgent.Add("neighborhood", cSQLString(txtBairro.Text))
            tabelaAgent.Add("email", cSQLString(txtEmail.Text))
            tabelaAgent.Add("street", cSQLString(txtRua.Text))
            tabelaAgent.Add("state", cSQLString(txtEstado.Text))
            tabelaAgent.Add("city", cSQLString(txtCidade.Text))
            tabelaAgent.Add("zipcode", cSQLString(txtCEP.Text))
            tabelaAgent.Add("phone", cSQLString(txtTelefone.Text))
            tabelaAgent.Add("information", cSQLString(Me.txtInformacoes.Text))
            tabelaAgent.Add("tradename", cSQLString(Me.txtNomeFantasia.Text))

            ' registrationdate is written only when the load found no row. modificationdate is
            ' written on every save.
            If Not existe Then
                tabelaAgent.Add("registrationdate", cTimeStampSQL(Now))
            End If
            tabelaAgent.Add("modificationdate", cTimeStampSQL(Now))

            ' The id filter and the existe flag go to SalvarSql together with the column map.
            tabelaWhere.Add("id", Me.representantesID)

            ' An empty return string is treated as success, and any other text as an error.
            Dim sRetorno As String = SalvarSql(cn, tabelaWhere, tabelaAgent, tabela, Me.existe)

            If sRetorno <> "" Then
                MsgBox("Erro ao salvar Representante.", MsgBoxStyle.Critical, "Erro")
                Return
            End If

            ' With no licensee selected, only the agent row is saved and its links are not
            ' touched.
            If ltvLicenciados.SelectedItems.Count > 0 Then

                ' tabelaWhere now holds agent_id and licensed_id. It is used for the delete and is
                ' also passed unchanged with every row inserted below.
                tabelaWhere.Clear()
                tabelaWhere.Add("agent_id", Me.representantesID)
                tabelaWhere.Add("licensed_id", cSQLNumber(Split(ltvLicenciados.SelectedItems(0).Text, "-")(0)))

                tabela = "sim_agent_licensed_state_city"
                ' All existing rows for this agent and licensee are deleted before inserting, so
                ' the checked items replace them instead of being merged.
                sRetorno = excluirSql(cn, tabelaWhere, tabela)
                If sRetorno <> "" Then
                    MsgBox("Erro ao salvar Representante.", MsgBoxStyle.Critical, "Erro")
                    Return
                End If
                ' Only the deletion applied. The licensee list is reloaded so the entry turns
                ' grey, and the success message and closing are skipped.
                If exibeMsgConfirmarJanelaModal Then
                    MsgBox("Licença removida.")
                  carregarLicenciados
                    Return
                End If

                ' A state with no checked city gets one row without city_id. Otherwise there is
                ' one row per checked city.
                For Each licensed_state_city_city In licensed_state_city_cities_without_city
                    If licensed_state_city_city.Value.Count = 0 Then
                        tabelaAgent.Clear()
                        tabelaAgent.Add("state_id", cSQLString(licensed_state_city_city.Key))
                        tabelaAgent.Add("modificationdate", cTimeStampSQL(Now))
                        tabelaAgent.Add("registrationdate", cTimeStampSQL(Now))
                        ' False is passed as the existe argument for every link row, unlike the
                        ' agent row above.
                        sRetorno = SalvarSql(cn, tabelaWhere, tabelaAgent, tabela, False)
                        If sRetorno <> "" Then
                            MsgBox("Erro ao salvar Representante.", MsgBoxStyle.Critical, "Erro")
                            Return
                        End If
                    Else
                        For Each city In licensed_state_city_city.Value
                            tabelaAgent.Clear()
                            tabelaAgent.Add("state_id", cSQLString(licensed_state_city_city.Key))
                            tabelaAgent.Add("city_id", city)
                            tabelaAgent.Add("modificationdate", cTimeStampSQL(Now))
                            tabelaAgent.Add("registrationdate", cTimeStampSQL(Now))
                            sRetorno = SalvarSql(cn, tabelaWhere, tabelaAgent, tabela, False)
                            If sRetorno <> "" Then
                                MsgBox("Erro ao salvar Representante.", MsgBoxStyle.Critical, "Erro")
                                Return
                            End If
                        Next
                    End If

                Next

            End If

        End Using

        MsgBox("Representante Cadastrado com Sucesso.", MsgBoxStyle.Information, "Sucesso")
        Me.Close()

    End Sub

    Private Sub frmCadastrarColecao_FormCollection(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Checking every state also loads the cities, since SetItemChecked here is followed by an
    ''' explicit reload.
    ''' </summary>
    Private Sub btnSelecionarTdEst_Click(sender As Object, e As EventArgs) Handles btnSelecionarTdEst.Click
        For i = 0 To chkEstados.Items.Count - 1
            chkEstados.SetItemChecked(i, True)

        Next
        carregarCidades()
    End Sub

    Private Sub btnLimparEst_Click(sender As Object, e As EventArgs) Handles btnLimparEst.Click
        For i = 0 To chkEstados.Items.Count - 1
            chkEstados.SetItemChecked(i, False)
        Next
        carregarCidades()
    End Sub

    ''' <summary>
    ''' The city buttons only change check marks. No query runs until save.
    ''' </summary>
    Private Sub btnSelecionarTdCid_Click(sender As Object, e As EventArgs) Handles btnSelecionarTdCid.Click
        For i = 0 To chkCidades.Items.Count - 1
            chkCidades.SetItemChecked(i, True)

        Next
    End Sub

    Private Sub btnLimparCid_Click(sender As Object, e As EventArgs) Handles btnLimparCid.Click
        For i = 0 To chkCidades.Items.Count - 1
            chkCidades.SetItemChecked(i, False)
        Next
    End Sub

    ''' <summary>
    ''' Fires on selection changes, not on check changes. Cities refresh when the user clicks a
    ''' state.
    ''' </summary>
    Private Sub chkEstados_SelectedValueChanged(sender As Object, e As EventArgs) Handles chkEstados.SelectedValueChanged
        Call carregarCidades()
    End Sub

    ''' <summary>
    ''' Only the newly selected item triggers a reload. The event for the item being deselected is
    ''' ignored.
    ''' </summary>
    Private Sub ltvLicenciados_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ltvLicenciados.ItemSelectionChanged
        If e.IsSelected Then
            Call carregarEstados()
        End If
    End Sub

    ''' <summary>
    ''' Looks up the inscription held in cnpj through the URL from the UrlApiCnpj app setting, reads
    ''' the XML reply and writes the returned data straight to the agent row. It then closes the
    ''' form. Any exception is shown as a message, and nothing is saved.
    ''' </summary>
    Private Sub btnConsultarReceita_Click(sender As Object, e As EventArgs) Handles btnConsultarReceita.Click
        Dim CnpjCpf As String = Me.txtCnpjCpf.Text
        Try
            Dim Token As String = "YOUR_API_TOKEN"
            ' The inscription and token are appended as query-string parameters after "?xml".
            Dim url As String = System.Configuration.ConfigurationManager.AppSettings("UrlApiCnpj") & "?xml&cnpj=" & Me.cnpj & "&token=" & Token
            ' When the box is checked (it is checked on load), ignore_db=true is added to the
            ' request.
            If Me.chkConsultarReceita.Checked Then
                url = url & "&ignore_db=true"
            End If
            Dim httpRequest = TryCast(WebRequest.Create(url), HttpWebRequest)
            httpRequest.ContentType = "application/xml"
            Dim xmlString As String
            Using httpResponse As HttpWebResponse = CType(httpRequest.GetResponse(), HttpWebResponse), reader As New StreamReader(httpResponse.GetResponseStream(), Encoding.UTF8)
                xmlString = reader.ReadToEnd()
            End Using

            Dim doc As New XmlDocument
            doc.LoadXml(xmlString)

            Dim dRecipients As XmlNode = doc.DocumentElement

            Dim xdoc As New XPathDocument(New XmlNodeReader(dRecipients))
            Dim xnav As XPathNavigator = xdoc.CreateNavigator


            Dim status As String = ObterValor(xnav, "/XmlDados/Arquivo/Registro/Retorno/Controle")
            Dim mensagem As String = ObterValor(xnav, "/XmlDados/Arquivo/Registro/Retorno/Mensagem")

            ' ObterValor returns "" for a missing node. A reply without the Controle and Mensagem
            ' nodes therefore counts as success, and either node being present is reported as an
            ' error.
            If status = "" And mensagem = "" Then
                Dim dce_venda_itens As New Dictionary(Of String, String)
                Dim local As New Dictionary(Of String, String)

                Dim tabelaCLIENTE As String = "agent"
                ' Choice is based on the length of the text box. A masked CNPJ such as
                ' "12.345.678/0001-90" is 18 characters and reads the /xml/result fields. Any
                ' other length saves only the name from the XmlDados path.
                If CnpjCpf.Length = 18 Then
                    Dim situacao As String = UCase(ObterValor(xnav, "/xml/result/situacao"))
                    If situacao = "BAIXADA" Then
                        MsgBox("Cliente baixado.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "BAIXADO")
                        Return
                    End If
                    ' Dots are removed from the postcode. A hyphen, if present, is kept.
                    Dim cep As String = ObterValor(xnav, "/xml/result/cep")
                    cep = cep.Replace(".", "")
                    Dim municipio As String = ObterValor(xnav, "/xml/result/municipio")
                    Dim uf As String = ObterValor(xnav, "/xml/result/uf")
                    Dim logradouro As String = ObterValor(xnav, "/xml/result/logradouro")
                    Dim numero As String = ObterValor(xnav, "/xml/result/numero")
                    Dim bairro As String = ObterValor(xnav, "/xml/result/bairro")
                    Dim nome As String = ObterValor(xnav, "/xml/result/nome")
                    Dim atividade_principal = ObterValor(xnav, "/xml/result/atividade_principal/text")

                    dce_venda_itens.Add("zipcode", cSQLString(cep))
                    dce_venda_itens.Add("city", cSQLString(municipio))
                    dce_venda_itens.Add("state", cSQLString(uf))
                    ' Street and number are joined. An empty number still leaves the trailing ",
                    ' ".
                    dce_venda_itens.Add("street", cSQLString(logradouro & ", " & numero))
                    dce_venda_itens.Add("neighborhood", cSQLString(bairro))
                    dce_venda_itens.Add("corporatename", cSQLString(nome))
                    dce_venda_itens.Add("atividade_principal", cSQLString(atividade_principal))

                Else
                    Dim nome As String = ObterValor(xnav, "/XmlDados/Arquivo/Registro/Retorno/Dados/Nome")
                    dce_venda_itens.Add("corporatename", cSQLString(nome))
                End If

                ' These timestamps are added in both branches, so every successful lookup updates
                ' modificationdate and externalupdatedate.
                dce_venda_itens.Add("modificationdate", cTimeStampSQL(Now))
                dce_venda_itens.Add("externalupdatedate", cTimeStampSQL(Now))

                local.Add("id", Me.representantesID)

                Using cn = ConexaoDB.GetConnection("")
                    cn.Open()
                    ' True is passed as the existe argument whatever the load found, keyed on the
                    ' agent id.
                    Dim sRetorno As String = SalvarSql(cn, local, dce_venda_itens, tabelaCLIENTE, True)
                    If sRetorno <> "" Then
                        MsgBox("Erro ao salvar representante.", MsgBoxStyle.Critical, "Erro")
                        Return
                    End If

                    MsgBox("Consulta na Receita Federal realizada e cliente salvo com sucesso.", MsgBoxStyle.Information, "Sucesso")

                    Me.Close()

                End Using
            Else
                MsgBox("Erro ao realizar consulta na Receita Federal: " & status & " - " & mensagem, MsgBoxStyle.Critical, "Erro")
                Return
            End If

        Catch ex As Exception
            MsgBox("Erro ao realizar consulta na Receita Federal: " & ex.Message, MsgBoxStyle.Critical, "Erro")
        End Try

    End Sub

    ''' <summary>
    ''' Returns the value of the first node matching the XPath, or "" when nothing matches, so
    ''' callers never get Nothing.
    ''' </summary>
    Private Function ObterValor(nav As XPathNavigator, expressao As String) As String
        Dim nodo As XPathNavigator = nav.SelectSingleNode(expressao)
        If nodo IsNot Nothing Then
            Return nodo.Value
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' On Enter, checks every city whose name starts with the typed text, ignoring case. Cities
    ''' already checked stay checked. An empty filter matches, and so checks, every city. When
    ''' exactly one city matches, it is also selected.
    ''' </summary>
    Private Sub txtCidadeFiltro_Enter(sender As Object, e As KeyEventArgs) Handles txtCidadeFiltro.KeyDown

        If e.KeyCode = Keys.Enter Then
            Dim idsSelecionados As New List(Of Integer)
            For i As Integer = 0 To chkCidades.Items.Count - 1
                Dim valores As String() = chkCidades.Items(i).ToString.Split("-")
                ' Index 2 is the name part of "state_id-city_id-name". Only text before any
                ' further "-" in the name is compared.
                If valores(2).ToUpper.StartsWith(txtCidadeFiltro.Text.ToUpper) Then
                    chkCidades.SetItemChecked(i, True)
                    idsSelecionados.Add(i)
                End If

            Next

            ' Selecting the single match brings it into view. With several matches, only the check
            ' marks change.
            If idsSelecionados.Count = 1 Then
                chkCidades.SetSelected(idsSelecionados(0), True)
            End If
        End If


    End Sub

  ''' <summary>
  ''' Writes the active flag to the agent row as soon as the box changes, without waiting for save.
  ''' The two branches differ only in the value and the error text.
  ''' </summary>
  Private Sub ckAtivo_CheckedChanged(sender As Object, e As EventArgs) Handles ckAtivo.CheckedChanged
    Dim tabela = "agent"
    Dim tabelaAgent As New Dictionary(Of String, String)
    Dim tabelaWhere As New Dictionary(Of String, String)

    tabelaWhere.Add("id", Me.representantesID)

    Using cn = ConexaoDB.GetConnection("")
      cn.Open()
      If Me.ckAtivo.Checked Then
        tabelaAgent.Add("active", True)

        Dim sRetorno As String = SalvarSql(cn, tabelaWhere, tabelaAgent, tabela, True)

        If sRetorno <> "" Then
          MsgBox("Erro ao Atualizar Representante para o Status Ativo.", MsgBoxStyle.Critical, "Erro")
          Return
        End If
      Else
        tabelaAgent.Add("active", False)

        Dim sRetorno As String = SalvarSql(cn, tabelaWhere, tabelaAgent, tabela, True)

        If sRetorno <> "" Then
          MsgBox("Erro ao Atualizar Representante para o Status Inativo.", MsgBoxStyle.Critical, "Erro")
          Return
        End If
      End If

    End Using
  End Sub

  ''' <summary>
  ''' Deletes every state and city row linking this agent to the licensee chosen by right-click,
  ''' after a Yes/No prompt, then reloads the states and the licensee colours.
  ''' </summary>
  Public Sub desmarcaLicenciado()
    Using cn = ConexaoDB.GetConnection("")
      cn.Open()
      ' The SQL is built before the prompt, so answering No only discards it.
      Dim strDelete = "delete from sim_agent_licensed_state_city where licensed_id=" & cSQLNumber(Me.idLicenciadoDesmarcar) &
        " and agent_id=" & Me.representantesID

      Dim resp As MsgBoxResult = MsgBox("Confirma a opereção de desmarcar?", MsgBoxStyle.YesNo, "Confirma")
      If resp = MsgBoxResult.Yes Then

        ' The delete runs through executaSqlNonQuery, which opens its own connection. The cn
        ' opened above is not used for it.
        executaSqlNonQuery(strDelete)
        Me.carregarEstados
        carregarLicenciados
      End If

    End Using
  End Sub
  ''' <summary>
  ''' Offers the unmark menu only for a licensee shown in normal colour, meaning one that has rows,
  ''' and only on a right-click over an item.
  ''' </summary>
  Private Sub ltvLicenciados_MouseUp(sender As Object, e As MouseEventArgs) Handles ltvLicenciados.MouseUp
    ' Reset on every mouse-up, so a click that does not open the menu leaves no earlier licensee
    ' id behind.
    Me.idLicenciadoDesmarcar = "99999999999999999999999999"
    Dim lstView = CType(sender, ListView)
    Dim item = lstView.FocusedItem

    ' FocusedItem can be Nothing before any item gets focus. A greyed item has nothing to delete.
    If item Is Nothing OrElse item.ForeColor = Color.Silver Then
      Return
    End If

        ' A new menu is built on each mouse-up. Its single entry calls desmarcaLicenciado, which
        ' reads idLicenciadoDesmarcar when the entry is clicked.
        Dim cm = New ContextMenuStrip
        cm.Items.Add("Desmarcar licenciado: " & item.Text)
        AddHandler cm.Items(cm.Items.Count - 1).Click, Sub() desmarcaLicenciado()

    ' The id is taken from the focused item only after the hit test confirms the click landed on
    ' an item.
    If e.Button = MouseButtons.Right Then
            Dim info As ListViewHitTestInfo = ltvLicenciados.HitTest(e.Location)

            If info.Item IsNot Nothing Then
                Me.idLicenciadoDesmarcar = Split(item.Text, "-")(0)
        cm.Show(ltvLicenciados, e.Location)
            End If

          End If

  End Sub

  ''' <summary>
  ''' Runs one statement on a fresh connection and discards the affected-row count.
  ''' </summary>
  Private Sub executaSqlNonQuery(sql As String)
    Using conn = ConexaoDB.GetConnection("")
      conn.Open()
      Using command = New NpgsqlCommand(sql, conn)
        command.ExecuteNonQuery()
      End Using

    End Using

  End Sub
End Class
