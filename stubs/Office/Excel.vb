' Stand-in for Microsoft Office Excel's COM interop (Microsoft.Office.Interop.Excel), with only
' the members the program calls. Workbooks are real .xlsx files read and written with ClosedXML;
' PDF output (ExportAsFixedFormat, PrintOutEx) is made by LibreOffice headless (soffice).
' Indexes are 1-based as in Excel. New workbooks get one sheet named "Plan1", as the pt-BR Excel
' the program was written for does.
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlFixedFormatType
        xlTypePDF = 0
    End Enum

    Public Enum XlFixedFormatQuality
        xlQualityStandard = 0
    End Enum

    Public Enum XlInsertShiftDirection
        xlShiftDown = -4121
    End Enum

    Public Class Application
        Friend ReadOnly Open As New List(Of Workbook)
        Friend ActiveSheet As Worksheet

        Public ReadOnly Property Workbooks As Workbooks
            Get
                Return New Workbooks(Me)
            End Get
        End Property

        ' No dialogs are ever shown by this stand-in, so the flag is only kept.
        Public Property DisplayAlerts As Boolean = True

        ''' <summary>Cells of the active sheet (set by Workbooks.Open/Add and Worksheet.Select).</summary>
        Public ReadOnly Property Cells As Range
            Get
                If ActiveSheet Is Nothing Then Throw New InvalidOperationException("Excel: there is no active sheet.")
                Return ActiveSheet.Cells
            End Get
        End Property

        ''' <summary>Closes every open workbook without saving.</summary>
        Public Sub Quit()
            Workbooks.Close()
        End Sub
    End Class

    Public Class Workbooks
        Private ReadOnly App As Application

        Friend Sub New(app As Application)
            Me.App = app
        End Sub

        ''' <summary>New workbook with one empty sheet "Plan1". Template is not used (callers pass Missing).</summary>
        Public Function Add(Optional Template As Object = Nothing) As Workbook
            Dim book As New XLWorkbook()
            book.AddWorksheet("Plan1")
            Return New Workbook(App, book, Nothing)
        End Function

        Public Function Open(Filename As String) As Workbook
            Dim file = IO.Path.GetFullPath(LocalPath(Filename))
            Return New Workbook(App, New XLWorkbook(file), file)
        End Function

        ''' <summary>Closes every open workbook without saving.</summary>
        Public Sub Close()
            For Each book In App.Open.ToArray()
                book.Close(False)
            Next
        End Sub
    End Class

    Public Class Workbook
        Friend ReadOnly Book As XLWorkbook
        Friend FullName As String

        Friend Sub New(app As Application, book As XLWorkbook, fullName As String)
            Me.Application = app
            Me.Book = book
            Me.FullName = fullName
            app.Open.Add(Me)
            Dim active = If(book.Worksheets.FirstOrDefault(Function(s) s.TabActive), book.Worksheets.First())
            app.ActiveSheet = New Worksheet(Me, active)
        End Sub

        Public ReadOnly Property Application As Application

        Public ReadOnly Property Sheets As Sheets
            Get
                Return New Sheets(Me)
            End Get
        End Property

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return New Sheets(Me)
            End Get
        End Property

        Public Sub Save()
            If FullName Is Nothing Then Throw New InvalidOperationException("Excel: a new workbook needs SaveAs before Save.")
            WriteTo(FullName)
        End Sub

        ''' <summary>Always writes the .xlsx format, whatever the extension or FileFormat.</summary>
        Public Sub SaveAs(Filename As Object, Optional FileFormat As Object = Nothing)
            WriteTo(IO.Path.GetFullPath(LocalPath(CStr(Filename))))
        End Sub

        Public Sub Close(Optional SaveChanges As Object = Nothing)
            If Given(SaveChanges) AndAlso CBool(SaveChanges) Then Save()
            Application.Open.Remove(Me)
            If Application.ActiveSheet IsNot Nothing AndAlso Application.ActiveSheet.Parent Is Me Then
                Application.ActiveSheet = Nothing
            End If
            Book.Dispose()
        End Sub

        ' Goes through memory: ClosedXML refuses paths not ending in .xlsx, and the source file
        ' may be the one being overwritten.
        Friend Sub WriteTo(file As String)
            IO.File.WriteAllBytes(file, XlValues.ToBytes(Book))
            FullName = file
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly Owner As Workbook

        Friend Sub New(owner As Workbook)
            Me.Owner = owner
        End Sub

        ''' <summary>By name (String) or by 1-based position.</summary>
        Default Public ReadOnly Property Item(Index As Object) As Worksheet
            Get
                Dim ws As IXLWorksheet = Nothing
                If TypeOf Index Is String Then
                    If Not Owner.Book.Worksheets.TryGetWorksheet(CStr(Index), ws) Then
                        Throw New ArgumentException("Excel: there is no sheet named '" & CStr(Index) & "'.")
                    End If
                Else
                    Dim position = CInt(Index)
                    If position < 1 OrElse position > Count Then Throw New ArgumentOutOfRangeException(NameOf(Index))
                    ws = Owner.Book.Worksheet(position)
                End If
                Return New Worksheet(Owner, ws)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Owner.Book.Worksheets.Count
            End Get
        End Property
    End Class

    Public Class Worksheet
        Friend ReadOnly Parent As Workbook
        Friend ReadOnly Sheet As IXLWorksheet

        Friend Sub New(parent As Workbook, sheet As IXLWorksheet)
            Me.Parent = parent
            Me.Sheet = sheet
        End Sub

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Sheet, 1, 1, XLHelper.MaxRowNumber, XLHelper.MaxColumnNumber)
            End Get
        End Property

        ''' <summary>An address ("b17", "A1:C3") or a defined name of the workbook.</summary>
        Public Function Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Dim address = CStr(Cell1) & If(Given(Cell2), ":" & CStr(Cell2), "")
            Dim found = Sheet.Range(address)
            Dim a = found.RangeAddress
            Return New Range(found.Worksheet, a.FirstAddress.RowNumber, a.FirstAddress.ColumnNumber,
                             a.LastAddress.RowNumber, a.LastAddress.ColumnNumber)
        End Function

        Public ReadOnly Property Rows(Index As Integer) As Range
            Get
                Return New Range(Sheet, Index, 1, Index, XLHelper.MaxColumnNumber)
            End Get
        End Property

        Public ReadOnly Property Columns(Index As Integer) As Range
            Get
                Return New Range(Sheet, 1, Index, XLHelper.MaxRowNumber, Index)
            End Get
        End Property

        Public Sub [Select]()
            Sheet.SetTabActive()
            Parent.Application.ActiveSheet = Me
        End Sub

        Public Sub Delete()
            Sheet.Delete()
        End Sub

        ''' <summary>Saves the whole workbook, as Excel does.</summary>
        Public Sub SaveAs(Filename As String, Optional FileFormat As Object = Nothing)
            Parent.SaveAs(Filename, FileFormat)
        End Sub

        ''' <summary>Writes this sheet as a PDF. Quality and IncludeDocProperties are not used.</summary>
        Public Sub ExportAsFixedFormat([Type] As XlFixedFormatType, Optional Filename As Object = Nothing,
                                      Optional Quality As Object = Nothing, Optional IncludeDocProperties As Object = Nothing,
                                      Optional IgnorePrintAreas As Object = Nothing, Optional From As Object = Nothing,
                                      Optional [To] As Object = Nothing, Optional OpenAfterPublish As Object = Nothing)
            Dim pdf = If(Given(Filename), LocalPath(CStr(Filename)), IO.Path.ChangeExtension(If(Parent.FullName, Sheet.Name), ".pdf"))
            Soffice.SheetToPdf(Parent.Book, Sheet.Name, pdf, Given(IgnorePrintAreas) AndAlso CBool(IgnorePrintAreas), From, [To])
            If Given(OpenAfterPublish) AndAlso CBool(OpenAfterPublish) Then Process.Start(pdf)
        End Sub

        ''' <summary>
        ''' Printing goes to a PDF, as with the PDF printer the program names: the file is
        ''' PrToFileName, or the workbook's name with .pdf in the temp folder, and is then opened
        ''' with the shell when a PDF viewer is associated. Copies, Preview, ActivePrinter and
        ''' Collate are not used.
        ''' </summary>
        Public Sub PrintOutEx(Optional From As Object = Nothing, Optional [To] As Object = Nothing,
                              Optional Copies As Object = Nothing, Optional Preview As Object = Nothing,
                              Optional ActivePrinter As Object = Nothing, Optional PrintToFile As Object = Nothing,
                              Optional Collate As Object = Nothing, Optional PrToFileName As Object = Nothing,
                              Optional IgnorePrintAreas As Object = Nothing)
            Dim pdf = If(Given(PrToFileName), LocalPath(CStr(PrToFileName)),
                         IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetFileNameWithoutExtension(If(Parent.FullName, Sheet.Name)) & ".pdf"))
            Soffice.SheetToPdf(Parent.Book, Sheet.Name, pdf, Given(IgnorePrintAreas) AndAlso CBool(IgnorePrintAreas), From, [To])
            Try
                Process.Start(pdf)
            Catch ex As ComponentModel.Win32Exception
                ' No program is associated with .pdf: the file stays where it was written.
            End Try
        End Sub
    End Class

    ''' <summary>A rectangle of cells (1-based, inclusive). Whole rows/columns span the sheet's limits.</summary>
    Public Class Range
        Private ReadOnly Sheet As IXLWorksheet
        Private ReadOnly Row1, Col1, Row2, Col2 As Integer

        Friend Sub New(sheet As IXLWorksheet, row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer)
            Me.Sheet = sheet
            Me.Row1 = row1 : Me.Col1 = col1 : Me.Row2 = row2 : Me.Col2 = col2
        End Sub

        Private ReadOnly Property WholeRows As Boolean
            Get
                Return Col1 = 1 AndAlso Col2 = XLHelper.MaxColumnNumber
            End Get
        End Property

        Private ReadOnly Property WholeColumns As Boolean
            Get
                Return Row1 = 1 AndAlso Row2 = XLHelper.MaxRowNumber
            End Get
        End Property

        ''' <summary>Get: the cell at (RowIndex, ColumnIndex) relative to this range. Set: its value.</summary>
        Default Public Property Item(RowIndex As Object, ColumnIndex As Object) As Object
            Get
                Dim r = Row1 + CInt(RowIndex) - 1, c = Col1 + CInt(ColumnIndex) - 1
                Return New Range(Sheet, r, c, r, c)
            End Get
            Set(value As Object)
                DirectCast(Item(RowIndex, ColumnIndex), Range).Value = value
            End Set
        End Property

        ''' <summary>Get: value of the first cell (Nothing when empty). Set: every cell; merged areas only in their first cell.</summary>
        Public Property Value As Object
            Get
                Return XlValues.Read(Sheet.Cell(Row1, Col1))
            End Get
            Set(value As Object)
                If TypeOf value Is Range Then value = DirectCast(value, Range).Value
                Dim v = XlValues.ToCell(value)
                For r = Row1 To Row2
                    For c = Col1 To Col2
                        Dim cell = Sheet.Cell(r, c)
                        Dim first = If(cell.IsMerged(), cell.MergedRange().FirstCell(), cell)
                        If first.Address.RowNumber = r AndAlso first.Address.ColumnNumber = c Then cell.Value = v
                    Next
                Next
            End Set
        End Property

        Public ReadOnly Property EntireColumn As Range
            Get
                Return New Range(Sheet, 1, Col1, XLHelper.MaxRowNumber, Col2)
            End Get
        End Property

        Public Property NumberFormat As Object
            Get
                Return Sheet.Cell(Row1, Col1).Style.NumberFormat.Format
            End Get
            Set(value As Object)
                If WholeColumns Then
                    Sheet.Columns(Col1, Col2).Style.NumberFormat.Format = CStr(value)
                ElseIf WholeRows Then
                    Sheet.Rows(Row1, Row2).Style.NumberFormat.Format = CStr(value)
                Else
                    Sheet.Range(Row1, Col1, Row2, Col2).Style.NumberFormat.Format = CStr(value)
                End If
            End Set
        End Property

        Public Sub AutoFit()
            If WholeColumns Then
                Sheet.Columns(Col1, Col2).AdjustToContents()
            ElseIf WholeRows Then
                Sheet.Rows(Row1, Row2).AdjustToContents()
            Else
                Throw New InvalidOperationException("Excel: AutoFit needs whole rows or columns.")
            End If
        End Sub

        ''' <summary>Inserts as many rows above as this range has; only whole rows are supported.</summary>
        Public Sub Insert(Optional Shift As Object = Nothing)
            If Not WholeRows Then Throw New NotSupportedException("Excel stand-in: Insert is only implemented for whole rows.")
            Sheet.Row(Row1).InsertRowsAbove(Row2 - Row1 + 1)
        End Sub

        Public Sub Delete()
            If Not WholeRows Then Throw New NotSupportedException("Excel stand-in: Delete is only implemented for whole rows.")
            Sheet.Rows(Row1, Row2).Delete()
        End Sub
    End Class

    Friend Module XlValues
        ''' <summary>True unless the optional argument was left out (Nothing or Missing.Value).</summary>
        Friend Function Given(arg As Object) As Boolean
            Return arg IsNot Nothing AndAlso Not TypeOf arg Is System.Reflection.Missing
        End Function

        ''' <summary>The workbook as .xlsx bytes.</summary>
        Friend Function ToBytes(book As XLWorkbook) As Byte()
            ' The stream is left undisposed on purpose: ClosedXML keeps it as the source of the
            ' next save, which fails if it has been closed.
            Dim ms As New IO.MemoryStream()
            book.SaveAs(ms)
            Return ms.ToArray()
        End Function

        ''' <summary>Windows paths ("folder\file.xlsx") made usable where the separator is "/".</summary>
        Friend Function LocalPath(path As String) As String
            Return path.Replace("\"c, IO.Path.DirectorySeparatorChar)
        End Function

        Friend Function ToCell(value As Object) As XLCellValue
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return Blank.Value
            Return XLCellValue.FromObject(value)
        End Function

        ''' <summary>What Excel's Range.Value returns: Nothing, Double, String, Boolean or Date.</summary>
        Friend Function Read(cell As IXLCell) As Object
            Dim v = cell.Value
            Select Case v.Type
                Case XLDataType.Blank : Return Nothing
                Case XLDataType.Boolean : Return v.GetBoolean()
                Case XLDataType.Number : Return v.GetNumber()
                Case XLDataType.DateTime : Return v.GetDateTime()
                Case XLDataType.TimeSpan : Return v.GetTimeSpan().TotalDays
                Case Else : Return v.ToString()
            End Select
        End Function
    End Module

    ''' <summary>PDF conversion through LibreOffice headless.</summary>
    Friend Module Soffice
        ''' <summary>
        ''' Converts one sheet of book to pdfFile: a copy of the workbook is saved to a temporary
        ''' .xlsx with every other sheet hidden, which LibreOffice leaves out of the PDF.
        ''' </summary>
        Friend Sub SheetToPdf(book As XLWorkbook, sheetName As String, pdfFile As String,
                              ignorePrintAreas As Boolean, pageFrom As Object, pageTo As Object)
            Dim exe = FindSoffice()
            If exe Is Nothing Then
                Throw New InvalidOperationException("PDF export needs LibreOffice: 'soffice' was not found on PATH " &
                                                    "(on Debian install the package libreoffice-calc).")
            End If
            Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "xlpdf-" & Guid.NewGuid().ToString("N"))
            IO.Directory.CreateDirectory(dir)
            Try
                Dim xlsx = IO.Path.Combine(dir, "sheet.xlsx")
                Using copy As New XLWorkbook(New IO.MemoryStream(XlValues.ToBytes(book)))
                    Dim target = copy.Worksheet(sheetName)
                    target.Visibility = XLWorksheetVisibility.Visible
                    target.SetTabActive()
                    For Each ws In copy.Worksheets.Where(Function(s) s IsNot target)
                        ws.TabSelected = False
                        ws.Hide()
                    Next
                    If ignorePrintAreas Then target.PageSetup.PrintAreas.Clear()
                    copy.SaveAs(xlsx)
                End Using

                Dim filter = "pdf"
                If Given(pageFrom) OrElse Given(pageTo) Then
                    Dim pages = If(Given(pageFrom), CInt(pageFrom), 1) & "-" & If(Given(pageTo), CStr(CInt(pageTo)), "")
                    filter = "pdf:calc_pdf_Export:{""PageRange"":{""type"":""string"",""value"":""" & pages & """}}"
                End If
                Dim profile = New Uri(IO.Path.Combine(IO.Path.GetTempPath(), "xlpdf-soffice-profile")).AbsoluteUri
                Dim psi As New ProcessStartInfo(exe, Quote("-env:UserInstallation=" & profile) & " --headless --convert-to " &
                                                     Quote(filter) & " --outdir " & Quote(dir) & " " & Quote(xlsx)) With {
                    .UseShellExecute = False, .CreateNoWindow = True,
                    .RedirectStandardOutput = True, .RedirectStandardError = True}
                Dim output As String
                Using p = Process.Start(psi)
                    Dim errors = p.StandardError.ReadToEndAsync()
                    output = p.StandardOutput.ReadToEnd()
                    If Not p.WaitForExit(180000) Then
                        p.Kill()
                        Throw New TimeoutException("LibreOffice did not finish the PDF conversion within 3 minutes.")
                    End If
                    output &= errors.Result
                End Using

                Dim made = IO.Path.Combine(dir, "sheet.pdf")
                If Not IO.File.Exists(made) Then Throw New IO.IOException("LibreOffice did not write a PDF: " & output.Trim())
                If IO.File.Exists(pdfFile) Then IO.File.Delete(pdfFile)
                IO.File.Move(made, pdfFile)
            Finally
                Try
                    IO.Directory.Delete(dir, True)
                Catch ex As Exception
                End Try
            End Try
        End Sub

        Private Function FindSoffice() As String
            For Each folder In If(Environment.GetEnvironmentVariable("PATH"), "").Split(IO.Path.PathSeparator)
                For Each name In {"soffice", "soffice.exe"}
                    Dim candidate = IO.Path.Combine(folder.Trim(""""c), name)
                    If folder <> "" AndAlso IO.File.Exists(candidate) Then Return candidate
                Next
            Next
            Return Nothing
        End Function

        ' Double quotes, with inner quotes escaped; understood by both Windows and Mono's argument parsing.
        Private Function Quote(arg As String) As String
            Return """" & arg.Replace("""", "\""") & """"
        End Function
    End Module

End Namespace
