Imports Npgsql

''' <summary>
''' frmCadastrarProduto's Salvar (the header fields go to every product row of the reference, each
''' new colour/size/EAN line of the grid becomes a product row) and Importar EANs (EANs copied one
''' per line, e.g. a column of a spreadsheet, pasted into the grid lines without an EAN).
''' </summary>
Partial Public Class frmCadastrarProduto

    ''' <summary>
    ''' Pastes from the current cell's row, or row 0 when no cell is current. For example, with row
    ''' 0 read-only, row 1 blank and row 2 holding an EAN, pasting "A", "B" and "C" from row 0 puts
    ''' A in row 1, then adds rows for B and C.
    ''' </summary>
    Private Sub btnColarEan_Click(sender As Object, e As EventArgs) Handles btnColarEan.Click
        Dim linha As Integer = If(dtgGrade.CurrentCell Is Nothing, 0, dtgGrade.CurrentCell.RowIndex)
        For Each texto In Clipboard.GetText().Split(New String() {vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
            If Trim(texto) = "" Then Continue For
            ' Skips rows loaded from the database and rows that already hold an EAN. Appending ""
            ' turns a Nothing value into an empty string, so an untouched cell counts as free.
            Do While linha < linhasGrade() AndAlso (dtgGrade.Rows(linha).ReadOnly OrElse dtgGrade("ean", linha).Value & "" <> "")
                linha += 1
            Loop
            ' Past the last real row, a new row is added and its returned index becomes the
            ' target.
            If linha >= linhasGrade() Then linha = dtgGrade.Rows.Add()
            dtgGrade("ean", linha).Value = Trim(texto)
            ' Moves on, so the search for the next EAN starts below the row just filled.
            linha += 1
        Next
    End Sub

    ''' <summary>
    ''' Leaves out the placeholder row shown when AllowUserToAddRows is on, so pasting never writes
    ''' into it and adds real rows instead.
    ''' </summary>
    Private Function linhasGrade() As Integer
        Return dtgGrade.Rows.Count - If(dtgGrade.AllowUserToAddRows, 1, 0)
    End Function

    ''' <summary>
    ''' Every check runs before any write. A failed check exits with nothing stored, so the header
    ''' update and all row writes happen only after the whole grid is valid.
    ''' </summary>
    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        If Trim(txtReferencia.Text) = "" OrElse Trim(txtDescricao.Text) = "" Then
            MsgBox("Informe a referência e a descrição do produto.", MsgBoxStyle.Critical, "Impossível salvar")
            Exit Sub
        End If

        ' Lines loaded from the database are read-only; the others are written.
        Dim linhas = dtgGrade.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow AndAlso Not r.ReadOnly).ToList()
        ' Seeded with the EANs of stored rows, so a new line that repeats one of them fails as a
        ' duplicate in the grid.
        Dim eans As New HashSet(Of String)
        For Each row In dtgGrade.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow AndAlso r.ReadOnly)
            eans.Add(Trim(row.Cells("ean").Value & ""))
        Next

        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            For Each row In linhas
                Dim ean = Trim(row.Cells("ean").Value & "")
                If idCor(row) = 0 OrElse idTamanho(row) = 0 OrElse ean = "" Then
                    MsgBox("Informe a cor, o tamanho e o EAN de cada linha da grade.", MsgBoxStyle.Critical, "Impossível salvar")
                    Exit Sub
                End If
                If Not eans.Add(ean) Then
                    MsgBox("O EAN " & ean & " está repetido na grade.", MsgBoxStyle.Critical, "Impossível salvar")
                    Exit Sub
                End If
                ' Excluding the row's own id keeps a row being edited from clashing with its own
                ' stored EAN.
                Using cmd As New NpgsqlCommand("SELECT TRIM(reference) FROM product WHERE TRIM(ean)=@ean AND id<>@id LIMIT 1", conn)
                    cmd.Parameters.AddWithValue("@ean", ean)
                    cmd.Parameters.AddWithValue("@id", mCInt(row.Cells("ean").Tag))
                    Dim usado = cmd.ExecuteScalar()
                    If usado IsNot Nothing Then
                        MsgBox("O EAN " & ean & " já está cadastrado na referência " & usado & ".", MsgBoxStyle.Critical, "Impossível salvar")
                        Exit Sub
                    End If
                End Using
            Next

            ' Each key is both a column name and a parameter name. An _id value is DBNull when
            ' idCombo finds no match.
            Dim campos As New Dictionary(Of String, Object) From {
                {"description", Trim(txtDescricao.Text)}, {"ncm", Trim(txtNcm.Text)}, {"galroviocode", Trim(txtGalrovioCode.Text)},
                {"releasemkt", txtRelease.Text}, {"caracteristicas_produto", txtCaracteristicas.Text}, {"palavras_chave", txtPalavrasChave.Text},
                {"nome_complemento", txtNomeComplementar.Text}, {"descricao_produto_anuncio", txtDescricaoProdutoAnuncio.Text},
                {"preco_sell_in", mCDec(txtPrecoSellIn.Text)}, {"preco_sell_out", mCDec(txtPrecoSellOut.Text)},
                {"category_id", idCombo(cbxCategoria)}, {"subcategory_id", idCombo(cbxSubCategoria)}, {"type_id", idCombo(cbxTipo)},
                {"collection_id", idCombo(cbxColecao)}, {"department_id", idCombo(cbxDepartameto)}, {"measureunit_id", idCombo(cbxUnidadeMedida)},
                {"division_id", idCombo(cbxDivisao)}, {"funcionalidade_id", idCombo(cbxFuncionalidade)}, {"linha_id", idCombo(cbxLinha)},
                {"garantia_id", idCombo(cbxGarantia)}}

            ' If anything throws before Commit, disposing the transaction rolls back the header
            ' update and every row write together.
            Using trans = conn.BeginTransaction()
                ' An id combo left blank or holding an unknown text keeps the stored value.
                Dim sql = "UPDATE product SET " & String.Join(", ", campos.Keys.Select(Function(c) If(c.EndsWith("_id"), c & "=COALESCE(@" & c & ", " & c & ")", c & "=@" & c))) &
                    " WHERE licensed_id=@licensed_id AND TRIM(reference)=@reference"
                ' Applies the header fields to every row of this reference and licensed_id,
                ' including rows saved earlier.
                Using cmd As New NpgsqlCommand(sql, conn, trans)
                    parametros(cmd, campos)
                    cmd.ExecuteNonQuery()
                End Using

                For Each row In linhas
                    ' A row with no id in its Tag has never been saved, so it is inserted with the
                    ' header fields. A saved row only gets its colour, size and EAN updated,
                    ' because the UPDATE above already set its header.
                    If row.Cells("ean").Tag Is Nothing Then
                        sql = "INSERT INTO product (licensed_id, reference, color_id, size_id, ean, registrationdate, " & String.Join(", ", campos.Keys) & ")" &
                            " VALUES (@licensed_id, @reference, @color_id, @size_id, @ean, now(), @" & String.Join(", @", campos.Keys) & ") RETURNING id"
                    Else
                        sql = "UPDATE product SET color_id=@color_id, size_id=@size_id, ean=@ean WHERE id=@id RETURNING id"
                    End If
                    Using cmd As New NpgsqlCommand(sql, conn, trans)
                        parametros(cmd, campos)
                        cmd.Parameters.AddWithValue("@color_id", idCor(row))
                        cmd.Parameters.AddWithValue("@size_id", idTamanho(row))
                        cmd.Parameters.AddWithValue("@ean", Trim(row.Cells("ean").Value & ""))
                        cmd.Parameters.AddWithValue("@id", mCInt(row.Cells("ean").Tag))
                        ' Keeping the returned id in the Tag makes the next save update this row
                        ' instead of inserting it again.
                        row.Cells("ean").Tag = cmd.ExecuteScalar() & ""
                    End Using
                Next
                trans.Commit()
            End Using
        End Using

        ' Marking the rows read-only puts them in the stored set, so the next save seeds their
        ' EANs and skips rewriting them.
        For Each row In linhas
            row.ReadOnly = True
            row.DefaultCellStyle.BackColor = Color.Lavender
        Next
        ' Fixing the reference keeps later saves and the header UPDATE on the same product rows.
        reference = Trim(txtReferencia.Text)
        txtReferencia.ReadOnly = True
        pendenteIntegrarMillennium()
        MsgBox("Produto salvo com sucesso.", MsgBoxStyle.Information)
    End Sub

    Private Sub parametros(cmd As NpgsqlCommand, campos As Dictionary(Of String, Object))
        For Each campo In campos
            cmd.Parameters.AddWithValue("@" & campo.Key, campo.Value)
        Next
        ' The trimmed reference matches the TRIM(reference) comparison in the header UPDATE.
        cmd.Parameters.AddWithValue("@licensed_id", licensed_id)
        cmd.Parameters.AddWithValue("@reference", Trim(txtReferencia.Text))
    End Sub

    ''' <summary>
    ''' Returns the Valor of the first item whose Descricao equals the combo text exactly and whose
    ''' Valor is above 0. The blank item, with Valor 0, therefore gives DBNull.
    ''' </summary>
    Private Function idCombo(cbx As ComboBox) As Object
        For Each item As MeuItemData In cbx.Items
            If item.Descricao = cbx.Text AndAlso mCInt(item.Valor) > 0 Then Return mCInt(item.Valor)
        Next
        Return DBNull.Value
    End Function

    ''' <summary>
    ''' Reverse lookup from the displayed colour text to its key. When no entry matches, the default
    ''' pair's Key is returned, and Salvar rejects that as 0.
    ''' </summary>
    Private Function idCor(row As DataGridViewRow) As Integer
        Return dicCor.FirstOrDefault(Function(c) c.Value = row.Cells("cor").Value & "").Key
    End Function

    ''' <summary>
    ''' Same reverse lookup for the size. An unmatched text fails Salvar's check against 0.
    ''' </summary>
    Private Function idTamanho(row As DataGridViewRow) As Integer
        Return dicTamanho.FirstOrDefault(Function(t) t.Value = row.Cells("tamanho").Value & "").Key
    End Function
End Class
