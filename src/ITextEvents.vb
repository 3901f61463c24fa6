' Draws a running header and footer on each page of an iTextSharp PDF and prints the final page
' count into a placeholder template. The writer calls OnOpenDocument once when the document opens,
' and it creates the shared font, direct content and template. OnEndPage then calls setHeader and
' setFooter for each finished page, and each footer stamps the same template beside its page
' label. OnCloseDocument writes the total into that template, so every page shows the same final
' count. The methods ending in 2 build a second header and footer layout over their own fields,
' with the same open, page and close order, and ImageCell supplies the logo cell for both layouts.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports System.Reflection

Public Class ITextEvents
    Inherits PdfPageEventHelper
    ''' <summary>
    ''' Title text shown both in the header table and at the left of the footer.
    ''' </summary>
    Private msTitulo As String
    Private msShiftInfo As String

    ''' <summary>
    ''' Placeholder shared by every page's footer; it stays blank until OnCloseDocument writes the
    ''' page total into it.
    ''' </summary>
    Dim moTemplate As PdfTemplate
    ''' <summary>
    ''' Cached direct content of the writer, which draws over the page body; setHeader and setFooter
    ''' both draw on it.
    ''' </summary>
    Dim moCB As PdfContentByte
    ' we will put the final number of pages in a template
    ' this is the font that we are going to use to write on the template
    Dim moBF As BaseFont = Nothing
    ' we will put the final number of pages in a template
    Dim cb As PdfContentByte
    ''' <summary>
    ''' Templates for the second layout; OnEndPage2 places one after each page label, and
    ''' OnCloseDocument2 fills both.
    ''' </summary>
    Dim headerTemplate, footerTemplate As PdfTemplate
    Dim bf As BaseFont = Nothing
    ''' <summary>
    ''' Set at construction and again in OnOpenDocument2; its date part appears in the second
    ''' layout's header.
    ''' </summary>
    Dim PrintTime As DateTime = DateTime.Now
    ''' <summary>
    ''' Text for the middle header cell of the second layout.
    ''' </summary>
    Public Header As String

    Public Sub New(ByVal sTitulo As String, ByVal sShiftInfo As String)
        msTitulo = sTitulo
        msShiftInfo = sShiftInfo
    End Sub

    Public Overrides Sub OnCloseDocument(ByVal writer As PdfWriter, ByVal document As Document)
        ' At close, writer.PageNumber is one past the last page, so a 3-page report reads 4 here
        ' and the template shows 3; the text starts at the template origin in the footer's 8-point
        ' font, so it follows the slash.
        moTemplate.BeginText()
        moTemplate.SetFontAndSize(moBF, 8)
        moTemplate.ShowText((writer.PageNumber - 1).ToString())
        moTemplate.EndText()
    End Sub

    ''' <summary>
    ''' Header first, then footer; both draw on the content cached in OnOpenDocument, so that method
    ''' must have run before any page ends.
    ''' </summary>
    Public Overrides Sub OnEndPage(ByVal writer As PdfWriter, ByVal document As Document)
        setHeader(writer, document)
        setFooter(writer, document)
    End Sub


    Public Overrides Sub OnOpenDocument(ByVal writer As PdfWriter, ByVal document As Document)
        Try
            ' Runs once at Open, before any page event; setFooter and OnCloseDocument rely on the
            ' font, content and template set here, and standard Helvetica in CP1252 needs no
            ' embedding.
            moBF = BaseFont.CreateFont(BaseFont.HELVETICA, BaseFont.CP1252, BaseFont.NOT_EMBEDDED)
            moCB = writer.DirectContent
            moTemplate = moCB.CreateTemplate(50, 50)
        Catch de As DocumentException
        Catch ioe As IOException
        End Try
    End Sub

    ''' <summary>
    ''' Builds a one-row table of logo, title and current time, places it at an absolute position,
    ''' then rules a line under it.
    ''' </summary>
    Private Sub setHeader(ByVal oWriter As PdfWriter, ByVal oDocument As Document)
        ' Build the header as a table
        Dim oTable As PdfPTable = New PdfPTable(3)
        With oTable
            .AddCell(ImageCell("SIM_Galrovio.logo.bmp", 30, PdfPCell.ALIGN_LEFT))
            Dim oCell As PdfPCell = New PdfPCell(New Phrase(msTitulo, FontFactory.GetFont("Arial", 15, Font.BOLD)))
            ' Border 0 hides the cell edges, so only the drawn rule separates the header from the
            ' body.
            oCell.Border = 0 : oCell.HorizontalAlignment = PdfPCell.ALIGN_LEFT : .AddCell(oCell)
            oCell = New PdfPCell(New Phrase(Now.ToString(), FontFactory.GetFont("Arial", 10, Font.NORMAL)))
            oCell.Border = 0 : oCell.HorizontalAlignment = PdfPCell.ALIGN_CENTER : .AddCell(oCell)
        End With
        ' WriteSelectedRows needs an absolute TotalWidth; page width minus 100 leaves 50 points on
        ' each side, matching the x of 50, which is 742 points on landscape A4 (842 by 595).
        oTable.TotalWidth = oDocument.PageSize.Width - 100
        ' Rows 0 to -1 means all rows; the table top sits 15 points below the page top, at 580 on
        ' landscape A4.
        oTable.WriteSelectedRows(0, -1, 50, oDocument.PageSize.Height - 15, oWriter.DirectContent)
        ' And finally, a line
        moCB.MoveTo(45, oDocument.PageSize.Height - 45)
        ' The rule runs 45 points below the top, from x 45 to 50 points short of the right edge.
        moCB.LineTo(oDocument.PageSize.Width - 50, oDocument.PageSize.Height - 45)
        moCB.Stroke()
    End Sub

    ''' <summary>
    ''' Writes three 8-point texts on a baseline 30 points up: the title at the left, the time
    ''' centered, and the page label at the right followed by the shared total template.
    ''' </summary>
    Private Sub setFooter(ByVal oWriter As PdfWriter, ByVal oDocument As Document)

        Dim sTxt As String = msTitulo
        Dim iLen As Single = moBF.GetWidthPoint(sTxt, 8)
        moCB.BeginText()
        moCB.SetFontAndSize(moBF, 8)
        moCB.SetTextMatrix(45, 30)
        moCB.ShowText(sTxt)
        moCB.EndText()


        'DOCUMENTO
        sTxt = Now.ToString()
        iLen = moBF.GetWidthPoint(sTxt, 8)
        moCB.BeginText()
        moCB.SetFontAndSize(moBF, 8)
        ' Centered by subtracting half the measured width: on a page 842 wide, a 60-point string
        ' starts at 421 - 30 = 391.
        moCB.SetTextMatrix(oDocument.PageSize.Width / 2 - iLen / 2, 30)
        moCB.ShowText(sTxt)
        moCB.EndText()

        'num pagina
        Dim iPageNum As Integer = oWriter.PageNumber

        ' Only the current number and a slash are written now, because the total is unknown until
        ' the document closes.
        sTxt = "Página: " & iPageNum & "/"

        iLen = moBF.GetWidthPoint(sTxt, 8)
        moCB.BeginText()
        moCB.SetFontAndSize(moBF, 8)
        moCB.SetTextMatrix(oDocument.PageSize.Width - 90, 30)
        moCB.ShowText(sTxt)
        moCB.EndText()
        ' The template goes right after the measured label so the later total reads as "Página:
        ' 2/5"; a 40-point label puts it at width - 50.
        moCB.AddTemplate(moTemplate, oDocument.PageSize.Width - 90 + iLen, 30)

        ' Draw a line above the footer info
        moCB.MoveTo(45, 45)
        ' This rule is 45 points up, just above the 30-point baseline of the footer text.
        moCB.LineTo(oDocument.PageSize.Width - 50, 45)
        moCB.Stroke()
    End Sub

    ''' <summary>
    ''' Open step of the second layout: it sets the print time, font, cached content and the two
    ''' templates that OnEndPage2 places and OnCloseDocument2 fills; any exception is caught and
    ''' ignored.
    ''' </summary>
    Public Sub OnOpenDocument2(writer As PdfWriter, document As Document)
        Try
            PrintTime = DateTime.Now
            bf = BaseFont.CreateFont(BaseFont.HELVETICA, BaseFont.CP1252, BaseFont.NOT_EMBEDDED)
            cb = writer.DirectContent
            headerTemplate = cb.CreateTemplate(100, 100)
            footerTemplate = cb.CreateTemplate(50, 50)
        Catch e As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Per-page step of the second layout: a page label with a total placeholder at the top right
    ''' and bottom right, a two-row table holding the logo, the Header text and the date, and rules
    ''' above the body and above the footer.
    ''' </summary>
    Public Sub OnEndPage2(writer As PdfWriter, document As Document)

        Dim fonteNormal As iTextSharp.text.Font = New iTextSharp.text.Font(Font.HELVETICA, 6, Font.NORMAL, BaseColor.BLACK)

        Dim fonteNegrito As iTextSharp.text.Font = New iTextSharp.text.Font(Font.HELVETICA, 6, Font.BOLD, BaseColor.BLACK)

        Dim fraseCabecalho As New iTextSharp.text.Phrase(Header, fonteNormal)

        Dim headerTable As New iTextSharp.text.pdf.PdfPTable(3)

        Dim headerCell3 As New iTextSharp.text.pdf.PdfPCell()

        Dim headerCell2 As New iTextSharp.text.pdf.PdfPCell(fraseCabecalho)

        Dim headerCell1 As New iTextSharp.text.pdf.PdfPCell()

        Dim headerText As String = "Página: " + writer.PageNumber.ToString()

        'get line of text
        cb.BeginText()
        cb.SetFontAndSize(bf, 6)

        'set position of line of text at RIGHT-TOP 
        cb.SetTextMatrix(document.PageSize.GetRight(200), document.PageSize.GetTop(45))
        cb.ShowText(headerText)
        cb.EndText()
        Dim tamanhoFonte As Single = 6
        Dim textWidth As Single = bf.GetWidthPoint(headerText, tamanhoFonte)
        'add placeholder
        cb.AddTemplate(headerTemplate, document.PageSize.GetRight(200) + textWidth, document.PageSize.GetTop(45))
        '----------------------------------------------------------------------------------------------------------

        'get line of text
        cb.BeginText()
        cb.SetFontAndSize(bf, 6)
        'set position of line of text at RIGHT-BOTTOM 
        cb.SetTextMatrix(document.PageSize.GetRight(180), document.PageSize.GetBottom(30))

        cb.ShowText(headerText)
        cb.EndText()
        textWidth = bf.GetWidthPoint(headerText, 6)
        'add placeholder
        cb.AddTemplate(footerTemplate, document.PageSize.GetRight(180) + textWidth, document.PageSize.GetBottom(30))
        '------------------------------------------------------------------------------------------------------------


        Dim headerCellLogo As PdfPCell = ImageCell("SIM_Galrovio.logo.bmp", 30, PdfPCell.ALIGN_CENTER)
        ' The date part comes from PrintTime, and the time part from the moment this page ends.
        Dim headerCell5 As New iTextSharp.text.pdf.PdfPCell(New iTextSharp.text.Phrase("Date:" & PrintTime.ToShortDateString() & String.Format(" {0:t}", DateTime.Now), fonteNegrito))

        headerCell3.HorizontalAlignment = PdfPCell.ALIGN_CENTER
        headerCell2.HorizontalAlignment = PdfPCell.ALIGN_CENTER
        headerCell1.HorizontalAlignment = PdfPCell.ALIGN_CENTER
        headerCell5.HorizontalAlignment = PdfPCell.ALIGN_CENTER

        headerCell2.VerticalAlignment = PdfPCell.ALIGN_BOTTOM
        headerCell1.VerticalAlignment = PdfPCell.ALIGN_MIDDLE
        headerCell5.VerticalAlignment = PdfPCell.ALIGN_MIDDLE

        headerCell3.Border = 0
        headerCell2.Border = 0
        headerCell1.Border = 0
        headerCell5.Border = 0

        ' Cells fill rows of three from left to right: empty, logo, Header text, then empty and
        ' date; CompleteRow pads the last slot so the second row is written.
        headerTable.AddCell(headerCell3)
        headerTable.AddCell(headerCellLogo)
        headerTable.AddCell(headerCell2)
        headerTable.AddCell(headerCell1)
        headerTable.AddCell(headerCell5)
        headerTable.CompleteRow()

        ' WriteSelectedRows uses TotalWidth; page width minus 80 matches the x of 40 and leaves 40
        ' points on the right.
        headerTable.TotalWidth = document.PageSize.Width - 80
        headerTable.WidthPercentage = 100

        headerTable.WriteSelectedRows(0, -1, 40, document.PageSize.Height - 30, writer.DirectContent)

        ' Two full-width rules: one 100 points below the top under the header, and one 50 points
        ' above the bottom over the footer.
        cb.MoveTo(40, document.PageSize.Height - 100)
        cb.LineTo(document.PageSize.Width - 40, document.PageSize.Height - 100)
        cb.Stroke()

        cb.MoveTo(40, document.PageSize.GetBottom(50))
        cb.LineTo(document.PageSize.Width - 40, document.PageSize.GetBottom(50))
        cb.Stroke()

    End Sub
    ''' <summary>
    ''' Fills both templates with the final total; as in OnCloseDocument, writer.PageNumber here is
    ''' one past the last page, and the text is 12 point against the 6-point label.
    ''' </summary>
    Public Sub OnCloseDocument2(ByVal writer As PdfWriter, ByVal document As Document)

        headerTemplate.BeginText()
        headerTemplate.SetFontAndSize(bf, 12)
        headerTemplate.SetTextMatrix(0, 0)
        headerTemplate.ShowText((writer.PageNumber - 1).ToString())
        headerTemplate.EndText()

        footerTemplate.BeginText()
        footerTemplate.SetFontAndSize(bf, 12)
        footerTemplate.SetTextMatrix(0, 0)
        footerTemplate.ShowText((writer.PageNumber - 1).ToString())
        footerTemplate.EndText()

    End Sub

    '
    ' Creates a PdfPCell from an embedded image resource.
    ' 
    ' Input:
    '  path The name of the embedded image resource.
    '  scale The desired scale of the image. For example: 100% would be scale 100. 50% would be scale 50.
    ' 
    ' Gives back a PdfPCell ready to add to a table.
    Private Shared Function ImageCell(ByVal path As String, ByVal scale As Single,
                                         ByVal align As Integer) As PdfPCell
        ' The name must match an embedded resource of this assembly, including its namespace
        ' prefix.
        Dim assembly As Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim stream As Stream = assembly.GetManifestResourceStream(path)
        Dim LogoImg As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(stream)


        ' scale the image to the desired percentage size
        LogoImg.ScalePercent(scale)

        ' create the cell and add the image
        Dim cell As New PdfPCell(LogoImg)

        ' turn the borders off
        cell.BorderColor = BaseColor.WHITE

        ' this line aligns the image to the top of the cell
        cell.VerticalAlignment = Element.ALIGN_TOP

        ' this line set the html alignment 
        cell.HorizontalAlignment = align

        ' this line takes out the space padding around the cell
        cell.PaddingBottom = 0
        ' Only vertical padding is removed; left and right padding keep the cell defaults.
        cell.PaddingTop = 0

        Return cell
    End Function

End Class
