' Fills the product registration form's pick lists from a PostgreSQL database through Npgsql,
' limited to what the current licensee may use. loadOptions builds the color and size lookups (a
' keyed collection plus a parallel text list each), carregaCombos fills seven classification combo
' boxes, and carregarLicenciados lists every licensee. All three read the form's shared
' licensed_id, reference and strSQL fields, so licensed_id and reference must already be set
' before loadOptions or carregaCombos runs. Each method opens its own connection and runs its
' queries one after another on it.
Imports Npgsql
Imports NpgsqlTypes
Imports System.Data
Imports Aspose
Partial Public Class frmCadastrarProduto
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds the color and size options in two passes each: first the items linked to the
    ''' licensee, then whatever the product with this reference already uses, so a saved product
    ''' still shows its own color or size even if the licensee no longer has it. Nothing here clears
    ''' dicCor, comboCor, dicTamanho or comboTamanho, so entries from an earlier call stay in them.
    ''' </summary>
    Sub loadOptions()
        Dim dr As IDataReader


        ' One connection serves all four queries in turn and is disposed at End Using, which also
        ' runs if a query throws.
        Using con As NpgsqlConnection = ConexaoDB.GetConnection()

            con.Open()

            '' carrega a lista de cor de acordo com o Licenciado
            strSQL = "select c.id, c.sim_corgalrovio, c.code" & vbCrLf
            ' Each clause ends with vbCrLf so that keywords from consecutive pieces never run
            ' together in the final SQL text.
            strSQL &= "FROM color c" & vbCrLf
            strSQL &= "LEFT JOIN entity_color e" & vbCrLf
            strSQL &= "ON e.colors_id=c.id" & vbCrLf
            ' Filtering on e.id after the LEFT JOIN drops every color with no entity_color row for
            ' this licensee, so only linked colors come back.
            strSQL &= "WHERE e.id=" & licensed_id & vbCrLf
            ' Grouping by c.id makes each color id appear once, which the unguarded dicCor.Add
            ' below depends on.
            strSQL &= "GROUP BY c.id, c.sim_corgalrovio, c.code" & vbCrLf
            strSQL &= "ORDER BY c.sim_corgalrovio" & vbCrLf
            dr = getReader(con, strSQL)
            Do While dr.Read = True
                ' The shown text is sim_corgalrovio, a hyphen, then code. For example, values Azul
                ' and 12 give "Azul-12".
                dicCor.Add(mCInt(dr("id")), dr("sim_corgalrovio") & "-" & dr("code"))
                comboCor.Add(dr("sim_corgalrovio") & "-" & dr("code"))
            Loop
            ' The reader is closed before the next getReader call because an Npgsql connection
            ' allows only one open reader at a time.
            dr.Close()

            '' caso o produto tenha uma cor que não esta liberada para o licenciado
            strSQL = "select c.id, c.sim_corgalrovio, c.code" & vbCrLf
            strSQL &= "FROM product p" & vbCrLf
            strSQL &= "LEFT JOIN color c" & vbCrLf
            strSQL &= "ON p.color_id=c.id" & vbCrLf
            strSQL &= "WHERE p.licensed_id=" & licensed_id & vbCrLf
            ' TRIM on the stored reference lets a value saved with surrounding spaces still match
            ' the form's reference.
            strSQL &= "AND TRIM(p.reference)=" & cSQLString(reference) & vbCrLf
            strSQL &= "GROUP BY c.id, c.sim_corgalrovio, c.code" & vbCrLf
            strSQL &= "ORDER BY c.sim_corgalrovio" & vbCrLf
            dr = getReader(con, strSQL)
            Do While dr.Read = True
                ' This check only works because the licensee's colors were loaded first. For
                ' example, if the licensee has color ids 3 and 5 and the product uses 7, only 7 is
                ' added here.
                If dicCor.ContainsKey(mCInt(dr("id"))) = False Then
                    dicCor.Add(mCInt(dr("id")), dr("sim_corgalrovio") & "-" & dr("code"))
                    ' The combo text is built the same way as the dictionary value, so the two
                    ' lists carry matching entries.
                    comboCor.Add(dr("sim_corgalrovio") & "-" & dr("code"))
                End If
            Loop
            dr.Close()

            '' carrega a lista de tamanho de acordo com o Licenciado
            strSQL = "select s.id, s.name" & vbCrLf
            strSQL &= "FROM size s" & vbCrLf
            strSQL &= "LEFT JOIN entity_size e" & vbCrLf
            strSQL &= "ON e.size_id=s.id" & vbCrLf
            strSQL &= "WHERE e.id=" & licensed_id & vbCrLf
            strSQL &= "GROUP BY s.id, s.name" & vbCrLf
            strSQL &= "ORDER BY s.name" & vbCrLf
            dr = getReader(con, strSQL)
            Do While dr.Read = True
                ' The dictionary keeps the raw field value, while the combo list gets the text
                ' form built on the next line.
                dicTamanho.Add(mCInt(dr("id")), dr("name"))
                ' Concatenating with an empty string turns the field object into a String before
                ' it goes into the list.
                comboTamanho.Add(dr("name") & "")
            Loop
            dr.Close()

            '' caso o produto tenha um tamanho que não esta liberado para o licenciado
            strSQL = "select s.id, s.name" & vbCrLf
            strSQL &= "FROM product p" & vbCrLf
            strSQL &= "LEFT JOIN size s" & vbCrLf
            strSQL &= "ON p.size_id=s.id" & vbCrLf
            strSQL &= "WHERE p.licensed_id=" & licensed_id & vbCrLf
            strSQL &= "AND TRIM(p.reference)=" & cSQLString(reference) & vbCrLf
            strSQL &= "GROUP BY s.id, s.name" & vbCrLf
            strSQL &= "ORDER BY s.name" & vbCrLf
            dr = getReader(con, strSQL)
            Do While dr.Read = True
                ' Same merge rule as for colors: a size the product uses is added only when the
                ' licensee's own sizes did not already include its id.
                If dicTamanho.ContainsKey(mCInt(dr("id"))) = False Then
                    dicTamanho.Add(mCInt(dr("id")), dr("name"))
                    comboTamanho.Add(dr("name") & "")
                End If
            Loop
            dr.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Refills seven combo boxes (category, collection, department, type, measure unit, division,
    ''' line and warranty, with the first two plus the rest sharing one pattern): each is cleared,
    ''' seeded with a blank entry, then filled with the licensee's linked items as MeuItemData id
    ''' and name pairs.
    ''' </summary>
    Sub carregaCombos()
        Dim dr As IDataReader


        Using con As NpgsqlConnection = ConexaoDB.GetConnection()

            con.Open()


            ' Clearing first means a repeated call replaces the list rather than appending to it.
            cbxCategoria.Items.Clear()

            ' The blank entry with id 0 always sits at index 0, so it stands for no category
            ' chosen until one is picked.
            cbxCategoria.Items.Add(New MeuItemData(0, ""))

            strSQL = "SELECT  c.id, c.name " & vbCrLf
            strSQL &= "FROM category c" & vbCrLf
            strSQL &= "LEFT JOIN product p" & vbCrLf
            ' This join names no column of c, so every category row repeats once per product with
            ' this reference; when no product matches, the LEFT JOIN still keeps the category row.
            strSQL &= "ON p.reference=" + cSQLString(reference) & vbCrLf
            strSQL &= "LEFT JOIN entity_category e" & vbCrLf
            strSQL &= "ON e.categories_id=c.id" & vbCrLf
            strSQL &= "WHERE e.id=" & licensed_id & vbCrLf
            ' Grouping folds those repeated rows back to one per category id and name.
            strSQL &= "GROUP BY c.id, c.name" & vbCrLf
            strSQL &= "ORDER BY name" & vbCrLf
            dr = getReader(con, strSQL)

            Do While dr.Read = True

                cbxCategoria.Items.Add(New MeuItemData(dr("id"), dr("name")))

            Loop
            dr.Close()
            ' Selecting index 0 leaves the combo on the blank entry after each reload.
            cbxCategoria.SelectedIndex = 0

            cbxColecao.Items.Clear()

            cbxColecao.Items.Add(New MeuItemData(0, ""))

            strSQL = "SELECT  c.id, c.name " & vbCrLf
            strSQL &= "FROM collection c" & vbCrLf
            strSQL &= "LEFT JOIN product p" & vbCrLf
            ' Same pattern as categories: the product join repeats rows and the GROUP BY below
            ' collapses them.
            strSQL &= "ON p.reference=" + cSQLString(reference) & vbCrLf
            strSQL &= "LEFT JOIN entity_collection e" & vbCrLf
            strSQL &= "ON e.collections_id=c.id" & vbCrLf
            strSQL &= "WHERE e.id=" & licensed_id & vbCrLf
            strSQL &= "GROUP BY c.id, c.name" & vbCrLf
            strSQL &= "ORDER BY name" & vbCrLf
            dr = getReader(con, strSQL)

            Do While dr.Read = True

                cbxColecao.Items.Add(New MeuItemData(dr("id"), dr("name")))

            Loop
            dr.Close()
            cbxColecao.SelectedIndex = 0


            cbxDepartameto.Items.Clear()

            cbxDepartameto.Items.Add(New MeuItemData(0, ""))

            strSQL = "SELECT  d.id, d.name " & vbCrLf
            strSQL &= "FROM department d" & vbCrLf
            strSQL &= "LEFT JOIN product p" & vbCrLf
            strSQL &= "ON p.reference=" + cSQLString(reference) & vbCrLf
            strSQL &= "LEFT JOIN entity_department e" & vbCrLf
            strSQL &= "ON e.departaments_id=d.id" & vbCrLf
            strSQL &= "WHERE e.id=" & licensed_id & vbCrLf
            strSQL &= "ORDER BY name" & vbCrLf
            dr = getReader(con, strSQL)

            Do While dr.Read = True

                cbxDepartameto.Items.Add(New MeuItemData(dr("id"), dr("name")))

            Loop
            dr.Close()
            cbxDepartameto.SelectedIndex = 0

            cbxTipo.Items.Clear()

            cbxTipo.Items.Add(New MeuItemData(0, ""))

            strSQL = "SELECT  t.id, t.name " & vbCrLf
            strSQL &= "FROM type t" & vbCrLf
            strSQL &= "LEFT JOIN product p" & vbCrLf
            ' The WHERE on e.id below keeps only types linked to this licensee through
            ' entity_type.
            strSQL &= "ON p.reference=" + cSQLString(reference) & vbCrLf
            strSQL &= "LEFT JOIN entity_type e" & vbCrLf
            strSQL &= "ON e.types_id=t.id" & vbCrLf
            strSQL &= "WHERE e.id=" & licensed_id & vbCrLf
            strSQL &= "GROUP BY t.id, t.name" & vbCrLf
            strSQL &= "ORDER BY name" & vbCrLf
            dr = getReader(con, strSQL)

            Do While dr.Read = True

                cbxTipo.Items.Add(New MeuItemData(dr("id"), dr("name")))

            Loop
            dr.Close()
            cbxTipo.SelectedIndex = 0

            cbxUnidadeMedida.Items.Clear()

            cbxUnidadeMedida.Items.Add(New MeuItemData(0, ""))

            strSQL = "SELECT  m.id, m.name " & vbCrLf
            strSQL &= "FROM measure_unit m" & vbCrLf
            strSQL &= "LEFT JOIN product p" & vbCrLf
            strSQL &= "ON p.reference=" + cSQLString(reference) & vbCrLf
            strSQL &= "LEFT JOIN entity_measureunity e" & vbCrLf
            strSQL &= "ON e.measureunits_id=m.id" & vbCrLf
            ' Measure units follow the same rule, linked through
            ' entity_measureunity.measureunits_id.
            strSQL &= "WHERE e.id=" & licensed_id & vbCrLf
            strSQL &= "GROUP BY m.id, m.name" & vbCrLf
            strSQL &= "ORDER BY name" & vbCrLf
            dr = getReader(con, strSQL)

            Do While dr.Read = True

                cbxUnidadeMedida.Items.Add(New MeuItemData(dr("id"), dr("name")))

            Loop
            dr.Close()
            cbxUnidadeMedida.SelectedIndex = 0

            cbxDivisao.Items.Clear()

            cbxDivisao.Items.Add(New MeuItemData(0, ""))

            strSQL = "SELECT  d.id, d.name " & vbCrLf
            strSQL &= "FROM division d" & vbCrLf
            strSQL &= "LEFT JOIN product p" & vbCrLf
            strSQL &= "ON p.reference=" + cSQLString(reference) & vbCrLf
            strSQL &= "LEFT JOIN entity_division e" & vbCrLf
            strSQL &= "ON e.divisions_id=d.id" & vbCrLf
            strSQL &= "WHERE e.id=" & licensed_id & vbCrLf
            strSQL &= "GROUP BY d.id, d.name" & vbCrLf
            strSQL &= "ORDER BY name" & vbCrLf
            dr = getReader(con, strSQL)

            Do While dr.Read = True

                cbxDivisao.Items.Add(New MeuItemData(dr("id"), dr("name")))

            Loop
            dr.Close()
            cbxDivisao.SelectedIndex = 0

            cbxLinha.Items.Clear()

            cbxLinha.Items.Add(New MeuItemData(0, ""))

            strSQL = "SELECT  l.id, l.name " & vbCrLf
            strSQL &= "FROM linha l" & vbCrLf
            strSQL &= "LEFT JOIN product p" & vbCrLf
            strSQL &= "ON p.reference=" + cSQLString(reference) & vbCrLf
            strSQL &= "LEFT JOIN entity_linha e" & vbCrLf
            ' Lines are linked through entity_linha.linha_id rather than a plural column name as
            ' in the other link tables.
            strSQL &= "ON e.linha_id=l.id" & vbCrLf
            strSQL &= "WHERE e.id=" & licensed_id & vbCrLf
            strSQL &= "GROUP BY l.id, l.name" & vbCrLf
            strSQL &= "ORDER BY name" & vbCrLf
            dr = getReader(con, strSQL)

            Do While dr.Read = True

                cbxLinha.Items.Add(New MeuItemData(dr("id"), dr("name")))

            Loop
            dr.Close()
            cbxLinha.SelectedIndex = 0

            cbxGarantia.Items.Clear()

            cbxGarantia.Items.Add(New MeuItemData(0, ""))

            strSQL = "SELECT  g.id, g.name " & vbCrLf
            strSQL &= "FROM garantia g" & vbCrLf
            strSQL &= "LEFT JOIN product p" & vbCrLf
            strSQL &= "ON p.reference=" + cSQLString(reference) & vbCrLf
            strSQL &= "LEFT JOIN entity_garantia e" & vbCrLf
            ' Warranties are linked through entity_garantia.garantia_id to the licensee id.
            strSQL &= "ON e.garantia_id=g.id" & vbCrLf
            strSQL &= "WHERE e.id=" & licensed_id & vbCrLf
            strSQL &= "GROUP BY g.id, g.name" & vbCrLf
            strSQL &= "ORDER BY name" & vbCrLf
            dr = getReader(con, strSQL)

            Do While dr.Read = True

                cbxGarantia.Items.Add(New MeuItemData(dr("id"), dr("name")))

            Loop
            dr.Close()
            cbxGarantia.SelectedIndex = 0
        End Using
    End Sub

    ''' <summary>
    ''' Loads every row of the licensed table into cbxLicenciado, ordered by name, with no licensee
    ''' filter.
    ''' </summary>
    Sub carregarLicenciados()

        Dim dr As IDataReader

        Using con As NpgsqlConnection = ConexaoDB.GetConnection()

            con.Open()
            ' Unlike the combos in carregaCombos, this list gets no blank first entry and no
            ' selection is set, so index 0 is the first licensee by name.
            cbxLicenciado.Items.Clear()

            strSQL = "SELECT  id, name " & vbCrLf
            strSQL &= "FROM licensed" & vbCrLf
            strSQL &= "ORDER BY name" & vbCrLf
            dr = getReader(con, strSQL)

            Do While dr.Read = True

                cbxLicenciado.Items.Add(New MeuItemData(dr("id"), dr("name")))

            Loop
            ' The reader is closed inside the Using block, before the connection itself is
            ' disposed.
            dr.Close()
        End Using
    End Sub


End Class
