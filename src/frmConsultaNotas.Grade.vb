' Drives the invoice query grid: running the query, opening detail, attachment, note and XML-check
' forms for a row, and writing attachment, electronic-key and type_id changes straight to
' PostgreSQL through Npgsql. Row data is read out of dtgDados cells by column name into other
' forms' fields, and those forms report back through AtualizaGridSalvarOuClose and
' AtualizaGridSalvarOuCloseFrmAnexos, which patch the same row by index. Several methods act on
' dtgDados.CurrentCell, so a current cell must exist before they are called. The licensee key
' comes either from the numeric licensed_id column or from the licenciado text column, whose part
' before the first hyphen is the id. Deletion checkboxes are allowed per row by
' ValidaDataAlteracaoNota.validaNota, and the group of action buttons is enabled only while some
' row is marked.
Imports Npgsql
Imports WinControls
Imports System.IO
Imports SIM_Galrovio.Sankhya.Sankhya.Executor

Partial Public Class frmConsultaNotas
    Inherits System.Windows.Forms.Form

    Private Sub dtgDados_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dtgDados.CellFormatting

        If (e.RowIndex > -1 And e.ColumnIndex > -1) Then
            Dim linha As String = CInt(dtgDados.Item(1, e.RowIndex).Value)

            If dtgDados.Columns(e.ColumnIndex).Name = "conferenciaXML" Then
            End If
        End If

    End Sub

    Public Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click

        ' Any exception from Consultar ends in one generic error box; the cursor is reset after
        ' the Try block, so it returns to default on success and on failure alike.
        Try


            Cursor.Current = Cursors.WaitCursor
            Consultar()
        Catch ex As Exception
            MessageBox.Show("Ocorreu um erro inesperado, chame o responsável pela TI.", "Atenção!", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Does nothing unless a licensee is chosen in cbxLicenciado; its id comes from the MeuItemData
    ''' held as the selected item.
    ''' </summary>
    Public Sub Populartype_id()

        Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")

            cn.Open()

            If cbxLicenciado.Text <> "" Then
                Dim licensed_id As Integer = CType(cbxLicenciado.SelectedItem, MeuItemData).Valor

                ' Fills only items whose type_id is null and whose invoice has no fechamento_id,
                ' using the highest sim_tipo_nota id linked through sim_cfop rows of this licensee
                ' whose sim_codigo, cast to text, equals the item's cfopcode; items with no match
                ' get null again.
                strSQL = "UPDATE invoice_item  " & vbNewLine
                strSQL = strSQL & "SET type_id = (Select max(tp.id) from sim_cfop cf, sim_tipo_nota tp" & vbNewLine
                strSQL = strSQL & " WHERE licensed_id=" & licensed_id & " AND CAST( cf.sim_codigo AS text ) = invoice_item.cfopcode and" & vbNewLine
                strSQL = strSQL & " cf.invoicetypecfopentity_sim_tipo_nota_id = tp.id) where type_id is null" & vbNewLine
                strSQL = strSQL & " AND (SELECT fechamento_id FROM invoice WHERE id=invoice_item.invoice_id) is null" & vbNewLine
                Dim cm As New NpgsqlCommand
                cm.CommandText = strSQL
                cm.Connection = cn
                Try
                    cm.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox("Erro ao Atualizar Type ID." & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Erro")
                    ' Exit Sub here still leaves the Using block, so the connection is disposed on
                    ' failure.
                    Exit Sub
                End Try
            End If

        End Using

    End Sub

    Public Sub removerAnexo()

        Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")

            cn.Open()

            ' The licensee id is the text before the first hyphen of the licenciado cell, so a
            ' cell reading "12-ABC" gives 12; number and serie identify the attachment row. The
            ' row is kept and only its attach and extension are nulled.
            strSQL = "UPDATE invoice_attach SET attach=NULL, extension=NULL WHERE licensed_id=" & mCInt(Split(dtgDados.Item("licenciado", dtgDados.CurrentCell.RowIndex).Value, "-")(0)) & " AND number=" & cSQLString(dtgDados.Item("numero", dtgDados.CurrentCell.RowIndex).Value) & " AND serie=" & cSQLString(dtgDados.Item("serie", dtgDados.CurrentCell.RowIndex).Value)
            Dim cm As New NpgsqlCommand
            cm.CommandText = strSQL
            cm.Connection = cn
            cm.ExecuteNonQuery()

            ' Image index 1 is the same image AtualizaGridSalvarOuCloseFrmAnexos shows for a note
            ' with zero attachments.
            dtgDados.Item("anexo", dtgDados.CurrentCell.RowIndex).Value = ImageList1.Images(1)

        End Using
        MsgBox("Anexo removido com sucesso.")
    End Sub
    Public Sub incluirAnexo()

        ' An empty path from RetornaCaminhoArquivo means nothing was chosen, and the method ends
        ' with no message.
        Dim CaminhoArquivo As String = RetornaCaminhoArquivo()

        If CaminhoArquivo = "" Then

            Exit Sub

        End If

        Dim arqInfo As New System.IO.FileInfo(CaminhoArquivo)
        Dim sizeArquivo As Long = arqInfo.Length

        ' The test looks only at the last three characters and is case-sensitive, so "nota.PDF"
        ' and "foto.jpeg" (ending "peg") are both rejected.
        If CaminhoArquivo.Substring(CaminhoArquivo.Length - 3, 3) <> "jpg" And CaminhoArquivo.Substring(CaminhoArquivo.Length - 3, 3) <> "pdf" Then
            MsgBox("O arquivo precisa ser do formato jpg ou pdf.")

            Exit Sub

        End If


        ' The limit is in bytes: a file of 300000 bytes passes, one of 300001 is refused.
        If sizeArquivo > 300000 Then

            MsgBox("O arquivo não pode ser maior que 300kb.", vbCritical, "Erro")

            Exit Sub

        End If

        Dim vSize As Long
        vSize = arqInfo.Length
        ' The whole file is read into memory so it can be sent as the @anexo byte parameter; the
        ' size already checked keeps the Integer conversion in range.
        Dim FS As New FileStream(CaminhoArquivo, FileMode.Open, FileAccess.Read)
        Dim BR As New BinaryReader(FS)
        Dim vFile As Byte() = BR.ReadBytes(CType(vSize, Integer))
        BR.Close()
        FS.Close()
        ' The extension is the text after the last dot, so "a.b.pdf" stores "pdf".
        Dim extensaoArquivo As String = CaminhoArquivo.Substring(CaminhoArquivo.LastIndexOf(".") + 1)

        Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")

            cn.Open()

            ' First tries to insert a new attachment row for this licensee, number and serie.
            Dim cm As New NpgsqlCommand("INSERT INTO invoice_attach (licensed_id, number, serie, attach, extension) VALUES (" & mCInt(Split(dtgDados.Item("licenciado", dtgDados.CurrentCell.RowIndex).Value, "-")(0)) & ", " & cSQLString(dtgDados.Item("numero", dtgDados.CurrentCell.RowIndex).Value) & "," & cSQLString(dtgDados.Item("serie", dtgDados.CurrentCell.RowIndex).Value) & ", @anexo, " & cSQLString(extensaoArquivo) & ")", cn)

            cm.Parameters.AddWithValue("@anexo", vFile)
            Try
                cm.ExecuteNonQuery()
            Catch ex As Exception
                ' Any failure of the insert, such as a row already existing for the same key, is
                ' retried as an update of that row with the same bytes and extension; an error
                ' here is not caught and leaves the method before the grid is updated.
                cm = New NpgsqlCommand("UPDATE invoice_attach SET attach=@anexo, extension=" & cSQLString(extensaoArquivo) & " WHERE licensed_id=" & mCInt(Split(dtgDados.Item("licenciado", dtgDados.CurrentCell.RowIndex).Value, "-")(0)) & " AND number=" & cSQLString(dtgDados.Item("numero", dtgDados.CurrentCell.RowIndex).Value) & " AND serie=" & cSQLString(dtgDados.Item("serie", dtgDados.CurrentCell.RowIndex).Value), cn)
                cm.Parameters.AddWithValue("@anexo", vFile)
                cm.ExecuteNonQuery()

            End Try


        End Using

        dtgDados.Item("anexo", dtgDados.CurrentCell.RowIndex).Value = imagem
        MsgBox("Anexo incluído com sucesso.")

    End Sub

    Private Sub dtgDados_KeyDown(sender As Object, e As KeyEventArgs) Handles dtgDados.KeyDown

        If e.KeyCode = Keys.Escape Then
            Exit Sub
        End If


        ' Leaves only when the grid has no rows and no current cell; Enter then opens the detail
        ' form for the current row.
        If (dtgDados.RowCount = 0 And dtgDados.CurrentCell Is Nothing) Then
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            chamaDetalhesNota(dtgDados.CurrentCell.RowIndex)
        End If

    End Sub

    ''' <summary>
    ''' Negative rows, as for a header, are ignored.
    ''' </summary>
    Private Sub chamaDetalhesNota(row As Integer)

        If row < 0 Then Exit Sub
        ' Disposing the VB default instance first makes the next access create a fresh form, so no
        ' field from a previously opened note carries over.
        frmDetalhaItensNota.Dispose()
        ' Here the id is taken as the text before the first hyphen of the licensed_id cell.
        frmDetalhaItensNota.licenciado = CInt(Split(dtgDados.Item("licensed_id", row).Value, "-")(0))
        frmDetalhaItensNota.dataNota = dtgDados.Item("data", row).Value
        frmDetalhaItensNota.idInvoice = CInt(dtgDados.Item("idinvoice", row).Value)
        frmDetalhaItensNota.nota = dtgDados.Item("numero", row).Value
        frmDetalhaItensNota.serie = dtgDados.Item("serie", row).Value
        ' A validated note is one whose validado cell holds exactly "X".
        frmDetalhaItensNota.notaValidada = dtgDados.Item("validado", row).Value = "X"
        frmDetalhaItensNota.inscription = dtgDados.Item("clientinscriptiononclient", row).Value

        frmDetalhaItensNota.txtVlrTotalNota.Text = dtgDados.Item("valorTotalNota", row).Value
        frmDetalhaItensNota.txtCnpj.Text = dtgDados.Item("clientinscriptiononclient", row).Value
        frmDetalhaItensNota.txtInformacaoComplementar.Text = dtgDados.Item("complementarinfo", row).Value
        frmDetalhaItensNota.txtInformacaoAdicional.Text = dtgDados.Item("aditionalinfo", row).Value
        frmDetalhaItensNota.txtLicenciado.Text = dtgDados.Item("licenciado", row).Value
        frmDetalhaItensNota.txtMotivoCancelamento.Text = dtgDados.Item("cancellationreason", row).Value
        frmDetalhaItensNota.txtNota.Text = dtgDados.Item("numero", row).Value
        frmDetalhaItensNota.txtData.Text = dtgDados.Item("data", row).Value
        frmDetalhaItensNota.txtMoeda.Text = dtgDados.Item("moeda", row).Value
        frmDetalhaItensNota.txtNomeCliente.Text = dtgDados.Item("cliente", row).Value
        frmDetalhaItensNota.txtCondPgto.Text = dtgDados.Item("condPgto", row).Value
        frmDetalhaItensNota.txtChaveNFE.Text = dtgDados.Item("chaveEletronica", row).Value
        frmDetalhaItensNota.forceorderautocreation = dtgDados.Item("forceorderautocreation", row).Value
        frmDetalhaItensNota.ckConferido.Checked = dtgDados.Item("conf_aux", row).Value
        ' External pending state travels in the Tag of the conferido cell, not in its Value.
        frmDetalhaItensNota.chkPendenciaExterna.Checked = dtgDados.Item("conferido", row).Tag
        frmDetalhaItensNota.txtObservacao.Text = dtgDados.Item("information", row).Value
        frmDetalhaItensNota.txtValorFrete.Text = dtgDados.Item("ValorFrete", row).Value
        frmDetalhaItensNota.tipoMovimentoNota = dtgDados.Item("tipoMovimento", row).Value
        frmDetalhaItensNota.valorTotalNota = dtgDados.Item("valorTotalNota", row).Value

        ' The bonus checkbox is shown only when cBonificacao has text; its justification is kept
        ' in the cell's Tag and the user cannot toggle the box.
        If dtgDados.Item("cBonificacao", row).Value & "" <> "" Then
            frmDetalhaItensNota.chkBonificacao.Visible = True
            frmDetalhaItensNota.justificativaBonificacao = dtgDados.Item("cBonificacao", row).Tag
            frmDetalhaItensNota.chkBonificacao.AutoCheck = False

            ' Any text other than "SIM" changes the caption to say the bonus is not authorized.
            If dtgDados.Item("cBonificacao", row).Value & "" = "SIM" Then
                frmDetalhaItensNota.chkBonificacao.Checked = True
            Else
                frmDetalhaItensNota.chkBonificacao.Checked = True
                frmDetalhaItensNota.chkBonificacao.Text = "Bonificação não autorizada."
            End If

        End If
        ' A bonus invoice still waiting for authorization (the bonus control's filter) opens ready to authorize.
        Using conn As NpgsqlConnection = GetConnection(""), cmd As New NpgsqlCommand("SELECT COUNT(*) FROM invoice inv INNER JOIN licensed lic ON lic.id=inv.licensed_id WHERE inv.id=@id AND " & frmControleBonificacoes.filtroBonificacaoPendente, conn)
            conn.Open()
            cmd.Parameters.AddWithValue("@id", frmDetalhaItensNota.idInvoice)
            ' autorizaBrinde is true when at least one invoice row with this id matches the
            ' pending-bonus filter.
            frmDetalhaItensNota.autorizaBrinde = CLng(cmd.ExecuteScalar()) > 0
        End Using

        ' The row index is handed over so the detail form can later call AtualizaGridSalvarOuClose
        ' for the same row.
        frmDetalhaItensNota.linhaSelecionada = row
        frmDetalhaItensNota.Show()

    End Sub

    Private Sub dtgDados_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellDoubleClick

        If e.RowIndex < 0 Then
            Exit Sub
        End If

        ' The row of the current cell is used, which the double-click has already moved to the
        ' clicked row.
        chamaDetalhesNota(dtgDados.CurrentCell.RowIndex)

    End Sub

    ''' <summary>
    ''' The buttons are enabled before the loop, even if no row passes validaNota and none ends up
    ''' marked.
    ''' </summary>
    Public Sub selecionarTodos()

        habilitaBotaoExluirNota(True)

        For Each linha As DataGridViewRow In dtgDados.Rows

            ' Marks a row only when validaNota allows changes for that licensee and note date;
            ' rows it refuses keep their previous mark.
            Dim podeSalvar As Boolean = ValidaDataAlteracaoNota.validaNota(CInt(linha.Cells("licensed_id").Value), CDate(linha.Cells("data").Value))

            If podeSalvar Then

                linha.Cells("chkDeletarNotaInvalida").Value = True

            End If

        Next

    End Sub

    Public Sub deselecionarTodos()

        habilitaBotaoExluirNota(False)

        For Each linha As DataGridViewRow In dtgDados.Rows
            linha.Cells("chkDeletarNotaInvalida").Value = False
        Next

    End Sub

    ''' <summary>
    ''' Stops at the first marked row, enabling the buttons and returning True; with no marked rows,
    ''' including an empty grid, it disables them and returns False.
    ''' </summary>
    Private Function VerificaHabilitarBotao() As Boolean


        For Each linha As DataGridViewRow In dtgDados.Rows

            If linha.Cells("chkDeletarNotaInvalida").Value = True Then
                habilitaBotaoExluirNota(True)
                Return True
            End If

        Next

        habilitaBotaoExluirNota(False)

        Return False

    End Function

    ''' <summary>
    ''' One switch for all five bulk-action buttons, so they are always enabled or disabled
    ''' together.
    ''' </summary>
    Private Sub habilitaBotaoExluirNota(valor As Boolean)

        btnExcluirInvalidos.Enabled = valor
        btnExcluirCarregarInvalidos.Enabled = valor
        btnReavaliar.Enabled = valor
        btnRevalidarAsync.Enabled = valor
        btnReprocessarXML.Enabled = valor

    End Sub

    Public Sub incluirChave()

        ' Acts only when the row has no electronic key; an existing key is left untouched and no
        ' message is shown.
        If dtgDados.Item("chaveEletronica", dtgDados.CurrentCell.RowIndex).Value & "" = "" Then

            ' The key is built in five appends, four of ten nines and one of four, 44 characters
            ' in all.
            dtgDados.Item("chaveEletronica", dtgDados.CurrentCell.RowIndex).Value = "9999999999"
            dtgDados.Item("chaveEletronica", dtgDados.CurrentCell.RowIndex).Value &= "9999999999"
            dtgDados.Item("chaveEletronica", dtgDados.CurrentCell.RowIndex).Value &= "9999999999"
            dtgDados.Item("chaveEletronica", dtgDados.CurrentCell.RowIndex).Value &= "9999999999"
            dtgDados.Item("chaveEletronica", dtgDados.CurrentCell.RowIndex).Value &= "9999"
            ' When LicenciadoAnexo has text it also replaces the licenciado cell of the row.
            If LicenciadoAnexo <> "" Then
                dtgDados.Item("licenciado", dtgDados.CurrentCell.RowIndex).Value = LicenciadoAnexo
            End If

            Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")

                cn.Open()

                ' The invoice is matched on licensee, number, serie and client inscription, all
                ' read from the current row.
                strSQL = "UPDATE invoice set eletronickey=" & cSQLString(dtgDados.Item("chaveEletronica", dtgDados.CurrentCell.RowIndex).Value) & " WHERE licensed_id=" & mCInt(dtgDados.Item("licensed_id", dtgDados.CurrentCell.RowIndex).Value) & " AND number=" & cSQLString(dtgDados.Item("numero", dtgDados.CurrentCell.RowIndex).Value) & " AND serie=" & cSQLString(dtgDados.Item("serie", dtgDados.CurrentCell.RowIndex).Value) & " AND clientinscriptiononclient=" & cSQLString(dtgDados.Item("clientinscriptiononclient", dtgDados.CurrentCell.RowIndex).Value)
                Dim cm As New NpgsqlCommand
                cm.Connection = cn
                cm.CommandText = strSQL
                cm.ExecuteNonQuery()

            End Using


            MsgBox("Chave inserida com sucesso.", MsgBoxStyle.Information, "Sucesso")

        End If


    End Sub

    Private Sub chkCanceladas_CheckedChanged(sender As Object, e As EventArgs)
        ' The query is rerun only when results are already on screen, so an empty grid stays
        ' empty.
        If dtgDados.RowCount > 0 Then btnConsultar_Click(sender, e)
    End Sub

    Private Sub frmConsultaNotas_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        ' Escape removes the tab page that hosts this form from the main menu's tab control, then
        ' closes the form.
        If e.KeyCode = Keys.Escape Then
            Dim abaAtual As Object
            abaAtual = Me.Parent
            frmMenu.tbcGuias.TabPages.Remove(abaAtual)
            Me.Close()
        End If

        If e.KeyCode = Keys.Enter Then
            ' Enter is turned into Tab so it moves focus to the next control.
            SendKeys.Send("{Tab}")
        End If

    End Sub

    Private Sub dtgDados_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellClick

        If (e.RowIndex < 0) Then

            Exit Sub

        End If


        ' Column names are compared in lower case, so each branch below is chosen whatever the
        ' case of the column name.
        If dtgDados.Columns(e.ColumnIndex).Name.ToLower.Equals("anexo") Then

            frmAnexosNotas.Dispose()
            frmAnexosNotas.licenciado = CInt(dtgDados.Item("licensed_id", e.RowIndex).Value)
            frmAnexosNotas.nota = dtgDados.Item("numero", e.RowIndex).Value
            frmAnexosNotas.serie = dtgDados.Item("serie", e.RowIndex).Value
            frmAnexosNotas.cnpj = dtgDados.Item("clientinscriptiononclient", e.RowIndex).Value
            frmAnexosNotas.chaveEletronica = dtgDados.Item("chaveEletronica", e.RowIndex).Value
            frmAnexosNotas.inscription = dtgDados.Item("clientinscriptiononclient", e.RowIndex).Value

            ' A note counts as cancelled when its number cell is drawn in red.
            If dtgDados.Item("numero", e.RowIndex).Style.ForeColor = Color.Red Then
                frmAnexosNotas.cancelada = True
            Else
                frmAnexosNotas.cancelada = False
            End If

            frmAnexosNotas.linhaSelecionado = e.RowIndex

            ' Attachments open modally; the note, XML-check and detail forms are opened with Show
            ' and do not block.
            frmAnexosNotas.ShowDialog()

        ElseIf dtgDados.Columns(e.ColumnIndex).Name.ToLower.Equals("obs".ToLower) Then


            frmObservacaoNota.Dispose()
            frmObservacaoNota.licensed_id = CInt(dtgDados.Item("licensed_id", e.RowIndex).Value)
            frmObservacaoNota.number = dtgDados.Item("numero", e.RowIndex).Value
            frmObservacaoNota.serie = dtgDados.Item("serie", e.RowIndex).Value
            frmObservacaoNota.inscription = dtgDados.Item("clientinscriptiononclient", e.RowIndex).Value
            frmObservacaoNota.Show()

        ElseIf dtgDados.Columns(e.ColumnIndex).Name.ToLower.Equals("conferenciaXML".ToLower) Then

            ' The XML-check form opens only for users with the invoice_edit permission; others get
            ' no response to the click.
            If validaPermissao("invoice_edit") Then

                frmConferenciaDanfeXML.Dispose()
                frmConferenciaDanfeXML.chaveEletronica = dtgDados.Item("chaveEletronica", e.RowIndex).Value
                frmConferenciaDanfeXML.setListaCodigosEAN(listaCodigosEAN)
                frmConferenciaDanfeXML.Show()

            End If

        ElseIf dtgDados.Columns(e.ColumnIndex).Name.ToLower.Equals("chkdeletarnotainvalida".ToLower) Then


            ' The check is toggled here from its stored value rather than left to the grid, so a
            ' row that validaNota refuses is always forced back to unchecked.
            Dim marcado As Boolean = dtgDados.Item("chkDeletarNotaInvalida", e.RowIndex).Value

            Dim podeSalvar As Boolean = ValidaDataAlteracaoNota.validaNota(CInt(dtgDados.Item("licensed_id", e.RowIndex).Value), CDate(dtgDados.Item("data", e.RowIndex).Value))

            If podeSalvar Then

                If marcado = False Then
                    dtgDados.Item("chkDeletarNotaInvalida", e.RowIndex).Value = True
                Else
                    dtgDados.Item("chkDeletarNotaInvalida", e.RowIndex).Value = False

                End If

            Else
                dtgDados.Item("chkDeletarNotaInvalida", e.RowIndex).Value = False
            End If

            ' Recomputed after every click so the buttons follow whether any row is still marked.
            VerificaHabilitarBotao()

        End If

    End Sub

    Private Sub btnExportarExcel_Click(sender As Object, e As EventArgs) Handles btnExportarExcel.Click

        exportarExcel(dtgDados, True)

    End Sub

    Private Sub btnPDF_Click(sender As Object, e As EventArgs) Handles btnPDF.Click

        ' Every PDF in this fixed directory is handed to the attachments form, which runs
        ' DanfeAnexo with action "B".
        Dim dir As New DirectoryInfo("C:\Danfe")
        Dim arquivos As FileInfo() = dir.GetFiles("*.pdf")

        frmAnexosNotas.acao = "B"
        frmAnexosNotas.oFileInfoCollection = arquivos

        frmAnexosNotas.DanfeAnexo()

    End Sub

    Public Sub AtualizaGridSalvarOuClose(linha As Integer, conferido As Boolean, observacao As String, forceorderautocreation As String)

        ' conferido keeps the visible "X" while conf_aux holds the Boolean that chamaDetalhesNota
        ' reads into ckConferido.
        If conferido Then
            dtgDados.Item("conferido", linha).Value = "X"
            dtgDados.Item("conf_aux", linha).Value = True

        Else
            dtgDados.Item("conferido", linha).Value = ""
            dtgDados.Item("conf_aux", linha).Value = False
        End If

        dtgDados.Item("information", linha).Value = observacao
        dtgDados.Item("forceorderautocreation", linha).Value = forceorderautocreation

        ' With the "Não Conferido" filter a row just marked as checked no longer fits the list and
        ' is removed, which shifts the indexes of all later rows down by one.
        If cbxConferido.Text = "Não Conferido" And conferido Then
            dtgDados.Rows.RemoveAt(linha)
        End If


    End Sub
    Public Sub AtualizaGridSalvarOuCloseFrmAnexos(linha As Integer, quantidadeAnexo As Integer)

        ' Image 1 marks a note without attachments and image 0 one with at least one, as
        ' removerAnexo also relies on.
        If quantidadeAnexo = 0 Then
            dtgDados.Item("anexo", linha).Value = ImageList1.Images(1)
        Else
            dtgDados.Item("anexo", linha).Value = ImageList1.Images(0)
        End If


    End Sub
End Class
