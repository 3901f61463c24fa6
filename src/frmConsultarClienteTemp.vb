' Browses one licensee's clients in a read-only grid and shows the clicked client's details in
' locked fields. Load locks the detail controls and fills the licensee and classification combos.
' Leaving the licensee combo enables the filter group, rebuilds the filter lists and reruns the
' client query; leaving any other filter control reruns only the query. Each handler rebuilds the
' shared strSQL field and opens its own connection in a Using block. Clicking a grid row reads
' that client's details by the id in the row's first cell.
Imports Npgsql
Public Class frmConsultarClienteTemp
    ''' <summary>
    ''' Scratch query text shared by every handler; each one overwrites it before use, so nothing
    ''' carries over between calls.
    ''' </summary>
    Dim strSQL As String
    Public viewMode As Boolean

    Private Sub frmConsultarClienteTemp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        viewMode = True
        lblId.Text = ""
        dtgClientes.AllowUserToAddRows = False
        dtgClientes.ReadOnly = True

        If viewMode = True Then
            ' Controls are picked by the lowercase text of ToString, which begins with the type
            ' name, so a TextBox matches "*textbox*"; the late-bound ReadOnly, Enabled and
            ' BackColor calls then suit that type.
            For Each ctrl In gbxDados.Controls
                If LCase(ctrl.ToString) Like "*textbox*" Then
                    ctrl.readonly = True
                    ctrl.backColor = Color.White
                End If
                If LCase(ctrl.ToString) Like "*combobox*" Then
                    ctrl.enabled = False
                    ctrl.backColor = Color.White
                End If
                If LCase(ctrl.ToString) Like "*checkbox*" Then
                    ctrl.enabled = False
                End If
            Next

        End If

        ' Both queries share one connection, so each reader is closed before the next query runs
        ' on it.
        Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
            cn.Open()
            strSQL = "SELECT  id, name " & vbCrLf
            strSQL += "FROM licensed" & vbCrLf
            strSQL += "ORDER BY name" & vbCrLf
            Dim dr As IDataReader = getReader(cn, strSQL)
            While dr.Read
                ' Items are stored as "id-name", e.g. "7-Acme"; later code takes element 0 of
                ' Split on "-" to get the id back, so a hyphen inside the name does not change the
                ' id.
                cbxLicenciado.Items.Add(dr("id") & "-" & dr("name"))
            End While
            dr.Close()

            strSQL = "SELECT  id, name " & vbCrLf
            strSQL += "FROM classification" & vbCrLf
            strSQL += "ORDER BY name" & vbCrLf
            dr = getReader(cn, strSQL)
            While dr.Read
                cbxClassificacao.Items.Add(dr("id") & "-" & dr("name"))
            End While
            dr.Close()
        End Using

    End Sub

    Private Sub frmConsultarCliente_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        'ESC 
        If e.KeyCode = Keys.Escape Then
            Close()
        End If
        'ENTER 
        If e.KeyCode = Keys.Enter Then
            ' Enter acts like Tab, so moving on also fires the Leave handlers that reload the
            ' filters and the grid.
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub cbxLicenciado_Leave(sender As Object, e As EventArgs) Handles cbxLicenciado.Leave
        ' The filter group opens only once a licensee is chosen; the grid is reloaded either way,
        ' and with no licensee CarregaClientesRegra only clears it.
        If cbxLicenciado.Text <> "" Then
            gbxFiltrar.Enabled = True
            carregaFiltros()
        End If
        CarregaClientesRegra()
    End Sub

    ''' <summary>
    ''' Each list starts with a blank item so the user can choose "no filter". Values come from this
    ''' licensee's own clients, and the LEFT JOINs let clients without an address add a null state,
    ''' which `&amp; ""` turns into an empty string.
    ''' </summary>
    Sub carregaFiltros()
        cbxEstado.Items.Clear()
        cbxCidade.Items.Clear()
        cbxClassificacao.Items.Clear()
        cbxEstado.Items.Add("")
        cbxCidade.Items.Add("")
        cbxClassificacao.Items.Add("")

        If cbxLicenciado.Text <> "" Then
            Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
                cn.Open()

                strSQL = "SELECT DISTINCT(ende.state) FROM client cli LEFT JOIN client_address cliend ON cliend.client_id=cli.id LEFT JOIN address ende ON cliend.addresses_id=ende.id WHERE cli.licensed_id=" & Split(cbxLicenciado.Text, "-")(0) & " ORDER BY ende.state"
                Dim dr = getReader(cn, strSQL)
                While dr.Read
                    cbxEstado.Items.Add(dr(0) & "")
                End While
                dr.Close()

                ' Cities are listed only when a state is already chosen, since the city query
                ' filters by that state.
                If cbxEstado.Text <> "" Then
                    strSQL = "SELECT DISTINCT(ende.city) FROM client cli LEFT JOIN client_address cliend ON cliend.client_id=cli.id LEFT JOIN address ende ON cliend.addresses_id=ende.id " & vbCrLf
                    strSQL += "WHERE cli.licensed_id = " & Split(cbxLicenciado.Text, "-")(0) & vbCrLf
                    strSQL += "AND ende.state = " & cSQLString(cbxEstado.Text)
                    strSQL += "ORDER BY ende.city"
                    dr = getReader(cn, strSQL)
                    While dr.Read
                        cbxCidade.Items.Add(dr(0) & "")
                    End While
                    dr.Close()
                End If

                strSQL = "SELECT DISTINCT(cla.name) FROM client cli LEFT JOIN classification cla ON cla.id=cli.classification_id WHERE cli.licensed_id=" & Split(cbxLicenciado.Text, "-")(0) & " ORDER BY cla.name"
                dr = getReader(cn, strSQL)
                While dr.Read
                    cbxClassificacao.Items.Add(dr(0) & "")
                End While
                dr.Close()
            End Using

        End If
    End Sub

    ''' <summary>
    ''' Refreshes the city list for the current licensee and state and then the grid; when the state
    ''' is blank, the city list is left as it was.
    ''' </summary>
    Private Sub txtEstado_Leave(sender As Object, e As EventArgs) Handles cbxEstado.Leave
        If cbxEstado.Text <> "" Then
            cbxCidade.Items.Clear()
            Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
                cn.Open()

                strSQL = "SELECT DISTINCT(ende.city) FROM client cli LEFT JOIN client_address cliend ON cliend.client_id=cli.id LEFT JOIN address ende ON cliend.addresses_id=ende.id " & vbCrLf
                strSQL += "WHERE cli.licensed_id = " & Split(cbxLicenciado.Text, "-")(0) & vbCrLf
                strSQL += "AND ende.state = " & cSQLString(cbxEstado.Text)
                strSQL += "ORDER BY ende.city"
                Dim dr = getReader(cn, strSQL)
                While dr.Read
                    cbxCidade.Items.Add(dr(0) & "")
                End While
                dr.Close()

            End Using
        End If
        CarregaClientesRegra()
    End Sub

    ''' <summary>
    ''' One handler serves every remaining filter control, so any change there just reruns the
    ''' client query.
    ''' </summary>
    Private Sub cbxCidade_Leave(sender As Object, e As EventArgs) Handles cbxCidade.Leave, cbxClassificacao.Leave, TextBox1.Leave, txtCliente.Leave, txtCidade.Leave
        CarregaClientesRegra()
    End Sub
    Sub CarregaClientesRegra()
        dtgClientes.Rows.Clear()
        Dim clientesAdd As String = ""
        For I As Integer = 0 To dtgClientes.RowCount - 1
            If clientesAdd = "" Then
                clientesAdd = dtgClientes("cliID", I).Value
            Else
                clientesAdd = CStr(clientesAdd & "," & dtgClientes("cliID", I).Value)
            End If
        Next

        If cbxLicenciado.Text <> "" Then
            Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
                cn.Open()

                strSQL = "SELECT cliente.id, cliente.tradename, cliente.validated, cliente.active FROM client cliente " & vbCrLf
                strSQL += "LEFT JOIN client_address cliEnd ON " & vbCrLf
                strSQL += "     cliente.id=cliEnd.client_id  " & vbCrLf
                strSQL += "LEFT JOIN address endereco ON  " & vbCrLf
                strSQL += "     endereco.id=cliEnd.addresses_id " & vbCrLf
                strSQL += "LEFT JOIN classification classe ON  " & vbCrLf
                strSQL += "     classe.id=cliente.classification_id " & vbCrLf
                strSQL += "WHERE cliente.licensed_id = " & Ultis.mCInt(Split(cbxLicenciado.Text, "-")(0)) & vbCrLf

                ' Each placeholder added here must have a matching AddWithValue below under the
                ' same test, or the command runs with an unbound parameter.
                If cbxCidade.Text <> "" Then
                    strSQL += "AND UPPER(endereco.city) LIKE @cidade" & vbCrLf
                End If
                If cbxEstado.Text <> "" Then
                    strSQL += "AND UPPER(endereco.state) LIKE @estado" & vbCrLf
                End If
                If txtCliente.Text <> "" Then
                    strSQL += "AND UPPER(cliente.tradename) LIKE @cliente" & vbCrLf
                End If
                If TextBox1.Text <> "" Then
                    strSQL += "AND UPPER(cliente.inscription) LIKE @cnpj" & vbCrLf
                End If
                If cbxClassificacao.Text <> "" Then
                    strSQL += "AND cliente.classification_id =" & Ultis.mCInt(Split(cbxClassificacao.Text, "-")(0)) & vbCrLf
                End If
                If clientesAdd <> "" Then
                    strSQL += "AND cliente.id NOT IN (" & clientesAdd & ")" & vbCrLf
                End If
                ' The address joins can return one row per address; grouping by client id folds a
                ' client with two addresses back into a single grid row.
                strSQL += " GROUP BY cliente.id, cliente.tradename" & vbCrLf
                ' Validated clients come first, then rows sort by trade name.
                strSQL += " ORDER BY cliente.validated DESC, cliente.tradename " & vbCrLf
                Using cmd As New NpgsqlCommand(strSQL, cn)
                    If cbxCidade.Text <> "" Then cmd.Parameters.AddWithValue("cidade", "%" & UCase(cbxCidade.Text) & "%")
                    If cbxEstado.Text <> "" Then cmd.Parameters.AddWithValue("estado", "%" & UCase(cbxEstado.Text) & "%")
                    If txtCliente.Text <> "" Then cmd.Parameters.AddWithValue("cliente", "%" & UCase(txtCliente.Text) & "%")
                    If TextBox1.Text <> "" Then cmd.Parameters.AddWithValue("cnpj", "%" & UCase(TextBox1.Text) & "%")
                    Dim dr = cmd.ExecuteReader()
                    While dr.Read
                        dtgClientes.Rows.Add()
                        ' With AllowUserToAddRows off there is no blank new-row at the end, so
                        ' RowCount - 1 is the row just added.
                        dtgClientes("cliID", (dtgClientes.RowCount - 1)).Value = Ultis.mCInt(dr("id"))
                        dtgClientes("cliNome", (dtgClientes.RowCount - 1)).Value = "" & dr("tradename")

                        ' A boolean joined with "" reads "True" or "False". A client that is
                        ' unvalidated or inactive is greyed; both checks set the same colour, so
                        ' their order does not matter.
                        If dr("validated") & "" = "False" Then
                            dtgClientes.Rows(dtgClientes.RowCount - 1).DefaultCellStyle.ForeColor = Color.Silver
                        End If

                        If dr("active") & "" = "False" Then
                            dtgClientes.Rows(dtgClientes.RowCount - 1).DefaultCellStyle.ForeColor = Color.Silver
                        End If
                    End While
                    dr.Close()
                End Using
            End Using

            dtgClientes.AutoResizeColumns()
        End If
    End Sub

    Private Sub dtgClientes_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgClientes.CellClick
        'Número da linha
        If e.RowIndex >= 0 Then
            Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
                cn.Open()

                strSQL = "SELECT cli.classificationnameonclient," & vbCrLf
                strSQL += "cli.active," & vbCrLf
                strSQL += "cli.ie," & vbCrLf
                strSQL += "cli.inscription," & vbCrLf
                strSQL += "cli.tradename," & vbCrLf
                strSQL += "cli.responsable," & vbCrLf
                strSQL += "cli.validated," & vbCrLf
                strSQL += "cli.corporatename," & vbCrLf
                strSQL += "ads.city," & vbCrLf
                strSQL += "ads.state," & vbCrLf
                strSQL += "cla.name" & vbCrLf
                strSQL += " FROM client cli LEFT JOIN  client_address cad " & vbCrLf
                strSQL += " ON cli.id = cad.client_id" & vbCrLf
                strSQL += " LEFT JOIN  address ads " & vbCrLf
                strSQL += " ON cad.addresses_id = ads.id" & vbCrLf
                strSQL += "  LEFT JOIN  classification cla" & vbCrLf
                strSQL += " ON cli.classification_id = cla.id" & vbCrLf
                ' The client id is the value in the clicked row's first cell, placed straight into
                ' the WHERE clause.
                strSQL += " WHERE cli.id = " & dtgClientes.Item(0, e.RowIndex).Value & vbCr & vbLf

                Dim dr As IDataReader = getReader(cn, strSQL)
                ' A client with several addresses returns several rows; each pass overwrites the
                ' fields, so the city and state shown come from the last row read.
                While dr.Read
                    txtNome.Text = "" & dr("tradename")
                    txtRazaoSocial.Text = "" & dr("corporatename")
                    txtClassificacao.Text = "" & dr("name")
                    txtClassificacao2.Text = "" & dr("classificationnameonclient")
                    txtEstado.Text = dr("state") & ""
                    chkAtivo.Checked = setaCheckBox(dr("active") & "")
                    chkValidado.Checked = setaCheckBox(dr("validated") & "")
                    txtInscricaoEstadual.Text = "" & dr("ie")
                    txtCnpj.Text = dr("inscription") & ""
                    txtCidade.Text = "" & dr("city")
                    ' lblId keeps the id of the shown client; Load starts it empty.
                    lblId.Text = dtgClientes.Item(0, e.RowIndex).Value
                End While
                dr.Close()
            End Using
        End If
    End Sub
End Class
