' A Windows Forms dialog that creates or edits a subcategory in PostgreSQL and links it to the
' licensees of its category. On load it fills the category combo box with active categories and,
' when SubcategoriaID matches a stored row, copies that row into the fields. Each change of
' category rebuilds the licensee checklist. On save it validates the input, checks for a duplicate
' name, asks for confirmation, writes the subcategory row, and then replaces its
' entity_subcategory links with the ticked licensees. The private flag existe is shared by loading
' and saving and is passed on to SalvarSql.
Imports Npgsql
Imports SIM_Galrovio.Ultis

Public Class frmCadastrarSubcategoria
    Private strSQL As String
    ''' <summary>
    ''' Set by the caller before the form loads. An id with no matching row, or 0, leaves the form
    ''' in new-record mode.
    ''' </summary>
    Public SubcategoriaID As Integer
    ''' <summary>
    ''' Becomes True only when carregarDadosCategoria finds the subcategory row. On save it decides
    ''' whether a new id is drawn from the sequence and whether registrationdate is written.
    ''' </summary>
    Private existe As Boolean
    ''' <summary>
    ''' Id of the category to preselect for a new record. 0 means no suggestion.
    ''' </summary>
    Public sugestaoCategoria As Integer = 0

    Private Sub frmCadastrarCategoria_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        existe = False
        carregarDadosCategoria()
    End Sub

    Private Sub frmCadastrarCategoria_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Public Sub carregarDadosCategoria()
        ' Shown before the lookup, so a new record displays the caller's value rather than the id
        ' drawn at save time.
        lblId.Text = SubcategoriaID
        Dim dr As IDataReader
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()

            strSQL = "SELECT id, name" & vbCrLf
            strSQL &= "FROM category" & vbCrLf
            strSQL &= "WHERE active='t'" & vbCrLf
            strSQL &= "ORDER BY name" & vbCrLf

            dr = getReader(conn, strSQL)

            Do While dr.Read()
                cbxCategoria.Items.Add(New MeuItemData(dr("id"), dr("name")))

                ' Setting SelectedIndex fires cbxCategoria_SelectedIndexChanged, which fills the
                ' licensee list for the suggested category. Items added later in the loop do not
                ' move the selection.
                If sugestaoCategoria > 0 Then
                    If mCInt(dr("id")) = sugestaoCategoria Then
                        cbxCategoria.SelectedIndex = cbxCategoria.Items.Count - 1
                    End If
                End If
            Loop
            dr.Close()

            strSQL = "SELECT  name, description, nome_web, active, category_id" & vbCrLf
            strSQL &= "FROM subcategory" & vbCrLf
            strSQL &= "WHERE id=" & SubcategoriaID & vbCrLf

            dr = getReader(conn, strSQL)

            If dr.Read() Then
                txtName.Text = "" & dr("name")
                txtDescricao.Text = "" & dr("description")
                txtNomeWeb.Text = "" & dr("nome_web")
                ' Re-selecting the stored category fires SelectedIndexChanged again. This reloads
                ' the checklist and ticks the licensees already linked to this subcategory.
                For Each item In cbxCategoria.Items
                    If DirectCast(item, MeuItemData).Valor = dr("category_id") Then
                        cbxCategoria.SelectedIndex = cbxCategoria.FindString(DirectCast(item, MeuItemData).Descricao)
                        Exit For
                    End If
                Next

                ' The flag is compared as text. The box is only ever ticked here, never cleared.
                If dr("active") & "" = "True" Then
                    chkAtivo.Checked = True
                End If

                existe = True
                ' The name is locked on edit, but the category can still change, so the duplicate
                ' check below also runs on edit.
                txtName.Enabled = False

            End If
            dr.Close()
        End Using
    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        If txtName.Text = "" Then
            MsgBox("Informe o nome da subcategoria.", MsgBoxStyle.OkOnly, "Impossível salvar")
            Exit Sub
        End If

        If cbxCategoria.Text = "" Then
            MsgBox("É necessário selecionar uma categoria.", MsgBoxStyle.OkOnly, "Impossível salvar")
            Exit Sub
        End If

        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()

            Try
                Dim dr As IDataReader
                If Not existe Then
                    ' The id is taken before the duplicate check. A sequence value is consumed
                    ' even if the save stops later.
                    strSQL = "select nextval('subcategory_seq')"
                    dr = getReader(conn, strSQL) ' consulta
                    Dim first As Boolean = True
                    If dr.Read() Then
                        SubcategoriaID = mCInt(dr(0))
                    End If
                    dr.Close()
                End If

                Dim encontrou As Boolean = False
                ' Counts rows in the same category with the same upper-cased name and a different
                ' id. The id condition keeps an edited row from matching itself.
                strSQL = "SELECT COUNT(id) FROM subcategory WHERE category_id=" & mCInt(DirectCast(cbxCategoria.SelectedItem, MeuItemData).Valor) & " AND name = " & cSQLString(UCase(txtName.Text)) & " AND id <> " & SubcategoriaID
                Using dr2 As IDataReader = getReader(conn, strSQL)
                    Do While dr2.Read()
                        If mCInt(dr2(0)) > 0 Then
                            encontrou = True
                        End If
                    Loop
                    dr2.Close()
                End Using

                If encontrou Then
                    MsgBox("Já possui uma subcategoria com este nome nesta categoria.", vbCritical)
                    Exit Sub
                End If

                If MsgBox("Confirma cadastro?", vbOKCancel, "Confirmação") = vbCancel Then
                    Exit Sub
                End If

                Dim param As New Dictionary(Of String, String)
                Dim chaves As New Dictionary(Of String, String)

                Dim tabela As String = "subcategory"
                ' Values are formatted as SQL literals before being handed to SalvarSql. Text is
                ' stored upper-cased.
                param.Add("name", cSQLString(UCase(txtName.Text)))
                param.Add("nome_web", cSQLString(UCase(txtNomeWeb.Text)))

                param.Add("modificationdate", cTimeStampSQL(Now))
                If Not existe Then
                    param.Add("registrationdate", cTimeStampSQL(Now))
                End If
                param.Add("description", cSQLString(UCase(txtName.Text)))
                param.Add("active", getCheckSQLValue(chkAtivo.Checked))

                param.Add("category_id", mCInt(DirectCast(cbxCategoria.SelectedItem, MeuItemData).Valor))


                ' The key column identifies the row for SalvarSql, together with the existe flag.
                chaves.Add("id", SubcategoriaID)

                Dim retorno = SalvarSql(conn, chaves, param, tabela, existe)
                If retorno <> "" Then
                    MsgBox("Erro ao salvar subcategoria.", vbCritical, "Erro")
                    Exit Sub
                End If

                param.Clear()
                chaves.Clear()

                tabela = "entity_subcategory"
                chaves.Add("subcategories_id", SubcategoriaID)

                ' Links are replaced wholesale. Every entity_subcategory row of this subcategory
                ' is deleted, then one row is inserted per ticked licensee.
                retorno = excluirSql(conn, chaves, tabela)

                For Each item In chkLicenciados.CheckedItems
                    param.Clear()
                    chaves.Clear()

                    chaves.Add("subcategories_id", SubcategoriaID)
                    ' The licensee id is the text before the first hyphen of an item built as
                    ' "id-razaoSocial". For example, "12-Loja" gives "12".
                    chaves.Add("id", Split(item, "-")(0))
                    chaves.Add("categories_id", mCInt(DirectCast(cbxCategoria.SelectedItem, MeuItemData).Valor))


                    ' All values travel as key columns, so param stays empty.
                    retorno = SalvarSql(conn, chaves, param, tabela, Nothing)
                    If retorno <> "" Then
                        MsgBox("Erro ao salvar subcategoria.", vbCritical, "Erro")
                        Exit Sub
                    End If
                Next

                MsgBox("Subcategoria cadastrada com sucesso.", vbInformation, "Sucesso")
            Catch ex As Exception
                MsgBox("Erro ao salvar." & vbCrLf & vbCrLf & ex.Message, vbCritical, "Erro")
            End Try

        End Using

        ' This is reached after a successful save or after a caught exception, but not after any
        ' early Exit Sub. It tells the list form to refresh.
        frmSubcategorias.atualiza = True
        Me.Close()
    End Sub

    Private Sub frmCadastrarCategoria_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
    End Sub

    ' Selecionar Todos ticks every licensee of the list; Limpar unticks them.
    Private Sub btnSelecionarTodos_Click(sender As Object, e As EventArgs) Handles btnSelecionarTodos.Click, btnLimpar.Click
        For i = 0 To chkLicenciados.Items.Count - 1
            chkLicenciados.SetItemChecked(i, sender Is btnSelecionarTodos)
        Next
    End Sub

    Private Sub cbxCategoria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxCategoria.SelectedIndexChanged
        ' The checklist is rebuilt from scratch on every category change, so manual ticks are lost
        ' when the category changes.
        chkLicenciados.Items.Clear()
        Dim listaCategorias As New Dictionary(Of Integer, Categoria)
        listaCategorias = getCategorias()
        Dim Categoria_1 As New Categoria
        ' The Item lookup throws if the selected id is not a key of getCategorias.
        Categoria_1 = listaCategorias.Item(mCInt(DirectCast(cbxCategoria.SelectedItem, MeuItemData).Valor))

        Dim listaSubcategoria As New Dictionary(Of Integer, SubCategoria)
        listaSubcategoria = getSubCategorias()
        Dim subCategoria1 As New SubCategoria
        ' For an unknown or new id, an empty SubCategoria is kept and no licensee is ticked.
        If SubcategoriaID > 0 AndAlso listaSubcategoria.ContainsKey(SubcategoriaID) Then
            subCategoria1 = listaSubcategoria(SubcategoriaID)
        End If

        For Each licenciado In Categoria_1.listaLicencas.Values
            chkLicenciados.Items.Add(licenciado.id & "-" & licenciado.razaoSocial)
            ' A licensee is ticked when the stored subcategory already links to it. This also
            ' applies to the suggested category selected during load.
            If SubcategoriaID > 0 AndAlso listaSubcategoria.ContainsKey(SubcategoriaID) Then
                If subCategoria1.listaLicenciados.ContainsKey(licenciado.id) Then
                    chkLicenciados.SetItemChecked(chkLicenciados.Items.Count - 1, True)
                End If
            End If
        Next
    End Sub
End Class
