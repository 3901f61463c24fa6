' Lets the user search the PostgreSQL client table for clients with 14-digit inscriptions and show
' them in a grid, where rows can be marked and then either classified or sent for a bulk registry
' lookup. Load fills the classification list and applies permission limits. It then loads the
' state and city filters, wires the grid's context menu, and runs the query at once when
' filtroPainel is set. Consultar rebuilds the SQL from the filter controls and refills the grid,
' storing each client's id in the Tag of its cnpjCpf cell. The batch lookup and the web lookup
' read ids back from those Tags, while classification matches clients by the digits of the
' displayed number.
Imports System.ComponentModel
Imports Npgsql
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.IO
Imports System.Text
Imports FirebirdSql.Data.FirebirdClient

Public Class frmClientesReceita
    ''' <summary>
    ''' Scratch SQL text shared by every method that queries; each one overwrites it before use, so
    ''' it holds no state between calls.
    ''' </summary>
    Dim strSQL As String = ""
    Dim imagem As Bitmap

    ''' <summary>
    ''' Any non-empty value set before the form loads makes Load run Consultar at once; the value
    ''' itself is not read in the query.
    ''' </summary>
    Public filtroPainel As String = ""

    Private Sub frmClientes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The date range is opened to 100 years back, which is before 2000, so the first query
        ' also includes clients that have never been consulted.
        cbxCidade.SelectedIndex = cbxCidade.FindStringExact("Todos")

        dtpInicial.Value = Today.AddYears(-100)
        dtpFinal.Value = Today.AddYears(1)

        Using oConn As NpgsqlConnection = ConexaoDB.GetConnection("")
            Dim drR As IDataReader

            oConn.Open()
            'cbxClassificar
            strSQL = "SELECT  id, name " & vbCrLf
            strSQL &= "FROM classification" & vbCrLf
            strSQL &= "WHERE active='t'" & vbCrLf
            strSQL &= "ORDER BY name" & vbCrLf
            drR = getReader(oConn, strSQL)
            ' A blank first entry lets the box show no classification; btnClassificar does nothing
            ' while its text is empty.
            cbxClassificar.Items.Add("")
            Do While drR.Read
                ' Each entry keeps the classification id beside its name, so btnClassificar can
                ' put the id into the UPDATE.
                cbxClassificar.Items.Add(New MeuItemData(drR("id"), CStr(drR("name"))))
            Loop
            drR.Close()

            ' Without client_add the batch lookup button is hidden and the city box is reduced to
            ' the single "Válidos" entry, so every query is limited to validated clients.
            If (Not validaPermissao("client_add")) Then
                Button1.Visible = False
                cbxCidade.Items.Clear()
                cbxCidade.Items.Add("Válidos")
                cbxCidade.SelectedIndex = 0
            End If
        End Using

        dtgDados.AllowUserToAddRows = False
        dtgDados.AllowUserToResizeRows = False

        ' Starts at 1, leaving only column 0 editable so rows can still be marked.
        For nCount As Integer = 1 To dtgDados.ColumnCount - 1
            dtgDados.Columns(nCount).ReadOnly = True
        Next

        carregaFiltros()
        imagem = ImageList1.Images(0)

        Dim mnuContext As ContextMenuStrip = New ContextMenuStrip()
        mnuContext.Items.Add("Pesquisar esta célula.")
        ' Each handler is attached to the item just added, found as the last one in the
        ' collection.
        AddHandler mnuContext.Items(mnuContext.Items.Count - 1).Click, AddressOf filtracelula
        mnuContext.Items.Add("Digitar texto para pesquisa.")
        AddHandler mnuContext.Items(mnuContext.Items.Count - 1).Click, AddressOf digitarTexto
        mnuContext.Items.Add("Mostrar tudo.")
        AddHandler mnuContext.Items(mnuContext.Items.Count - 1).Click, AddressOf exibirtudo
        mnuContext.Items.Add("Marcar Todos")
        AddHandler mnuContext.Items(mnuContext.Items.Count - 1).Click, AddressOf marcarTodos
        mnuContext.Items.Add("Desmarcar Todos")
        AddHandler mnuContext.Items(mnuContext.Items.Count - 1).Click, AddressOf desmarcarTodos
        dtgDados.ContextMenuStrip = mnuContext

        If filtroPainel <> "" Then
            Consultar()
        End If
    End Sub

    Public Sub marcarTodos()
        For number As Integer = 0 To dtgDados.RowCount - 1
            dtgDados.Item(cCheck.Index, number).Value = True
        Next
    End Sub

    Public Sub desmarcarTodos()
        For number As Integer = 0 To dtgDados.RowCount - 1
            dtgDados.Item(cCheck.Index, number).Value = False
        Next
    End Sub

    Public Sub filtracelula()
        If dtgDados.CurrentCell Is Nothing Then Exit Sub
        FiltraValorCelula(dtgDados, dtgDados.CurrentCell.Value, dtgDados.CurrentCell.ColumnIndex)
    End Sub

    Public Sub digitarTexto()
        If dtgDados.CurrentCell Is Nothing Then Exit Sub
        FiltraValorDigitado(dtgDados, dtgDados.CurrentCell.ColumnIndex)
    End Sub


    Public Sub exibirtudo()
        mostrarTudo(dtgDados)
    End Sub

    Private Sub frmClientes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus to the next control, as Tab would.
            SendKeys.Send("{Tab}")
        End If
    End Sub

    ''' <summary>
    ''' Maps the special city-box entries to a SQL boolean literal; any other text returns an empty
    ''' string, which Consultar treats as a city filter instead.
    ''' </summary>
    Private Function ObterCondicaoValidado() As String
        If cbxCidade.Text = "Válidos" Then
            Return "true"
        ElseIf cbxCidade.Text = "Inválidos" Then
            Return "false"
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Rebuilds the query from every filter control on each call and replaces all grid rows with
    ''' the result.
    ''' </summary>
    Public Sub Consultar()
        dtgDados.Rows.Clear()
        Using oConn As NpgsqlConnection = ConexaoDB.GetConnection("")
            oConn.Open()

            strSQL = "SELECT c.id, c.inscription, c.corporatename, c.city, c.country, c.state, c.data_ultima_consulta" & vbCrLf
            strSQL &= "FROM client c " & vbCrLf
            strSQL &= "WHERE LENGTH(c.inscription)=14" & vbCrLf
            ' The range test sits inside an extra bracket so the optional IS NULL branch is ORed
            ' only with the date range. For example, with a start date in 1925 the text becomes
            ' AND ((date >= start And date <= end) OR date IS NULL), and the later filters are
            ' still ANDed.
            strSQL &= "AND ((c.data_ultima_consulta>= " & cDateSQL(dtpInicial.Value) & vbCrLf
            strSQL &= " And c.data_ultima_consulta <= " & cDateSQL(dtpFinal.Value) & vbCr & ")" & vbLf
            If dtpInicial.Value < "01/01/2000" Then
                strSQL &= " OR c.data_ultima_consulta IS NULL" & vbCrLf
            End If
            strSQL &= ")" & vbCrLf
            Dim validado As String = ObterCondicaoValidado()
            ' City and validated filters exclude each other, because both come from the same box.
            ' "Válidos" adds validated = true with no LIKE, while "Rio" adds UPPER(city) LIKE
            ' '%RIO%'.
            If cbxCidade.Text <> "" And validado = "" Then strSQL &= " And UPPER(c.city) Like '%" & UCase(cbxCidade.Text).Replace("'", "''") & "%'" & vbCrLf
            If validado <> "" Then strSQL &= "AND c.validated = " & validado & vbCrLf
            If cbxEstado.Text <> "" Then strSQL &= "AND UPPER(c.state) LIKE '%" & UCase(cbxEstado.Text).Replace("'", "''") & "%'" & vbCrLf
            If txtCnpjCpf.Text <> "" Then
                Dim tIns = txtCnpjCpf.Text.ToString()
                ' Dots, dashes and slashes are stripped so a formatted number typed by the user
                ' matches the digits stored in inscription.
                tIns = tIns.Replace(".", "").Replace("-", "").Replace("/", "")
                strSQL &= "AND c.inscription LIKE '%" & tIns.Replace("'", "''") & "%'" & vbCrLf
            End If
            If (chkOcultar00.Checked) Then
                strSQL &= "AND NOT c.inscription LIKE '00%'" & vbCrLf
            End If
            strSQL &= " GROUP BY c.id, c.inscription, c.corporatename, c.city, c.country, c.state, c.data_ultima_consulta ORDER BY c.corporatename " & vbCrLf
            ' A limit is added only when the parsed value is above zero, so a blank or zero box
            ' returns all matching rows.
            If mCInt(txtLimite.Text) > 0 Then
                strSQL &= "limit " & mCInt(txtLimite.Text) & vbCrLf
            End If

            Dim drR = getReader(oConn, strSQL)

            Do While drR.Read
                dtgDados.Rows.Add()
                dtgDados("razaoSocial", dtgDados.RowCount - 1).Value = "" & drR("corporatename")
                dtgDados("estado", dtgDados.RowCount - 1).Value = "" & drR("state")
                ' A number that FormatarCnpjCpf cannot format leaves the cell empty instead of
                ' stopping the load; the id Tag below is still set.
                Try
                    dtgDados("cnpjCpf", dtgDados.RowCount - 1).Value = FormatarCnpjCpf("" & drR("inscription"))
                Catch ex As Exception
                End Try
                ' The client id rides on the Tag of this cell; consultaLote_click and
                ' Button1_Click read it back to know which record each row is.
                dtgDados("cnpjCpf", dtgDados.RowCount - 1).Tag = mCInt(drR("id"))
                dtgDados("cidade", dtgDados.RowCount - 1).Value = "" & drR("city")
                dtgDados("cPais", dtgDados.RowCount - 1).Value = "" & drR("country")
                dtgDados("cDataUltimaAtualizacao", dtgDados.RowCount - 1).Value = "" & drR("data_ultima_consulta")
            Loop
            drR.Close()
        End Using
        dtgDados.AutoResizeColumns()
    End Sub

    Private Sub btnConsultar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConsultar.Click
        Me.Cursor = Cursors.WaitCursor
        Consultar()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Refreshes the state list, with a blank first entry meaning no state filter, and then the
    ''' city list that depends on the state chosen.
    ''' </summary>
    Public Sub carregaFiltros()
        cbxEstado.Items.Clear()
        cbxEstado.Items.Add("")

        Using oConn As NpgsqlConnection = ConexaoDB.GetConnection("")
            oConn.Open()

            strSQL = "SELECT DISTINCT(cli.state) FROM client cli ORDER BY cli.state"
            Dim drR As IDataReader = getReader(oConn, strSQL)

            Do While drR.Read
                cbxEstado.Items.Add(drR(0) & "")
            Loop

            drR.Close()
        End Using

        CarregarFiltroCidades()
    End Sub

    Private Sub cbxEstado_Leave(sender As Object, e As EventArgs) Handles cbxEstado.Leave
        ' Leaving the state box reloads the cities so the city list only offers cities of the
        ' chosen state.
        CarregarFiltroCidades()
    End Sub

    ''' <summary>
    ''' The city list is cleared first and reloaded only when a state is selected, so with no state
    ''' the list stays empty. A user without client_add keeps the "Válidos" that Load left there.
    ''' </summary>
    Private Sub CarregarFiltroCidades()
        If cbxCidade.Text = "Válidos" Then Exit Sub
        cbxCidade.Items.Clear()

        If cbxEstado.Text <> "" Then
            Using oConn As NpgsqlConnection = ConexaoDB.GetConnection("")
                oConn.Open()

                strSQL = "SELECT DISTINCT(cli.city) FROM client cli " & vbCrLf
                ' The state comes from a combo the user can type into, so it goes through
                ' cSQLString rather than being pasted in raw.
                strSQL &= "WHERE cli.state = " & cSQLString(cbxEstado.Text)
                strSQL &= "ORDER BY cli.city"
                Dim drR As IDataReader = getReader(oConn, strSQL)

                Do While drR.Read
                    cbxCidade.Items.Add(drR(0) & "")
                Loop

                drR.Close()
            End Using
        End If

    End Sub

    Private Sub btnExportarExcel_Click_1(sender As Object, e As EventArgs) Handles btnExportarExcel.Click
        exportarExcel(dtgDados, True)
    End Sub

    Private Sub consultaLote_click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Cursor = Cursors.WaitCursor

        ' The dictionary is keyed by the client's id, as its string form, so two checked rows with the
        ' same number (one store, a client of two licensees) are each filled.
        Dim hcnpjCpfLote As Dictionary(Of String, String) = New Dictionary(Of String, String)
        Dim retorno As String
        For number As Integer = 0 To dtgDados.RowCount - 1
            If (dtgDados(cCheck.Index, number).Value = True) Then
                Dim id As Integer = mCInt(dtgDados("cnpjCpf", number).Tag)
                Dim cnpjCpf As String = dtgDados("cnpjCpf", number).Value.ToString().Replace("-", "").Replace(".", "").Replace("/", "")
                hcnpjCpfLote.Add(id, cnpjCpf)
            End If
        Next

        ' The whole batch goes out in one call; its return value is not checked here, and the
        ' message below appears whatever it holds.
        retorno = modFuncoes.getDadosReceitaLocalMassivo(hcnpjCpfLote)

        Me.Cursor = Cursors.Default
        MsgBox("Concluído", MsgBoxStyle.Information)

    End Sub
    ''' <summary>
    ''' Looks up every grid row through the web service, one number at a time, and writes the
    ''' returned registry data over the matching client record. Any failure for one number is logged
    ''' and the loop moves on, so one bad number does not stop the rest.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs)

        Using oConn As NpgsqlConnection = ConexaoDB.GetConnection("")
            oConn.Open()

            strSQL = "SELECT cliente.id, Cliente.inscription" & vbCrLf
            strSQL &= "FROM client cliente " & vbCrLf
            strSQL &= " WHERE cliente.corporatename Is NULL Or cliente.corporatename = '' " & vbCrLf

            Dim stbErrorLog As StringBuilder = New StringBuilder()

            Dim hcnpjCpfLote As Dictionary(Of String, String) = New Dictionary(Of String, String)
            Dim retorno As String
            For number As Integer = 0 To dtgDados.RowCount - 1
                Dim id As Integer = mCInt(dtgDados("cnpjCpf", number).Tag)
                ' Unlike the batch lookup, the number is kept as displayed, so a formatted CNPJ
                ' arrives with 18 characters.
                Dim cnpjCpf As String = dtgDados("cnpjCpf", number).Value & ""
                hcnpjCpfLote.Add(id, cnpjCpf)
            Next

            Dim Mytoken As Guid = Nothing
            ' Starting one day back makes the first pass authenticate at once; after that a new
            ' token is requested only when 15 minutes have passed since the last login.
            Dim Ultimo_Login = DateTime.Now.AddDays(-1)
            For Each kvp As KeyValuePair(Of String, String) In hcnpjCpfLote
                Dim id As String = kvp.Key
                Dim cnpjCpf As String = kvp.Value

                Try
                    Dim tipo As String
                    Dim nomRetorno As String

                    Dim serviceClient = New AudiconSearch.WebServiceRobosSoapClient()
                    If Ultimo_Login.AddMinutes(15) < DateTime.Now Then
                        Mytoken = serviceClient.Autenticar("<usuario>", "<senha>")
                        Ultimo_Login = DateTime.Now
                    End If

                    Dim token As AudiconSearch.TokendeAutenticacao
                    token = New AudiconSearch.TokendeAutenticacao

                    token.InnerToken = Mytoken
                    ' Both 14 and 18 characters count as a legal entity: 14 is a bare CNPJ and 18
                    ' is the same number with its dots, slash and dash, as FormatarCnpjCpf shows
                    ' it.
                    If (cnpjCpf.Length = 18 Or cnpjCpf.Length = 14) Then
                        tipo = "J"
                        nomRetorno = "SituacaoCadastralPessoaJuridica"
                    Else
                        tipo = "F"
                        nomRetorno = "SituacaoCadastralPessoaFisica"
                    End If

                    'Obtem os dados da requisicao
                    Dim respon As XmlNode = serviceClient.RealizarConsulta(token, cnpjCpf, tipo, nomRetorno)

                    Dim xpathDoc As XPathDocument = New XPathDocument(New XmlNodeReader(respon))
                    Dim xnav As XPathNavigator = xpathDoc.CreateNavigator
                    Dim statusCode As String = ObterValor(xnav, "/XmlDados/Arquivo/Registro/Retorno/Controle")
                    Dim statusmensagem As String = ObterValor(xnav, "/XmlDados/Arquivo/Registro/Retorno/Mensagem")
                    ' ObterValor returns an empty string for a missing node, so a reply with
                    ' neither a Controle nor a Mensagem node is taken as a successful lookup.
                    If statusCode = "" And statusmensagem = "" Then
                        Dim hc As New Dictionary(Of String, String)
                        Dim hw As New Dictionary(Of String, String)

                        Dim sqlTable As String = "client"

                        If (cnpjCpf.Length = 18 Or cnpjCpf.Length = 14) Then

                            Dim zipcode As String = ObterValor(xnav, "/XmlDados/Arquivo/Registro/Retorno/Dados/CEP").Replace(".", "")
                            Dim city As String = ObterValor(xnav, "/XmlDados/Arquivo/Registro/Retorno/Dados/Municipio")
                            Dim state As String = ObterValor(xnav, "/XmlDados/Arquivo/Registro/Retorno/Dados/UF")
                            Dim street As String = ObterValor(xnav, "/XmlDados/Arquivo/Registro/Retorno/Dados/Logradouro")
                            Dim numero As String = ObterValor(xnav, "/XmlDados/Arquivo/Registro/Retorno/Dados/Numero")
                            Dim neighborhood As String = ObterValor(xnav, "/XmlDados/Arquivo/Registro/Retorno/Dados/Bairro")
                            Dim razaoSocialRetorno As String = ObterValor(xnav, "/XmlDados/Arquivo/Registro/Retorno/Dados/RazaoSocial")
                            Dim nomefantasia As String = ObterValor(xnav, "/XmlDados/Arquivo/Registro/Retorno/Dados/NomeFantasia")
                            hc.Add("zipcode", cSQLString(zipcode))
                            hc.Add("city", cSQLString(city))
                            hc.Add("state", cSQLString(state))
                            ' The street and house number are stored together in one column as
                            ' "street, number".
                            hc.Add("street", cSQLString(street & ", " & numero))
                            hc.Add("neighborhood", cSQLString(neighborhood))
                            hc.Add("corporatename", cSQLString(razaoSocialRetorno))
                            hc.Add("tradename", cSQLString(nomefantasia))
                        Else
                            Dim Nome As String = ObterValor(xnav, "/XmlDados/Arquivo/Registro/Retorno/Dados/Nome")
                            hc.Add("corporatename", cSQLString(Nome))
                        End If

                        hc.Add("modificationdate", cTimeStampSQL(Now))
                        ' The update is keyed only by the client id taken from the grid Tag, so it
                        ' changes just that one record.
                        hw.Add("id", cSQLNumber(id))
                        retorno = SalvarSql(oConn, hw, hc, sqlTable, True)
                        If retorno <> "" Then
                            stbErrorLog.AppendLine(id & " " & cnpjCpf & ":" & retorno)
                            Continue For
                        End If
                    Else
                        stbErrorLog.AppendLine(id & " " & cnpjCpf & ":" & statusCode & " - " & statusmensagem)
                        Continue For
                    End If
                Catch ex As Exception
                    stbErrorLog.AppendLine(id & " " & cnpjCpf & ":" & ex.Message())
                End Try
            Next
            ' The error log goes to a new file named by date and time in the current working
            ' directory, so each run leaves its own file even when nothing failed.
            Dim file As System.IO.StreamWriter = New StreamWriter(".\resultado_" & DateTime.Now.ToString("yyyy-MM-dd-HH-mm-ss") & ".txt")
            file.WriteLine(stbErrorLog.ToString())
            file.Close()

        End Using
        MsgBox("Concluído !!!!!")
    End Sub


    ''' <summary>
    ''' Gives the text of the first node that the XPath expression matches, or an empty string when
    ''' there is none.
    ''' </summary>
    Private Function ObterValor(nav As XPathNavigator, expressao As String) As String
        Dim res As XPathNavigator
        res = nav.SelectSingleNode(expressao)
        If Not res Is Nothing Then
            Return res.Value
        Else
            Return ""
        End If
    End Function

    Private Sub dtgDados_KeyDown(sender As Object, e As KeyEventArgs) Handles dtgDados.KeyDown
        ' Returns when the grid is empty, so there is a current row to read when Enter is pressed.
        If (dtgDados.RowCount = 0 OrElse dtgDados.CurrentCell.RowIndex < 0) Then
            Return
        End If
        If e.KeyCode = Keys.Enter Then
            ' Disposing the default instance first means the detail form opens fresh with the new
            ' number instead of reusing an open one.
            frmDetalhaCliente.Dispose()
            frmDetalhaCliente.cnpj = dtgDados("cnpjCpf", dtgDados.CurrentCell.RowIndex).Value.ToString().Replace(".", "").Replace("/", "").Replace("-", "")
            frmDetalhaCliente.Show()
        End If
    End Sub

    ''' <summary>
    ''' Gives every marked client the chosen classification and marks it validated, then runs the
    ''' query again so the grid shows the change.
    ''' </summary>
    Private Sub btnClassificar_Click(sender As Object, e As EventArgs) Handles btnClassificar.Click
        Dim lista As String = ""

        If cbxClassificar.Text <> "" Then
            For number As Integer = 0 To dtgDados.RowCount - 1
                If (dtgDados(cCheck.Index, number).Value = True) Then
                    If lista <> "" Then
                        lista &= ","
                    End If
                    ' Each marked number is reduced to digits and quoted, building a list such as
                    ' '111','222' for the IN clause below.
                    lista &= cSQLString(dtgDados(cnpjCpf.Index, number).Value.Replace(".", "").Replace("-", "").Replace("/", ""))
                End If
            Next
            If lista <> "" Then
                ' Rows are matched by inscription rather than id, so every client with that number
                ' is updated, including ones not shown in the grid.
                strSQL = "UPDATE client set classification_id=" & CType(cbxClassificar.SelectedItem, MeuItemData).Valor & ", validated='t' WHERE inscription IN (" & lista & ")"
                ConexaoDB.executaSqlNonQuery(strSQL)
                MsgBox("Comando executado com sucesso.", MsgBoxStyle.Information)
                btnConsultar_Click(sender, e)
            End If
        End If
    End Sub


End Class
