' Builds a landscape A4 PDF report of an order from two DataGridViews and a header object and
' writes it to a file. gerarRelatorio opens the document with an ITextEvents listener, which draws
' the page header, footer and page count. It then adds a four-column table of order details and
' one table whose columns are the visible grid columns, holding the column titles, each data row
' and the summary rows. PhraseCell formats the detail cells, and DrawLine strokes a coloured line
' on the writer's direct content.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.IO
Imports Microsoft.VisualBasic.FileIO

Public Class RelatorioItensPedido

    'Este módulo recebe DTG, caminho e nome do arquivo e gerar um relatório 

    Private Shared Sub DrawLine( _
           ByVal writer As PdfWriter, _
           ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, _
           ByVal color As BaseColor)
        ' Coordinates are PDF points from the bottom-left corner, on the same direct content the
        ' page events draw on.
        Dim cb As PdfContentByte = writer.DirectContent
        cb.SetColorStroke(color)
        cb.MoveTo(x1, y1)
        cb.LineTo(x2, y2)
        cb.Stroke()
    End Sub

    ''' <summary>
    ''' Detail cell with a white border, top alignment, 2 points of padding below the text and none
    ''' above.
    ''' </summary>
    Private Shared Function PhraseCell(ByVal phrase As Phrase, ByVal align As Integer) As PdfPCell
        Dim cell As New PdfPCell(phrase)
        cell.BorderColor = BaseColor.WHITE
        cell.VerticalAlignment = PdfPCell.ALIGN_TOP
        cell.HorizontalAlignment = align
        cell.PaddingBottom = 2
        cell.PaddingTop = 0
        Return cell
    End Function

    ''' <summary>
    ''' Writes the report to caminho followed by nomeArquivo and creates the folder if needed;
    ''' FileMode.Create replaces any existing file with that name.
    ''' </summary>
    Public Sub gerarRelatorio(ByVal dtgDados As DataGridView, ByVal dtgDadosSum As DataGridView, ByVal cabecalho As CabecalhoRelPedido, ByVal caminho As String, ByVal nomeArquivo As String)

        Dim strDestino As String = caminho

        If Not Directory.Exists(strDestino) Then
            Directory.CreateDirectory(strDestino)
        End If

        ' The path is joined by plain concatenation, so caminho must end with a directory
        ' separator for the file to land inside that folder.
        Using oFileStream As New FileStream(strDestino + nomeArquivo, FileMode.Create)
            Dim oDocument As New Document(PageSize.A4, 30, 30, 50, 50)
            ' The margins given above are kept; only the page turns to landscape, 842 by 595
            ' points.
            oDocument.SetPageSize(PageSize.A4.Rotate())

            Dim oWriter As PdfWriter = PdfWriter.GetInstance(oDocument, oFileStream)
            Dim oPageEventListener As New ITextEvents("Relatório do Pedido nº " & cabecalho.pedido, "")
            ' The listener must be attached before Open so that its OnOpenDocument creates the
            ' font and template the footer needs.
            oWriter.PageEvent = oPageEventListener
            Dim unCell As PdfPCell = Nothing
            Dim unTable As PdfPTable = Nothing

            'Open document
            oDocument.Open()

            'Cabeçalho
            unTable = New PdfPTable(4)
            unTable.WidthPercentage = 98
            ' A SpacingBefore of 90 points pushes the details table down, leaving room under the
            ' header the listener draws.
            unTable.SpacingBefore = 90
            unTable.HorizontalAlignment = PdfPCell.ALIGN_RIGHT
            Dim unaWidthsMaster(3) As Single
            unaWidthsMaster(0) = 60 'Licenciado
            unaWidthsMaster(1) = 240
            unaWidthsMaster(2) = 45
            unaWidthsMaster(3) = 255
            ' Widths are relative: 60, 240, 45 and 255 sum to 600, so the first label column takes
            ' a tenth of the table width.
            unTable.SetWidths(unaWidthsMaster)

            Dim _tamletraEmp As Integer = 7
            unTable.AddCell(PhraseCell(New Phrase("Licenciado: ", FontFactory.GetFont("Arial", _tamletraEmp, Font.BOLD, BaseColor.BLACK)), Element.ALIGN_LEFT))
            unTable.AddCell(PhraseCell(New Phrase(cabecalho.licenciado, FontFactory.GetFont("Arial", _tamletraEmp, Font.NORMAL, BaseColor.BLACK)), Element.ALIGN_LEFT))
            unTable.AddCell(PhraseCell(New Phrase("CNPJ: ", FontFactory.GetFont("Arial", _tamletraEmp, Font.BOLD, BaseColor.BLACK)), Element.ALIGN_LEFT))
            unTable.AddCell(PhraseCell(New Phrase(cabecalho.cnpj, FontFactory.GetFont("Arial", _tamletraEmp, Font.NORMAL, BaseColor.BLACK)), Element.ALIGN_LEFT))
 
            ' A blank cell spanning all four columns, with bottom padding 5, makes a gap between
            ' lines of label pairs.
            unCell = PhraseCell(New Phrase(), Element.ALIGN_CENTER) : unCell.Colspan = 4 : unCell.PaddingBottom = 5
            unTable.AddCell(unCell)

            unTable.AddCell(PhraseCell(New Phrase("Cliente: ", FontFactory.GetFont("Arial", _tamletraEmp, Font.BOLD, BaseColor.BLACK)), Element.ALIGN_LEFT))
            unTable.AddCell(PhraseCell(New Phrase(cabecalho.cliente, FontFactory.GetFont("Arial", _tamletraEmp, Font.NORMAL, BaseColor.BLACK)), Element.ALIGN_LEFT))
            unTable.AddCell(PhraseCell(New Phrase("Observacao: ", FontFactory.GetFont("Arial", _tamletraEmp, Font.BOLD, BaseColor.BLACK)), Element.ALIGN_LEFT))
            unTable.AddCell(PhraseCell(New Phrase(cabecalho.observacao, FontFactory.GetFont("Arial", _tamletraEmp, Font.NORMAL, BaseColor.BLACK)), Element.ALIGN_LEFT))

            unCell = PhraseCell(New Phrase(), Element.ALIGN_CENTER) : unCell.Colspan = 4 : unCell.PaddingBottom = 5
            unTable.AddCell(unCell)

            unTable.AddCell(PhraseCell(New Phrase("Condições de Pagto: ", FontFactory.GetFont("Arial", _tamletraEmp, Font.BOLD, BaseColor.BLACK)), Element.ALIGN_LEFT))
            unTable.AddCell(PhraseCell(New Phrase(cabecalho.condicoesPagto, FontFactory.GetFont("Arial", _tamletraEmp, Font.NORMAL, BaseColor.BLACK)), Element.ALIGN_LEFT))
            unTable.AddCell(PhraseCell(New Phrase("Representante: ", FontFactory.GetFont("Arial", _tamletraEmp, Font.BOLD, BaseColor.BLACK)), Element.ALIGN_LEFT))
            unTable.AddCell(PhraseCell(New Phrase(cabecalho.representante, FontFactory.GetFont("Arial", _tamletraEmp, Font.NORMAL, BaseColor.BLACK)), Element.ALIGN_LEFT))

            unCell = PhraseCell(New Phrase(), Element.ALIGN_CENTER) : unCell.Colspan = 4 : unCell.PaddingBottom = 5
            unTable.AddCell(unCell)

            unTable.AddCell(PhraseCell(New Phrase("Tipo Pedido: ", FontFactory.GetFont("Arial", _tamletraEmp, Font.BOLD, BaseColor.BLACK)), Element.ALIGN_LEFT))
            unTable.AddCell(PhraseCell(New Phrase(cabecalho.tipoPedido, FontFactory.GetFont("Arial", _tamletraEmp, Font.NORMAL, BaseColor.BLACK)), Element.ALIGN_LEFT))
            unTable.AddCell(PhraseCell(New Phrase("Data: ", FontFactory.GetFont("Arial", _tamletraEmp, Font.BOLD, BaseColor.BLACK)), Element.ALIGN_LEFT))
            unTable.AddCell(PhraseCell(New Phrase(cabecalho.data, FontFactory.GetFont("Arial", _tamletraEmp, Font.NORMAL, BaseColor.BLACK)), Element.ALIGN_LEFT))

            unCell = PhraseCell(New Phrase(), Element.ALIGN_CENTER) : unCell.Colspan = 4 : unCell.PaddingBottom = 5
            unTable.AddCell(unCell)

            oDocument.Add(unTable)

            'O número de colunas que vai ter na tabela.
            Dim cont As Integer = 0
            ' Counts the visible columns so the PDF table gets one column per column shown in the
            ' grid; 8 columns with 3 hidden give 5.
            For i As Integer = 0 To dtgDados.Columns.Count - 1
                If dtgDados.Columns(i).Visible Then
                    cont += 1
                End If
            Next



            'O número de colunas que vai ter na tabela. 
            Dim table As New PdfPTable(cont)



            table.SpacingBefore = 10
            table.WidthPercentage = 96

            table.HorizontalAlignment = Element.ALIGN_CENTER
            table.DefaultCell.BorderWidth = 0.2F


            ' The array has cont slots, indices 0 to cont - 1, one per visible column.
            Dim widthMaster(cont - 1) As Single
            Dim contador As Integer = 0


            For i As Integer = 0 To dtgDados.Columns.Count - 1
                If dtgDados.Columns(i).Visible = True Then
                    ' Grid pixel widths become relative PDF widths, so a 120-pixel column gets
                    ' twice the room of a 60-pixel one.
                    widthMaster(contador) = dtgDados.Columns(i).Width
                    contador += 1
                End If
            Next

            table.SetWidths(widthMaster)

            'Corpo da tabela
            'Fonte da tabela
            Dim fonteCorpo As iTextSharp.text.Font = FontFactory.GetFont("Arial", 5, Font.NORMAL, BaseColor.BLACK)

            'Cabeçalho da tabela

            'Fonte do cabeçalho
            Dim fontHead As iTextSharp.text.Font = FontFactory.GetFont("Arial", 5, Font.BOLD, BaseColor.BLACK)

            ' Titles and cells both go in column-index order and skip hidden columns, so each
            ' value falls under its title.
            For Each column As DataGridViewColumn In dtgDados.Columns
                If column.Visible Then
                    unCell = New PdfPCell(New Phrase(column.HeaderText, fontHead))
                    unCell.BackgroundColor = New BaseColor(240, 240, 240)
                    table.AddCell(unCell)
                End If

            Next

            For Each row As DataGridViewRow In dtgDados.Rows
                For Each cell As DataGridViewCell In row.Cells
                    If cell.Visible Then
                        ' A Nothing value still gets an empty cell; because cells fill the table
                        ' row by row, skipping it would shift every later value one column left.
                        If cell.Value IsNot Nothing Then
                            Dim celulaPdf As PdfPCell = New PdfPCell(New Phrase(cell.Value.ToString, fonteCorpo))

                            ' Grid columns set to MiddleRight stay right-aligned in the PDF, and
                            ' every other alignment becomes left.
                            If dtgDados.Columns(cell.ColumnIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight Then
                                celulaPdf.HorizontalAlignment = PdfPCell.ALIGN_RIGHT
                            Else
                                celulaPdf.HorizontalAlignment = PdfPCell.ALIGN_LEFT
                            End If
                            table.AddCell(celulaPdf)

                        Else
                            Dim celulaPdf As PdfPCell = New PdfPCell(New Phrase("", fonteCorpo))
                            table.AddCell(celulaPdf)
                        End If
                    End If
                Next
            Next

            ' Summary rows follow the data rows, in bold on the same grey as the titles.
            For Each row As DataGridViewRow In dtgDadosSum.Rows
                Dim cont_ As Integer = 0
                For Each cell As DataGridViewCell In row.Cells
                    If cell.Visible Then
                        If cell.Value IsNot Nothing Then
                            Dim celulaPdf As PdfPCell = New PdfPCell(New Phrase(cell.Value.ToString, fontHead))
                            celulaPdf.BackgroundColor = New BaseColor(240, 240, 240)
                            ' cont_ counts only cells with a value, so the first filled cell is
                            ' left-aligned and the rest right-aligned; for "Total", Nothing, "10",
                            ' "20", the label is left and both numbers are right.
                            If cont_ > 0 Then
                                celulaPdf.HorizontalAlignment = PdfPCell.ALIGN_RIGHT
                            Else
                                celulaPdf.HorizontalAlignment = PdfPCell.ALIGN_LEFT
                            End If
                            cont_ += 1
                            table.AddCell(celulaPdf)
                        Else

                            Dim celulaPdf As PdfPCell = New PdfPCell(New Phrase("", fonteCorpo))
                            celulaPdf.BackgroundColor = New BaseColor(240, 240, 240)

                            table.AddCell(celulaPdf)
                        End If

                    End If
                Next
            Next
            ' This must be set before Add. The first table row, the column titles, repeats at
            ' the top of each page.
            table.HeaderRows = 1
            ' The listener's OnEndPage runs as each page fills and draws the header and footer
            ' around this table.
            oDocument.Add(table)

            ' Closing the document runs the listener's OnCloseDocument, which writes the page
            ' total into the footer template, so it must happen before the stream is disposed.
            oDocument.Close()
            oFileStream.Close()

        End Using


    End Sub
End Class
