Imports System.IO
Imports Npgsql
Imports Aspose
Imports Aspose.Cells

Partial Public Class frmCadastrarProduto
    Inherits System.Windows.Forms.Form

    Private Sub dtgAnexos_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgAnexos.CellClick
        ' Clicks on the header row (RowIndex -1) are ignored.
        If e.RowIndex >= 0 Then
            ' An exception in any branch below ends the handler with a message. The
            ' download branch reports its own errors.
            Try
                ' The preview is cleared first, so a failed load leaves it blank rather than
                ' showing the previous image.
                pbxPreview.Image = Nothing

                Dim caminhoTemp As String
                Dim arquivoBytes As Byte()

                ' A click outside the open, download and rename columns previews the file. A JPG
                ' is shown in the picture box. A PDF is written to the temp file and the preview
                ' is hidden.
                If e.ColumnIndex <> abrir.Index And e.ColumnIndex <> baixar.Index And e.ColumnIndex <> renomear.Index Then
                    ' Temp path plus "anexo", then "anexo." and the extension, so a JPG row writes
                    ' to "<temp>\anexoanexo.JPG". Every open reuses that name and overwrites the
                    ' last file.
                    caminhoTemp = Path.GetTempPath & "anexo"
                    ' The nomeArquivo cell's Tag holds the file bytes that were loaded or added
                    ' for the row.
                    arquivoBytes = dtgAnexos.Item("nomeArquivo", e.RowIndex).Tag

                    Select Case UCase(dtgAnexos.Item("extensao", e.RowIndex).Value)

                        Case "JPG"
                            Dim ms As Stream = New MemoryStream(arquivoBytes)
                            pbxPreview.Image = Bitmap.FromStream(ms)
                            pbxPreview.Visible = True
                        Case "PDF"
                            File.WriteAllBytes(caminhoTemp & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value, arquivoBytes)
                            Dim file_info As FileInfo = New FileInfo(caminhoTemp & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value)
                            Dim nbytes As Long = file_info.Length

                            Dim fluxoArquivo = New FileStream(caminhoTemp & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value, FileMode.Open, FileAccess.Read)
                            Dim br = New BinaryReader(fluxoArquivo)

                            br.Close()
                            fluxoArquivo.Close()
                            pbxPreview.Visible = False

                    End Select
                Else
                    If e.ColumnIndex = abrir.Index Then
                        caminhoTemp = Path.GetTempPath & "anexo"
                        arquivoBytes = dtgAnexos.Item("nomeArquivo", e.RowIndex).Tag
                        File.WriteAllBytes(caminhoTemp & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value, arquivoBytes)
                        ' Opens the temp copy with the program Windows associates with its
                        ' extension.
                        Process.Start(caminhoTemp & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value)

                    ElseIf e.ColumnIndex = baixar.Index Then
                        Try
                            Dim arquivoByte As Byte() = CType(dtgAnexos.Item("nomeArquivo", e.RowIndex).Tag, Byte())
                            Dim ms As Stream = New MemoryStream(arquivoByte)
                            Dim img As Image = Bitmap.FromStream(ms)
                            ' The file name comes from the grid cell, so the copy lands on the
                            ' desktop under the name shown in the row.
                            img.Save(My.Computer.FileSystem.SpecialDirectories.Desktop & "\" & dtgAnexos.Item("nomeArquivo", e.RowIndex).Value)
                        Catch ex As Exception
                            MsgBox("Erro ao baixar arquivo." & vbNewLine & vbNewLine & ex.Message)
                        End Try
                    ElseIf e.ColumnIndex = renomear.Index Then
                        If MsgBox("Deseja renomear este arquivo?", vbYesNo) = vbYes Then
                            Dim nomeArquivo As String = InputBox("Informe o nome Do arquivo (em branco para cancelar):", "Nome Arquivo")

                            ' Blank input cancels. Any other name gets ".JPG" unless it already
                            ' ends with it in any case, e.g. "frente" becomes "frente.JPG" and
                            ' "a.jpg" stays as typed.
                            If nomeArquivo <> "" AndAlso Not UCase(nomeArquivo) Like "*.JPG" Then
                                nomeArquivo = nomeArquivo & ".JPG"
                            End If

                            If nomeArquivo <> "" Then
                                Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
                                    conn.Open()
                                    ' MANUAL rows live in produto_img_manual. Other rows are
                                    ' renamed in sim_fpa02_anexos only when their extension is
                                    ' JPG. For other extensions nothing is stored and the grid
                                    ' keeps its name.
                                    If dtgAnexos.Item("fonte", e.RowIndex).Value = "MANUAL" Then

                                        Dim tabela As String = "produto_img_manual"
                                        Dim dctCriterios As New Dictionary(Of String, String)
                                        Dim dctCampos As New Dictionary(Of String, String)

                                        ' The row id comes from the fonte cell's Tag, set when the
                                        ' row was added.
                                        dctCriterios.Add("id", Ultis.mCInt(dtgAnexos.Item("fonte", e.RowIndex).Tag))
                                        dctCampos.Add("nomearquivo", cSQLString(UCase(nomeArquivo)))

                                        Dim retorno As String = SalvarSql(conn, dctCriterios, dctCampos, tabela, True)

                                        ' The grid shows the upper-cased name, matching what was
                                        ' sent to the database.
                                        dtgAnexos.Item("nomeArquivo", e.RowIndex).Value = UCase(nomeArquivo)

                                    Else

                                        Select Case UCase(dtgAnexos.Item("extensao", e.RowIndex).Value)

                                            Case "JPG"

                                                Dim tabela As String = "sim_fpa02_anexos"
                                                Dim dctCriterios As New Dictionary(Of String, String)
                                                Dim dctCampos As New Dictionary(Of String, String)

                                                dctCriterios.Add("id", Ultis.mCInt(dtgAnexos.Item("fonte", e.RowIndex).Tag))
                                                dctCampos.Add("nomearquivo", cSQLString(UCase(nomeArquivo)))

                                                Dim retorno As String = SalvarSql(conn, dctCriterios, dctCampos, tabela, True)

                                                dtgAnexos.Item("nomeArquivo", e.RowIndex).Value = UCase(nomeArquivo)

                                        End Select

                                    End If
                                End Using
                                ' Runs after any confirmed non-blank rename, whichever table was
                                ' touched, so the reference is queued for re-sending.
                                pendenteOmnichannel()
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                MsgBox("Erro ao processar arquivo." & vbNewLine & vbNewLine & ex.Message)
            End Try
        End If
    End Sub

    Private Sub frmCadastrarProduto_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

    End Sub

    Private Sub btnExportar_Click(sender As Object, e As System.EventArgs) Handles btnExportar.Click
        gerarRelatorio()
    End Sub

    Sub gerarRelatorio()
        Dim arquivo As String
        Dim book As New Workbook()
        Dim sheet As Worksheet = book.Worksheets(0)
        Dim linha As Integer

        Dim styleDataNewFrame As New Aspose.Cells.Style
        With styleDataNewFrame
            .HorizontalAlignment = TextAlignmentType.Center
            .Custom = "dd/MM/yyyy"
            .ForegroundColor = Color.White
            .Pattern = BackgroundType.Solid
        End With

        Dim styleTextoNewFrame As New Aspose.Cells.Style
        With styleTextoNewFrame
            .HorizontalAlignment = TextAlignmentType.Left
            .ForegroundColor = Color.White
            .Pattern = BackgroundType.Solid
        End With

        Dim styleCenterNewFrame As New Aspose.Cells.Style
        With styleCenterNewFrame
            .HorizontalAlignment = TextAlignmentType.Center
            .ForegroundColor = Color.White
            .Pattern = BackgroundType.Solid
        End With

        Dim styleCasasDecNewFrame As New Aspose.Cells.Style
        With styleCasasDecNewFrame
            .HorizontalAlignment = TextAlignmentType.Right
            .ForegroundColor = Color.White
            .Custom = "R$ #,##0.00"
            .Pattern = BackgroundType.Solid
            .Font.Color = Color.Green
            .Font.IsBold = True
        End With

        Dim styleCasasDecRedNewFrame As New Aspose.Cells.Style
        With styleCasasDecRedNewFrame
            .HorizontalAlignment = TextAlignmentType.Right
            .ForegroundColor = Color.White
            .Custom = "R$ #,##0.00"
            .Pattern = BackgroundType.Solid
            .Font.Color = Color.Red
            .Font.IsBold = True
        End With

        Dim styleDataNewFrame2 As New Aspose.Cells.Style
        With styleDataNewFrame2
            .HorizontalAlignment = TextAlignmentType.Center
            .Custom = "dd/MM/yyyy"
            .ForegroundColor = Color.LightBlue
            .Pattern = BackgroundType.Solid
        End With

        Dim styleTextoNewFrame2 As New Aspose.Cells.Style
        With styleTextoNewFrame2
            .HorizontalAlignment = TextAlignmentType.Left
            .ForegroundColor = Color.LightBlue
            .Pattern = BackgroundType.Solid
        End With

        Dim styleCenterNewFrame2 As New Aspose.Cells.Style
        With styleCenterNewFrame2
            .HorizontalAlignment = TextAlignmentType.Center
            .ForegroundColor = Color.LightBlue
            .Pattern = BackgroundType.Solid
        End With

        Dim styleCasasDecNewFrame2 As New Aspose.Cells.Style
        With styleCasasDecNewFrame2
            .Custom = "R$ #,##0.00"
            .HorizontalAlignment = TextAlignmentType.Right
            .ForegroundColor = Color.LightBlue
            .Pattern = BackgroundType.Solid
            .Font.Color = Color.Green
            .Font.IsBold = True
        End With

        Dim styleCasasDecRedNewFrame2 As New Aspose.Cells.Style
        With styleCasasDecRedNewFrame2
            .Custom = "R$ #,##0.00"
            .HorizontalAlignment = TextAlignmentType.Right
            .ForegroundColor = Color.LightBlue
            .Pattern = BackgroundType.Solid
            .Font.Color = Color.Red
            .Font.IsBold = True
        End With

        Dim cabecalho As New Aspose.Cells.Style
        With cabecalho
            .Borders(BorderType.BottomBorder).LineStyle = CellBorderType.Thin
            .Borders(BorderType.BottomBorder).Color = Color.Black
            .HorizontalAlignment = TextAlignmentType.Center
        End With

        sheet.PageSetup.TopMargin = 1
        ' This narrow default applies only to columns past the 17 given explicit widths below.
        sheet.Cells.StandardWidth = 2.14

        'CABECALHO------------------------------------------------------------------------------------------------------------------------
        sheet.Cells.SetColumnWidth(0, 50)
        sheet.Cells(0, 0).SetStyle(cabecalho)
        sheet.Cells(0, 0).Value = "Licenciado"

        sheet.Cells.SetColumnWidth(1, 12)
        sheet.Cells(0, 1).SetStyle(cabecalho)
        sheet.Cells(0, 1).Value = "Referência"

        sheet.Cells.SetColumnWidth(2, 12)
        sheet.Cells(0, 2).SetStyle(cabecalho)
        sheet.Cells(0, 2).Value = "Cód. Galrovio"

        sheet.Cells.SetColumnWidth(3, 50)
        sheet.Cells(0, 3).SetStyle(cabecalho)
        sheet.Cells(0, 3).Value = "Descrição"

        sheet.Cells.SetColumnWidth(4, 12)
        sheet.Cells(0, 4).SetStyle(cabecalho)
        sheet.Cells(0, 4).Value = "NCM"

        sheet.Cells.SetColumnWidth(5, 24)
        sheet.Cells(0, 5).SetStyle(cabecalho)
        sheet.Cells(0, 5).Value = "Data Cadastro"

        sheet.Cells.SetColumnWidth(6, 12)
        sheet.Cells(0, 6).SetStyle(cabecalho)
        sheet.Cells(0, 6).Value = "Data Entrega"

        sheet.Cells.SetColumnWidth(7, 12)
        sheet.Cells(0, 7).SetStyle(cabecalho)
        sheet.Cells(0, 7).Value = "Data Lançamento"

        sheet.Cells.SetColumnWidth(8, 12)
        sheet.Cells(0, 8).SetStyle(cabecalho)
        sheet.Cells(0, 8).Value = "IPI"

        sheet.Cells.SetColumnWidth(9, 12)
        sheet.Cells(0, 9).SetStyle(cabecalho)
        sheet.Cells(0, 9).Value = "Categoria"

        sheet.Cells.SetColumnWidth(10, 24)
        sheet.Cells(0, 10).SetStyle(cabecalho)
        sheet.Cells(0, 10).Value = "Tipo"

        sheet.Cells.SetColumnWidth(11, 24)
        sheet.Cells(0, 11).SetStyle(cabecalho)
        sheet.Cells(0, 11).Value = "Coleção"

        sheet.Cells.SetColumnWidth(12, 12)
        sheet.Cells(0, 12).SetStyle(cabecalho)
        sheet.Cells(0, 12).Value = "Departamento"

        sheet.Cells.SetColumnWidth(13, 12)
        sheet.Cells(0, 13).SetStyle(cabecalho)
        sheet.Cells(0, 13).Value = "Unidade Medida"

        sheet.Cells.SetColumnWidth(14, 24)
        sheet.Cells(0, 14).SetStyle(cabecalho)
        sheet.Cells(0, 14).Value = "COr"

        sheet.Cells.SetColumnWidth(15, 12)
        sheet.Cells(0, 15).SetStyle(cabecalho)
        sheet.Cells(0, 15).Value = "Tamanho"

        sheet.Cells.SetColumnWidth(16, 24)
        sheet.Cells(0, 16).SetStyle(cabecalho)
        sheet.Cells(0, 16).Value = "Ean"

        '----------------------------------------------------------------------

        linha = 1

        ' Stops one short of RowCount, so the last grid row is never exported. This is the
        ' DataGridView new-row line when adding rows is allowed. With a single row, nothing below
        ' the header is written.
        For i = 0 To dtgGrade.RowCount - 2

            sheet.Cells(linha, 0).Value = cbxLicenciado.Text

            ' Rows alternate fills. Even sheet rows are white and odd rows light blue, so the
            ' first data row (row 1) is light blue.
            If linha Mod 2 = 0 Then
                sheet.Cells(linha, 0).SetStyle(styleTextoNewFrame)
            Else
                sheet.Cells(linha, 0).SetStyle(styleTextoNewFrame2)
            End If

            sheet.Cells(linha, 1).Value = txtReferencia.Text

            If linha Mod 2 = 0 Then
                sheet.Cells(linha, 1).SetStyle(styleTextoNewFrame)
            Else
                sheet.Cells(linha, 1).SetStyle(styleTextoNewFrame2)
            End If

            sheet.Cells(linha, 2).Value = txtGalrovioCode.Text

            If linha Mod 2 = 0 Then
                sheet.Cells(linha, 2).SetStyle(styleTextoNewFrame)
            Else
                sheet.Cells(linha, 2).SetStyle(styleTextoNewFrame2)
            End If

            sheet.Cells(linha, 3).Value = txtDescricao.Text

            If linha Mod 2 = 0 Then
                sheet.Cells(linha, 3).SetStyle(styleTextoNewFrame)
            Else
                sheet.Cells(linha, 3).SetStyle(styleTextoNewFrame2)
            End If

            sheet.Cells(linha, 4).Value = txtNcm.Text

            If linha Mod 2 = 0 Then
                sheet.Cells(linha, 4).SetStyle(styleTextoNewFrame)
            Else
                sheet.Cells(linha, 4).SetStyle(styleTextoNewFrame2)
            End If

            sheet.Cells(linha, 5).Value = txtDataCadastro.Text

            If linha Mod 2 = 0 Then
                sheet.Cells(linha, 5).SetStyle(styleDataNewFrame)
            Else
                sheet.Cells(linha, 5).SetStyle(styleDataNewFrame2)
            End If

            sheet.Cells(linha, 6).Value = txtDataEntrega.Text

            If linha Mod 2 = 0 Then
                sheet.Cells(linha, 6).SetStyle(styleDataNewFrame)
            Else
                sheet.Cells(linha, 6).SetStyle(styleDataNewFrame2)
            End If

            sheet.Cells(linha, 7).Value = txtDataLancamento.Text

            If linha Mod 2 = 0 Then
                sheet.Cells(linha, 7).SetStyle(styleDataNewFrame)
            Else
                sheet.Cells(linha, 7).SetStyle(styleDataNewFrame2)
            End If

            ' The IPI column gets only a style. No value is written to it.
            If linha Mod 2 = 0 Then
                sheet.Cells(linha, 8).SetStyle(styleDataNewFrame)
            Else
                sheet.Cells(linha, 8).SetStyle(styleDataNewFrame2)
            End If

            sheet.Cells(linha, 9).Value = cbxCategoria.Text

            If linha Mod 2 = 0 Then
                sheet.Cells(linha, 9).SetStyle(styleDataNewFrame)
            Else
                sheet.Cells(linha, 9).SetStyle(styleDataNewFrame2)
            End If

            sheet.Cells(linha, 10).Value = cbxTipo.Text

            If linha Mod 2 = 0 Then
                sheet.Cells(linha, 10).SetStyle(styleDataNewFrame)
            Else
                sheet.Cells(linha, 10).SetStyle(styleDataNewFrame2)
            End If

            sheet.Cells(linha, 11).Value = cbxColecao.Text

            If linha Mod 2 = 0 Then
                sheet.Cells(linha, 11).SetStyle(styleDataNewFrame)
            Else
                sheet.Cells(linha, 11).SetStyle(styleDataNewFrame2)
            End If

            sheet.Cells(linha, 12).Value = cbxDepartameto.Text

            If linha Mod 2 = 0 Then
                sheet.Cells(linha, 12).SetStyle(styleDataNewFrame)
            Else
                sheet.Cells(linha, 12).SetStyle(styleDataNewFrame2)
            End If

            sheet.Cells(linha, 13).Value = cbxUnidadeMedida.Text

            If linha Mod 2 = 0 Then
                sheet.Cells(linha, 13).SetStyle(styleDataNewFrame)
            Else
                sheet.Cells(linha, 13).SetStyle(styleDataNewFrame2)
            End If

            ' Grade columns are looked up by these names ("cOr", "tamanho", "ean"). Renaming a
            ' grid column breaks the export.
            sheet.Cells(linha, 14).Value = dtgGrade.Item("cor", i).Value

            If linha Mod 2 = 0 Then
                sheet.Cells(linha, 14).SetStyle(styleTextoNewFrame)
            Else
                sheet.Cells(linha, 14).SetStyle(styleTextoNewFrame2)
            End If

            sheet.Cells(linha, 15).Value = dtgGrade.Item("tamanho", i).Value

            If linha Mod 2 = 0 Then
                sheet.Cells(linha, 15).SetStyle(styleTextoNewFrame)
            Else
                sheet.Cells(linha, 15).SetStyle(styleTextoNewFrame2)
            End If

            sheet.Cells(linha, 16).Value = dtgGrade.Item("ean", i).Value

            If linha Mod 2 = 0 Then
                sheet.Cells(linha, 16).SetStyle(styleTextoNewFrame)
            Else
                sheet.Cells(linha, 16).SetStyle(styleTextoNewFrame2)
            End If

            linha += 1
        Next

        ' The export always has the same name on the desktop, so each export overwrites the
        ' previous one.
        arquivo = My.Computer.FileSystem.SpecialDirectories.Desktop & "\Produtos.xlsx"
        book.Save(arquivo, Aspose.Cells.SaveFormat.Xlsx)
        ' Runs on the saved file before it is opened.
        removePlanilha(arquivo)
        Process.Start(arquivo)
    End Sub

    ''' <summary>
    ''' Sets integradoftpomni to 'f' on every product row with this reference. This marks it pending
    ''' for the omnichannel send.
    ''' </summary>
    Sub pendenteOmnichannel()
        strSQL = "UPDATE product set integradoftpomni='f' WHERE reference =" & cSQLString(txtReferencia.Text)
        ConexaoDB.executaSqlNonQuery(strSQL)
    End Sub

    ''' <summary>
    ''' Clears the four integration flags for every product row with this reference at once.
    ''' </summary>
    Sub pendenteIntegrarMillennium()
        strSQL = "UPDATE product set integradomillfranquia='f',integradomillfinanceiro='f', integradovitrine='f', integradovitrine3='f' WHERE reference =" & cSQLString(txtReferencia.Text)
        ConexaoDB.executaSqlNonQuery(strSQL)
    End Sub

    Private Sub btnAdicionar_Click(sender As Object, e As System.EventArgs) Handles btnAdicionar.Click
        Dim rs As IDataReader

        Dim extFile As String
        Dim caminhoCompleto As String
        Dim infoArquivo As FileInfo
        Dim massaBytes As Long
        Dim arquivoBytes As Byte()
        Dim codigo As Integer
        Dim bRepetido As Boolean = False


        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()

            ' Only manual images count toward the limit. The stored reference is trimmed before
            ' comparing, the typed one is not.
            strSQL = "SELECT COUNT(*) FROM produto_img_manual WHERE TRIM(referencia)= " & cSQLString(txtReferencia.Text)

            rs = getReader(conn, strSQL)

            Try

                While rs.Read
                    ' A count of 5 or more blocks the add, so a reference holds at most five
                    ' manual images.
                    If Ultis.mCInt(rs(0)) >= 5 Then
                        bRepetido = True
                    End If
                End While

                rs.Close()

            Finally
                If rs IsNot Nothing Then
                    rs.Dispose()
                End If

            End Try


            If bRepetido Then
                MsgBox("São permitidas apenas 5 imagens por refeência.", MsgBoxStyle.Critical, "Erro")
                Exit Sub
            End If

            caminhoCompleto = RetornaCaminhoArquivo()

            If caminhoCompleto = "" Then
                Exit Sub
            End If

            infoArquivo = New FileInfo(caminhoCompleto)

            massaBytes = infoArquivo.Length

            ' The limit is checked on the source file's size in bytes (210000), not on the
            ' re-encoded bytes that get stored.
            If massaBytes > 210000 Then
                MsgBox("O tamanho do arquivo não pode ser superior a 200kb.", MsgBoxStyle.Critical, "Erro")
                Exit Sub
            End If

            ' The extension keeps its case, e.g. "foto.jpg" gives "jpg"; a ".jpeg" file gives "jpg".
            extFile = Path.GetExtension(caminhoCompleto).TrimStart("."c)
            If UCase(extFile) = "JPEG" Then extFile = "jpg"

            Select Case UCase(extFile)

                Case "JPG"
                    ' The picture is loaded and re-encoded as JPEG. The stored bytes are this
                    ' re-encoding, not the original file.
                    Dim imagemAnterior As Image = pbxPreview.Image
                    pbxPreview.Image = Bitmap.FromStream(New MemoryStream(File.ReadAllBytes(caminhoCompleto)))
                    If imagemAnterior IsNot Nothing Then
                        imagemAnterior.Dispose()
                    End If
                    Dim ms As New MemoryStream
                    pbxPreview.Image.Save(ms, Imaging.ImageFormat.Jpeg)
                    arquivoBytes = ms.ToArray
                    pbxPreview.Visible = True
                Case Else
                    MsgBox("O arquivo deve estar no formato jpg.", MsgBoxStyle.Critical, "Erro")
                    Exit Sub
            End Select

            ' The new id is the current highest plus one. codigo starts at zero, so with no row
            ' read the first id is 1.
            strSQL = "SELECT MAX(id) FROM produto_img_manual"

            rs = getReader(conn, strSQL)

            codigo = 0
            While rs.Read
                codigo = Ultis.mCInt(rs(0))
            End While

            rs.Close()

            codigo = codigo + 1

            ' Image bytes go in as the @anexo parameter. The other values are concatenated into
            ' the SQL text.
            Dim cmand2 As New NpgsqlCommand("INSERT INTO  produto_img_manual (id, licensed_id, referencia, nomearquivo, anexo, extensao) VALUES (" & codigo & "," & licensed_id & ", " & cSQLString(txtReferencia.Text) & ", " & cSQLString(infoArquivo.Name) & ", @anexo, " & cSQLString(extFile) & ")", conn)
            cmand2.Parameters.AddWithValue("@anexo", arquivoBytes)
            cmand2.ExecuteNonQuery()

            ' The reference is flagged for re-sending only after the insert has run.
            pendenteOmnichannel()

            ' The new grid row repeats what was stored. The nomearquivo Tag holds the bytes, the
            ' fonte Tag holds the id, and fonte is MANUAL so the row can be renamed and removed
            ' later.
            dtgAnexos.Rows.Add()

            dtgAnexos.Item("nomeArquivo", dtgAnexos.RowCount - 1).Tag = arquivoBytes
            dtgAnexos.Item("nomeArquivo", dtgAnexos.RowCount - 1).Value = infoArquivo.Name
            dtgAnexos.Item("extensao", dtgAnexos.RowCount - 1).Value = extFile
            dtgAnexos.Item("fonte", dtgAnexos.RowCount - 1).Value = "MANUAL"
            dtgAnexos.Item("fonte", dtgAnexos.RowCount - 1).Tag = codigo

        End Using

        MsgBox("Anexo incluído com sucesso.")
    End Sub

    Private Sub btnRemover_Click(sender As Object, e As System.EventArgs) Handles btnRemover.Click
        If dtgAnexos.RowCount > 0 Then
            ' Only MANUAL rows may be deleted. Rows from other sources are left untouched.
            If Not dtgAnexos.Item("fonte", dtgAnexos.CurrentCell.RowIndex).Value = "MANUAL" Then
                MsgBox("Você só pode excluir imagens de fonte manual.")
                Exit Sub
            End If
            Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
                conn.Open()
                ' Deletes by the id kept in the fonte cell's Tag of the current row.
                strSQL = "DELETE FROM produto_img_manual WHERE id=" & Ultis.mCInt(dtgAnexos.Item("fonte", dtgAnexos.CurrentCell.RowIndex).Tag)
                Dim cmand2 As New NpgsqlCommand
                cmand2.CommandText = strSQL
                cmand2.Connection = conn
                cmand2.ExecuteNonQuery()

                pendenteOmnichannel()

                ' The grid row is removed only after the delete and the pending flag have run. An
                ' exception before this leaves the row in place.
                dtgAnexos.Rows.RemoveAt(dtgAnexos.CurrentCell.RowIndex)
                pbxPreview.Visible = False
            End Using
            MsgBox("Anexo excluído com sucesso.")
        End If
    End Sub

    ''' <summary>
    ''' Text is upper-cased and must equal an item's Descricao exactly. Unmatched text is cleared
    ''' instead of keeping focus. A match reloads the subcategories.
    ''' </summary>
    Private Sub cbxCategoria_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cbxCategoria.Validating
        cbxCategoria.Text = UCase(cbxCategoria.Text)

        If cbxCategoria.Text = "" Then Exit Sub

        Dim bEncontrado = False
        Dim I As MeuItemData

        ' The loop does not stop at the first match. Duplicate descriptions give the same result.
        For Each I In cbxCategoria.Items
            If I.Descricao = cbxCategoria.Text Then
                bEncontrado = True
                cbxCategoria.ForeColor = Color.Black
            End If
        Next

        If Not bEncontrado Then
            cbxCategoria.Text = ""
        Else
            carregaSubCategorias()
        End If

    End Sub

    ''' <summary>
    ''' Same rule as the category box. A match reloads the types, an unmatched entry is cleared.
    ''' </summary>
    Private Sub cbxSubCategoria_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cbxSubCategoria.Validating
        cbxSubCategoria.Text = UCase(cbxSubCategoria.Text)

        If cbxSubCategoria.Text = "" Then Exit Sub

        Dim bEncontrado = False
        Dim I As MeuItemData

        For Each I In cbxSubCategoria.Items
            If I.Descricao = cbxSubCategoria.Text Then
                bEncontrado = True
                cbxSubCategoria.ForeColor = Color.Black
            End If
        Next

        If Not bEncontrado Then
            cbxSubCategoria.Text = ""
        Else
            carregaTipo()
        End If
    End Sub


End Class
