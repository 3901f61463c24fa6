' Collects and saves one exclusive-product rule for a single licensee: state, city, neighborhoods,
' postal codes, category, checked subcategories, department and description. On load it fills the
' fixed state list, caches the cities of active clients per state, and loads the licensee whose id
' is in licensed_id. Selecting that licensee fills the category and department lists, and choosing
' a category fills the subcategories. Neighborhoods come from a per-city cache that is rebuilt on
' demand and picked through frmSelecionaCidade. Saving builds a column-to-value map, writes it
' with SalvarSql, refreshes frmProdutosExclusivos and closes the form.
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.FileIO

Public Class frmProdutoExclusivoRegra

    ''' <summary>
    ''' Shared by every loader, and each one rebuilds it from scratch before running it, so it only
    ''' ever holds the most recent query.
    ''' </summary>
    Dim strSQL As String
    ''' <summary>
    ''' Maps a state code to its city names, already trimmed, uppercased and unaccented by the
    ''' query. It is filled once by carregaCidades and read whenever the state changes.
    ''' </summary>
    Dim cidades As New Dictionary(Of String, List(Of String))
    ''' <summary>
    ''' Maps a normalized city name to its neighborhoods. carregaBairros rebuilds it, and
    ''' txtBairro_Click reads it using the same UCase(Trim()) key.
    ''' </summary>
    Dim bairros As New Dictionary(Of String, List(Of String))
    ''' <summary>
    ''' Read during Load to pick the single licensee shown, so it has to be set before the form is
    ''' shown.
    ''' </summary>
    Public licensed_id As Integer

    '-----------------------------------------------------------------------------------
    Private Sub frmProdutoExclusivoRegra_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The blank first entry lets the state stay empty. Selecting it finds no key in cidades,
        ' so the city list stays empty.
        Me.cbxEstado.Items.Add("")
        Me.cbxEstado.Items.Add("AC")
        Me.cbxEstado.Items.Add("AL")
        Me.cbxEstado.Items.Add("AM")
        Me.cbxEstado.Items.Add("AP")
        Me.cbxEstado.Items.Add("BA")
        Me.cbxEstado.Items.Add("DF")
        Me.cbxEstado.Items.Add("ES")
        Me.cbxEstado.Items.Add("GO")
        Me.cbxEstado.Items.Add("MA")
        Me.cbxEstado.Items.Add("MG")
        Me.cbxEstado.Items.Add("MS")
        Me.cbxEstado.Items.Add("MT")
        Me.cbxEstado.Items.Add("PA")
        Me.cbxEstado.Items.Add("PB")
        Me.cbxEstado.Items.Add("PE")
        Me.cbxEstado.Items.Add("PI")
        Me.cbxEstado.Items.Add("PR")
        Me.cbxEstado.Items.Add("RJ")
        Me.cbxEstado.Items.Add("RN")
        Me.cbxEstado.Items.Add("RO")
        Me.cbxEstado.Items.Add("RR")
        Me.cbxEstado.Items.Add("RS")
        Me.cbxEstado.Items.Add("SC")
        Me.cbxEstado.Items.Add("SE")
        Me.cbxEstado.Items.Add("SP")
        Me.cbxEstado.Items.Add("TO")

        cidades.Clear()
        carregaCidades()

        ' Runs last because selecting the licensee raises cbxLicenciado_SelectedIndexChanged. That
        ' handler's loaders cast cbxLicenciado.SelectedItem.
        carregarLicenciados()
    End Sub

    Sub carregarLicenciados()

        Using conn = ConexaoDB.GetConnection("")
            conn.Open()

            Me.cbxLicenciado.Items.Clear()

            strSQL = "SELECT  id, name " & vbCr & vbLf
            strSQL = strSQL & "FROM licensed" & vbCr & vbLf
            strSQL = strSQL & "WHERE id=" & licensed_id & vbCr & vbLf
            strSQL = strSQL & "ORDER BY name" & vbCr & vbLf
            Dim dr As IDataReader = getReader(conn, strSQL)
            Do While dr.Read()
                Me.cbxLicenciado.Items.Add(New MeuItemData(dr("id"), dr("name")))
                ' Each row read is selected as it is added, so the last row stays selected, and
                ' each selection reloads categories and departments. If no row comes back, nothing
                ' is selected and those lists are not loaded.
                Me.cbxLicenciado.SelectedItem = Me.cbxLicenciado.Items(Me.cbxLicenciado.Items.Count - 1)
            Loop
            dr.Close()

        End Using

    End Sub

    ''' <summary>
    ''' The blank first entry stands for "no category", which btnSalvar_Click treats as omitting
    ''' category_id. The query casts the selected licensee, so a licensee must already be selected.
    ''' </summary>
    Sub carregarCategoria()

        Me.cbxCategoria.Items.Clear()

        Me.cbxCategoria.Items.Add("")

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        strSQL = "SELECT  c.id, c.name " & vbCr & vbLf
        strSQL = strSQL & "FROM category c" & vbCr & vbLf
        strSQL = strSQL & "LEFT JOIN entity_category e" & vbCr & vbLf
        strSQL = strSQL & "ON e.categories_id=c.id" & vbCr & vbLf
        ' Filtering on e.id keeps only categories linked to the selected licensee through
        ' entity_category.
        strSQL = strSQL & "WHERE e.id=" & CType(Me.cbxLicenciado.SelectedItem, MeuItemData).Valor & vbCr & vbLf
        strSQL = strSQL & "ORDER BY name" & vbCr & vbLf
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Using conn = ConexaoDB.GetConnection("")
            conn.Open()

            Dim dr As IDataReader = getReader(conn, strSQL)

            While dr.Read()
                Me.cbxCategoria.Items.Add(New MeuItemData(dr("id"), dr("name")))
            End While
            dr.Close()

        End Using

    End Sub

    ''' <summary>
    ''' The blank entry is never a MeuItemData, so the save loop skips it even when it is checked.
    ''' </summary>
    Sub carregarSubCategoria()

        Me.chkSubCategoria.Items.Clear()

        Me.chkSubCategoria.Items.Add("")

        ' When the blank category is chosen, the list holds only the blank entry.
        If Me.cbxCategoria.Text <> "" Then

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            strSQL = "SELECT  c.id, c.name " & vbCr & vbLf
            strSQL = strSQL & "FROM subcategory c" & vbCr & vbLf
            strSQL = strSQL & "LEFT JOIN entity_subcategory e" & vbCr & vbLf
            strSQL = strSQL & "ON e.subcategories_id=c.id" & vbCr & vbLf
            ' Subcategories must both belong to the chosen category and be linked to the selected
            ' licensee.
            strSQL = strSQL & "WHERE c.category_id=" & CType(Me.cbxCategoria.SelectedItem, MeuItemData).Valor & vbCr & vbLf
            strSQL = strSQL & "AND e.id=" & CType(Me.cbxLicenciado.SelectedItem, MeuItemData).Valor & vbCr & vbLf
            strSQL = strSQL & "ORDER BY name" & vbCr & vbLf
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

            Using conn = ConexaoDB.GetConnection("")
                conn.Open()

                Dim dr As IDataReader = getReader(conn, strSQL)

                While dr.Read()
                    chkSubCategoria.Items.Add(New MeuItemData(dr("id"), dr("name")))
                End While
                dr.Close()

            End Using

        End If

    End Sub

    ''' <summary>
    ''' Fills the department combo from entity_department links for the selected licensee, with a
    ''' blank first entry for "no department".
    ''' </summary>
    Sub carregarGenero()

        Me.cbxDepartamento.Items.Clear()

        Me.cbxDepartamento.Items.Add("")

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        strSQL = "SELECT  c.id, c.name " & vbCr & vbLf
        strSQL = strSQL & "FROM department c" & vbCr & vbLf
        strSQL = strSQL & "LEFT JOIN entity_department e" & vbCr & vbLf
        strSQL = strSQL & "ON e.departaments_id=c.id" & vbCr & vbLf
        strSQL = strSQL & "WHERE e.id=" & CType(Me.cbxLicenciado.SelectedItem, MeuItemData).Valor & vbCr & vbLf
        strSQL = strSQL & "ORDER BY name" & vbCr & vbLf
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Using conn = ConexaoDB.GetConnection("")
            conn.Open()

            Dim dr As IDataReader = getReader(conn, strSQL)

            While dr.Read()
                Me.cbxDepartamento.Items.Add(New MeuItemData(dr("id"), dr("name")))
            End While
            dr.Close()

        End Using

    End Sub

    '-----------------------------------------------------------------------------------
    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click

        ' The licensee is the only required field; every other field may be blank.
        If Me.cbxLicenciado.Text = "" Then
            MsgBox("Informe o licenciado.")
            Exit Sub

        End If

        Dim SubCat As String = ""

        ' Builds a comma-separated list of the checked subcategory ids. For example, checking ids
        ' 4 and 9 gives "4,9", and checking nothing or only the blank entry gives "".
        For Each itemSelecionado In chkSubCategoria.CheckedItems
            If Not TypeOf itemSelecionado Is MeuItemData Then Continue For
            If SubCat <> "" Then SubCat = SubCat & ","
            SubCat = SubCat & itemSelecionado.valor

        Next

        Using conn = ConexaoDB.GetConnection("")
            conn.Open()

            Dim tabela As String

            tabela = "produto_exclusivo_regra"

            Dim colunasValores As New Dictionary(Of String, String)
            Dim upsert As New Dictionary(Of String, String)

            colunasValores.Clear()
            upsert.Clear()

            ' Ids are written raw through CStr, while text values pass through cSQLString or
            ' cSQLTrimCase before going to SalvarSql.
            colunasValores.Add("licensed_id", CStr(CType(Me.cbxLicenciado.SelectedItem, MeuItemData).Valor))
            colunasValores.Add("estado", cSQLString(Me.cbxEstado.Text))
            colunasValores.Add("cidade", cSQLTrimCase(Me.cbxCidade.Text))
            colunasValores.Add("bairro", cSQLTrimCase(Me.txtBairros.Text))
            colunasValores.Add("cep", cSQLTrimCase(txtCeps.Text))

            ' A blank category leaves category_id out of the map instead of writing an empty
            ' value. Department is handled the same way below.
            If Me.cbxCategoria.Text <> "" Then
                colunasValores.Add("category_id", CStr(CType(Me.cbxCategoria.SelectedItem, MeuItemData).Valor))
            End If

            ' Subcategories are stored as one text value, such as "4,9", or "" when none are
            ' checked.
            colunasValores.Add("subcategories_id", cSQLString(SubCat))

            If Me.cbxDepartamento.Text <> "" Then
                colunasValores.Add("department_id", CStr(CType(Me.cbxDepartamento.SelectedItem, MeuItemData).Valor))
            End If

            colunasValores.Add("descricao", cSQLTrimCase(Me.txtDescricao.Text))

            ' A non-empty return is shown as the error, and the form stays open so the user can
            ' retry.
            Dim msgERRO As String = SalvarSql(conn, colunasValores, upsert, tabela, False)
            If msgERRO <> "" Then
                MsgBox("Erro ao salvar." & vbCr & vbLf & vbCr & vbLf & msgERRO)
                Exit Sub

            End If

            MsgBox("Salvo com sucesso.", MsgBoxStyle.Information)

            ' Reruns the listing form's query so the new rule appears there before this form
            ' closes.
            My.Forms.frmProdutosExclusivos.btnConsultar_Click(sender, e)

            Me.Close()

        End Using

    End Sub

    Private Sub cbxLicenciado_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxLicenciado.SelectedIndexChanged

        carregarCategoria()
        carregarGenero()

    End Sub

    Private Sub cbxCategoria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxCategoria.SelectedIndexChanged

        carregarSubCategoria()

    End Sub

    Sub carregaCidades()

        cidades.Clear()

        ' Cities are normalized by the query, so "São Paulo " and "SAO PAULO" compare equal in
        ' later lookups. Only active clients whose inscription is longer than 11 characters are
        ' included, and values containing "**" are excluded. For example, rows (SP, CAMPINAS) and
        ' (SP, SANTOS) give cidades("SP") = {CAMPINAS, SANTOS}.
        strSQL = "SELECT  state, TRIM(UPPER(unaccent(city))) As cidade " & vbCr & vbLf
        strSQL = strSQL & "FROM client" & vbCr & vbLf
        strSQL = strSQL & "WHERE active='t'" & vbCr & vbLf
        strSQL = strSQL & "AND city IS NOT NULL" & vbCr & vbLf
        strSQL = strSQL & "AND state IS NOT NULL" & vbCr & vbLf

        strSQL = strSQL & "AND city not like '%**%'" & vbCr & vbLf
        strSQL = strSQL & "AND state not like '%**%'" & vbCr & vbLf
        strSQL = strSQL & "AND LENGTH(inscription)>11" & vbCr & vbLf
        strSQL = strSQL & "GROUP BY state, city" & vbCr & vbLf
        strSQL = strSQL & "ORDER BY state, city" & vbCr & vbLf

        Using conn = ConexaoDB.GetConnection("")
            conn.Open()
            Dim dr As IDataReader = getReader(conn, strSQL)

            Do While dr.Read()
                ' The first row seen for a state creates that state's list. Later rows append to
                ' it, keeping the ORDER BY sequence.
                If Not cidades.ContainsKey(dr("state")) Then
                    cidades.Add(dr("state"), New List(Of String))
                End If

                cidades.Item(dr("state")).Add(dr("cidade"))

            Loop
            dr.Close()
        End Using

    End Sub

    Private Sub txtBairro_Click(sender As Object, e As EventArgs) Handles txtBairros.Click

        If bairros.Count < 0 Then Exit Sub

        ' Neighborhoods are keyed by city, so nothing can be picked until a city is typed or
        ' chosen.
        If Me.cbxCidade.Text <> "" Then

            ' Disposing the default instance makes My.Forms create a fresh dialog on the next
            ' access, so no list or selection carries over from an earlier opening.
            My.Forms.frmSelecionaCidade.Dispose()

            ' Reloading here makes the list reflect the current state, city and text box contents,
            ' even if the city box was never left.
            carregaBairros()

            ' carregaBairros always adds this normalized city as a key, so the lookup finds a list
            ' even when the query returned no rows.
            My.Forms.frmSelecionaCidade.listaCidades = bairros.Item(UCase(Trim(Me.cbxCidade.Text)))

            ' The text box separates names with commas and the dialog uses semicolons; they are
            ' swapped going in and back out. For example, "CENTRO,JARDIM" is passed as
            ' "CENTRO;JARDIM".
            My.Forms.frmSelecionaCidade.cidadesSelecionadas = txtBairros.Text.ToString.Replace(",", ";")

            My.Forms.frmSelecionaCidade.Text = "Seleciona Bairros"
            My.Forms.frmSelecionaCidade.GroupBox1.Text = "Bairros"

            My.Forms.frmSelecionaCidade.ShowDialog()

            txtBairros.Text = My.Forms.frmSelecionaCidade.cidadesSelecionadas.ToString.Replace(";", ",")

        Else

            MsgBox("Informe a cidade.", MsgBoxStyle.Critical)
            Exit Sub

        End If

        Exit Sub

    End Sub

    Sub carregaBairros()

        bairros.Clear()

        ' Only the selected state and the city typed in the box, normalized the same way as the
        ' column, are queried. As a result, the dictionary normally has at most the one city key
        ' built below.
        strSQL = "SELECT  TRIM(UPPER(unaccent(city))) As city, TRIM(UPPER(unaccent(neighborhood))) As bairro " & vbCr & vbLf
        strSQL = strSQL & "FROM client" & vbCr & vbLf
        strSQL = strSQL & "WHERE active='t'" & vbCr & vbLf
        strSQL = strSQL & "AND state =" & cSQLString(Me.cbxEstado.Text) & vbCr & vbLf
        strSQL = strSQL & "AND TRIM(UPPER(unaccent(city))) =" & cSQLString(UCase(Trim(Me.cbxCidade.Text))) & vbCr & vbLf

        strSQL = strSQL & "AND LENGTH(inscription)>11" & vbCr & vbLf
        strSQL = strSQL & "GROUP BY city, neighborhood" & vbCr & vbLf
        strSQL = strSQL & "ORDER BY city, neighborhood" & vbCr & vbLf

        Using conn = ConexaoDB.GetConnection("")
            conn.Open()
            Dim dr As IDataReader = getReader(conn, strSQL)

            Do While dr.Read()
                ' The first row for a city creates its list, and later rows append to it.
                If Not bairros.ContainsKey(dr("city")) Then
                    bairros.Add(dr("city"), New List(Of String))
                End If

                bairros.Item(dr("city")).Add(dr("bairro"))

            Loop
            dr.Close()
        End Using

        ' Names already in the text box are added to the list when the query did not return them,
        ' so earlier picks stay selectable. Empty pieces are skipped; splitting an empty box
        ' yields one "". A city with no clients gets an empty list of its own.
        If Not bairros.ContainsKey(UCase(Trim(cbxCidade.Text))) Then bairros.Add(UCase(Trim(cbxCidade.Text)), New List(Of String))
        For Each strTmp As String In Split(txtBairros.Text, ",")
            If strTmp <> "" Then
                If Not bairros.Item(UCase(Trim(cbxCidade.Text))).Contains(strTmp) Then
                    bairros.Item(UCase(Trim(cbxCidade.Text))).Add(strTmp)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Leaving the city box refreshes the neighborhood cache for whatever city was typed or chosen.
    ''' </summary>
    Private Sub cbxCidade_Leave(sender As Object, e As EventArgs) Handles cbxCidade.Leave

        carregaBairros()

    End Sub

    ''' <summary>
    ''' Rebuilds the city choices from the cache loaded at startup without querying the database,
    ''' and drops any earlier city options.
    ''' </summary>
    Private Sub cbxEstado_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxEstado.SelectedIndexChanged

        Me.cbxCidade.Items.Clear()

        ' A blank state, or a state with no qualifying clients, leaves the city list empty while
        ' still allowing free typing.
        If cidades.ContainsKey(Me.cbxEstado.Text) Then
            For Each strCid As String In cidades.Item(Me.cbxEstado.Text)
                Me.cbxCidade.Items.Add(strCid)
            Next
        End If


    End Sub

End Class
