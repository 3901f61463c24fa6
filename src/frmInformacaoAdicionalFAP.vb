' Editing form for eight free-text "complementary information" fields per licensee, plus a list of
' extra values for each field. Load fills the licensee combo and a grid of every licensee's
' current fields. Clicking a grid row or leaving the combo reloads the text boxes and the shared
' dicValores lists for the selected licensee. Saving rewrites both tables for that licensee inside
' one transaction. A button per field opens a child form showing that field's list.
Imports Npgsql

Public Class frmInformacaoAdicionalFAP


    ''' <summary>
    ''' Scratch SQL text shared by every method; each one rebuilds it before use.
    ''' </summary>
    Private strSQL As String = ""
    ''' <summary>
    ''' Keys 1 to 8 map each field number to its list of values. It is empty until a licensee is
    ''' loaded, and the save and value buttons treat empty as "nothing selected".
    ''' </summary>
    Public dicValores As New Dictionary(Of Integer, List(Of String))

    Private Sub frmInformacaoAdicionalFAP_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dtgDados.AllowUserToAddRows = False
        dtgDados.ReadOnly = True
        dtgDados.AllowUserToResizeRows = False

        ' The combo must be filled before any row click, because row clicks look up combo items by
        ' id.
        carregarLicenciados()
        carregaGrid()
    End Sub

    Public Sub carregaGrid()

        dtgDados.Rows.Clear()

        ' The LEFT JOIN keeps licensees that have no complementary row, so they appear with blank
        ' fields.
        strSQL = "SELECT l.id, l.name, inf_complementar_1, inf_complementar_2, inf_complementar_3, inf_complementar_4, inf_complementar_5, inf_complementar_6, inf_complementar_7, inf_complementar_8" & vbCrLf
        strSQL += " FROM licensed l " & vbCrLf
        strSQL += " LEFT JOIN fap_inf_complementar f" & vbCrLf
        strSQL += " ON f.licensed_id=l.id " & vbCrLf
        strSQL += " ORDER BY l.name" & vbCrLf

        Using conn = ConexaoDB.GetConnection("")
            conn.Open()
            Using reader = getReader(conn, strSQL)
                While reader.Read()
                    dtgDados.Rows.Add()
                    ' Appending "" turns DBNull from the outer join into an empty string.
                    dtgDados.Item(cLicenciado.Index, dtgDados.RowCount - 1).Value = reader("name") & ""
                    ' The licensee id is kept in the cell Tag so that dtgDados_CellClick can match
                    ' it against the combo items' Valor.
                    dtgDados.Item(cLicenciado.Index, dtgDados.RowCount - 1).Tag = mCInt(reader("id"))

                    dtgDados.Item(cInfAdicional1.Index, dtgDados.RowCount - 1).Value = reader("inf_complementar_1") & ""
                    dtgDados.Item(cInfAdicional2.Index, dtgDados.RowCount - 1).Value = reader("inf_complementar_2") & ""
                    dtgDados.Item(cInfAdicional3.Index, dtgDados.RowCount - 1).Value = reader("inf_complementar_3") & ""
                    dtgDados.Item(cInfAdicional4.Index, dtgDados.RowCount - 1).Value = reader("inf_complementar_4") & ""
                    dtgDados.Item(cInfAdicional5.Index, dtgDados.RowCount - 1).Value = reader("inf_complementar_5") & ""
                    dtgDados.Item(cInfAdicional6.Index, dtgDados.RowCount - 1).Value = reader("inf_complementar_6") & ""
                    dtgDados.Item(cInfAdicional7.Index, dtgDados.RowCount - 1).Value = reader("inf_complementar_7") & ""
                    dtgDados.Item(cInfAdicional8.Index, dtgDados.RowCount - 1).Value = reader("inf_complementar_8") & ""
                End While
                reader.Close()
            End Using
        End Using
        dtgDados.AutoResizeColumns()
    End Sub

    Public Sub carregarLicenciados()

        cbxLicenciado.Items.Clear()

        Using conn = ConexaoDB.GetConnection("")
            conn.Open()

            strSQL = "Select  id, name " & vbCrLf
            strSQL += "FROM licensed" & vbCrLf
            strSQL += "ORDER BY name" & vbCrLf

            Dim reader As IDataReader = getReader(conn, strSQL)
            While reader.Read
                ' Each item pairs the id (Valor) with the display name, so the selection carries
                ' the key used by the save and load queries.
                cbxLicenciado.Items.Add(New MeuItemData(reader("id"), CStr(reader("name"))))
            End While
            reader.Close()

        End Using

    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        ' This exits early when no licensee has been loaded, because cbxLicenciado_Leave only
        ' fills dicValores after a non-null selection.
        If dicValores.Count = 0 Then Return

        Dim dicCampoFiltro As New Dictionary(Of String, String)
        Dim dicCampoValor As New Dictionary(Of String, String)
        Dim tabela As String = "fap_inf_complementar"

        Using conn = ConexaoDB.GetConnection("")
            conn.Open()
            Using trans = conn.BeginTransaction

                Try

                    ' This assumes a selected item; dicValores is only non-empty after a selection
                    ' exists.
                    dicCampoFiltro.Add("licensed_id", CType(cbxLicenciado.SelectedItem, MeuItemData).Valor)
                    ' Existing rows for the licensee are deleted before new ones are written, so
                    ' saving replaces rather than merges.
                    Dim Resul As String = excluirSql(conn, dicCampoFiltro, tabela)

                    dicCampoValor.Add("inf_complementar_1", cSQLTrimCase(txtInfAdicional1.Text))
                    dicCampoValor.Add("inf_complementar_2", cSQLTrimCase(txtInfAdicional2.Text))
                    dicCampoValor.Add("inf_complementar_3", cSQLTrimCase(txtInfAdicional3.Text))
                    dicCampoValor.Add("inf_complementar_4", cSQLTrimCase(txtInfAdicional4.Text))
                    dicCampoValor.Add("inf_complementar_5", cSQLTrimCase(txtInfAdicional5.Text))
                    dicCampoValor.Add("inf_complementar_6", cSQLTrimCase(txtInfAdicional6.Text))
                    dicCampoValor.Add("inf_complementar_7", cSQLTrimCase(txtInfAdicional7.Text))
                    dicCampoValor.Add("inf_complementar_8", cSQLTrimCase(txtInfAdicional8.Text))
                    ' The licensee filter and the eight trimmed text-box values go to SalvarSql
                    ' together for the first table.
                    Resul = SalvarSql(conn, dicCampoFiltro, dicCampoValor, tabela, False)


                    ' The same two dictionaries are reused for the value-list table, so they are
                    ' cleared first.
                    tabela = "fap_inf_complementar_valores"

                    dicCampoFiltro.Clear()
                    dicCampoValor.Clear()

                    dicCampoFiltro.Add("licensed_id", CType(cbxLicenciado.SelectedItem, MeuItemData).Valor)
                    Resul = excluirSql(conn, dicCampoFiltro, tabela)

                    For i = 1 To 8
                        ' Keys 1 to 8 all exist because cbxLicenciado_Leave adds all eight lists
                        ' before any values are read.
                        Dim lstValores = dicValores(i)
                        For Each strValor In lstValores
                            dicCampoFiltro.Clear()
                            dicCampoFiltro.Add("licensed_id", CType(cbxLicenciado.SelectedItem, MeuItemData).Valor)
                            ' Each value row is described only by the filter dictionary: licensee,
                            ' field number and value. dicCampoValor stays empty here.
                            dicCampoFiltro.Add("inf_complementar", i)
                            dicCampoFiltro.Add("valor", cSQLTrimCase(strValor))

                            Resul = SalvarSql(conn, dicCampoFiltro, dicCampoValor, tabela, False)
                        Next
                    Next

                    trans.Commit()
                Catch ex As Exception
                    ' Any failure rolls back both tables together and leaves the grid unrefreshed.
                    trans.Rollback()
                    MsgBox("Erro ao salvar." & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical)
                    Exit Sub
                End Try
            End Using
        End Using

        MsgBox("Infomações salvas com sucesso.", MsgBoxStyle.Information)
        ' The grid is refreshed only after a successful commit, so it reflects the stored data.
        carregaGrid()
    End Sub

    Private Sub dtgDados_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellClick
        ' A RowIndex of -1 is a header click, so no lookup is done for it.
        If e.RowIndex >= 0 Then
            'Pega informacoes do item selecionado

            For Each obj In cbxLicenciado.Items
                If CType(obj, MeuItemData).Valor = dtgDados(cLicenciado.Index, e.RowIndex).Tag Then
                    cbxLicenciado.SelectedItem = obj
                    Exit For
                End If
            Next
        End If

        ' The handler runs even when no item matched, reloading whatever is currently selected.
        cbxLicenciado_Leave(sender, e)
    End Sub

    Private Sub cbxLicenciado_Leave(sender As Object, e As EventArgs) Handles cbxLicenciado.Leave

        ' Clearing state first means a null selection leaves empty boxes and an empty dicValores,
        ' which disables saving.
        dicValores.Clear()

        txtInfAdicional1.Text = ""
        txtInfAdicional2.Text = ""
        txtInfAdicional3.Text = ""
        txtInfAdicional4.Text = ""
        txtInfAdicional5.Text = ""
        txtInfAdicional6.Text = ""
        txtInfAdicional7.Text = ""
        txtInfAdicional8.Text = ""

        If cbxLicenciado.SelectedItem Is Nothing Then Exit Sub

        strSQL = "SELECT inf_complementar_1, inf_complementar_2, inf_complementar_3, inf_complementar_4, inf_complementar_5, inf_complementar_6, inf_complementar_7, inf_complementar_8" & vbCrLf
        strSQL += " FROM fap_inf_complementar f" & vbCrLf
        ' CLng forces the concatenated id to a number before it enters the SQL text.
        strSQL += " WHERE f.licensed_id=" & CLng(CType(cbxLicenciado.SelectedItem, MeuItemData).Valor) & vbCrLf

        Using conn = ConexaoDB.GetConnection("")
            conn.Open()
            Using reader = getReader(conn, strSQL)
                ' If several rows exist for the licensee, the last one read wins.
                While reader.Read()
                    txtInfAdicional1.Text = "" & reader("inf_complementar_1")
                    txtInfAdicional2.Text = "" & reader("inf_complementar_2")
                    txtInfAdicional3.Text = "" & reader("inf_complementar_3")
                    txtInfAdicional4.Text = "" & reader("inf_complementar_4")
                    txtInfAdicional5.Text = "" & reader("inf_complementar_5")
                    txtInfAdicional6.Text = "" & reader("inf_complementar_6")
                    txtInfAdicional7.Text = "" & reader("inf_complementar_7")
                    txtInfAdicional8.Text = "" & reader("inf_complementar_8")
                End While
                reader.Close()
            End Using

            For i = 1 To 8
                ' All eight lists are created even when no values are stored, so later lookups by
                ' 1 to 8 never miss.
                dicValores.Add(i, New List(Of String))
            Next

            strSQL = "SELECT inf_complementar, valor FROM fap_inf_complementar_valores f WHERE f.licensed_id=" & CLng(CType(cbxLicenciado.SelectedItem, MeuItemData).Valor) & " ORDER BY inf_complementar" & vbCrLf

            ' The same connection is reused, which works because the first reader has already been
            ' closed.
            Using reader = getReader(conn, strSQL)
                While reader.Read()
                    ' A stored field number outside 1 to 8 would have no key and throw here.
                    dicValores(mCInt(reader("inf_complementar"))).Add(reader("valor") & "")
                End While
                reader.Close()
            End Using
        End Using
    End Sub

    Private Sub btnValores1_Click(sender As Object, e As EventArgs) Handles btnValores1.Click, btnValores2.Click, btnValores3.Click, btnValores4.Click, btnValores5.Click, btnValores6.Click, btnValores7.Click, btnValores8.Click
        If dicValores.Count = 0 Then Exit Sub

        ' The field number is the last character of the button name, for example btnValores3 gives
        ' 3. This only works for single-digit suffixes.
        Dim id = CInt(sender.name.ToString.Substring(sender.name.ToString.Length - 1, 1))

        Dim frm As New frmFapInfAdciocionalValores(False)
        ' Values are joined one per line, with a CRLF inserted before every value except the
        ' first.
        For Each strValor In dicValores(id)
            If frm.txtValores.Text <> "" Then
                frm.txtValores.Text += vbCrLf
            End If
            frm.txtValores.Text += strValor
        Next
        ' seqInf tells the child form which field number the list belongs to.
        frm.seqInf = id
        frm.Show()
    End Sub
End Class
