' Stand-in for Aspose.Cells (a paid library), with only the members the program calls: open or
' create a workbook, write cell values and styles, save it as .xlsx. The work is done by ClosedXML.
' Indexes are 0-based, as in Aspose.Cells; cell names ("A2") are Excel addresses.
Imports ClosedXML.Excel
Imports Microsoft.Office.Interop.Excel.XlValues

Namespace Aspose.Cells

    Public Enum SaveFormat
        Xlsx
    End Enum

    Public Enum TextAlignmentType
        General
        Center
        Left
        Right
    End Enum

    Public Enum BackgroundType
        None
        Solid
    End Enum

    Public Enum BorderType
        BottomBorder
    End Enum

    Public Enum CellBorderType
        None
        Thin
    End Enum

    Public Class Workbook
        Implements IDisposable

        Private ReadOnly Book As XLWorkbook

        ''' <summary>A new workbook with one empty sheet, "Sheet1".</summary>
        Public Sub New()
            Book = New XLWorkbook()
            Book.AddWorksheet("Sheet1")
            Worksheets = New WorksheetCollection(Book)
        End Sub

        Public Sub New(file As String)
            ' The file is read through ClosedXML, so this stub opens only the formats ClosedXML
            ' reads, such as .xlsx, unlike Aspose.Cells, which also opens .xls and other formats.
            Book = New XLWorkbook(LocalPath(file))
            Worksheets = New WorksheetCollection(Book)
        End Sub

        Public ReadOnly Property Worksheets As WorksheetCollection

        ''' <summary>Always writes the .xlsx format.</summary>
        Public Sub Save(file As String)
            ' Through bytes: ClosedXML refuses paths not ending in .xlsx.
            IO.File.WriteAllBytes(LocalPath(file), ToBytes(Book))
        End Sub

        Public Sub Save(file As String, format As SaveFormat)
            Save(file)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Book.Dispose()
        End Sub
    End Class

    Public Class WorksheetCollection
        Private ReadOnly Book As XLWorkbook

        Friend Sub New(book As XLWorkbook)
            Me.Book = book
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As Worksheet
            Get
                Return New Worksheet(Book.Worksheet(index + 1))
            End Get
        End Property

        Default Public ReadOnly Property Item(name As String) As Worksheet
            Get
                ' ClosedXML throws when no sheet has this name, so a missing name raises an
                ' exception in this stub, unlike Aspose.Cells, which returns null.
                Return New Worksheet(Book.Worksheet(name))
            End Get
        End Property
    End Class

    ''' <summary>A view on one sheet; disposing it leaves the sheet in its workbook.</summary>
    Public Class Worksheet
        Implements IDisposable

        Friend Sub New(sheet As IXLWorksheet)
            Cells = New CellCollection(sheet)
            PageSetup = New PageSetup(sheet)
        End Sub

        Public ReadOnly Property Cells As CellCollection
        Public ReadOnly Property PageSetup As PageSetup

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class PageSetup
        Private ReadOnly Sheet As IXLWorksheet

        Friend Sub New(sheet As IXLWorksheet)
            Me.Sheet = sheet
        End Sub

        ''' <summary>In centimetres (ClosedXML keeps inches).</summary>
        Public Property TopMargin As Double
            Get
                Return Sheet.PageSetup.Margins.Top * 2.54
            End Get
            Set(value As Double)
                Sheet.PageSetup.Margins.Top = value / 2.54
            End Set
        End Property
    End Class

    Public Class CellCollection
        Private ReadOnly Sheet As IXLWorksheet

        Friend Sub New(sheet As IXLWorksheet)
            Me.Sheet = sheet
        End Sub

        Default Public ReadOnly Property Item(row As Integer, column As Integer) As Cell
            Get
                Return New Cell(Sheet.Cell(row + 1, column + 1))
            End Get
        End Property

        Default Public ReadOnly Property Item(cellName As String) As Cell
            Get
                Return New Cell(Sheet.Cell(cellName))
            End Get
        End Property

        ''' <summary>Width in characters, for columns with no width of their own.</summary>
        Public Property StandardWidth As Double
            Get
                Return Sheet.ColumnWidth
            End Get
            Set(value As Double)
                Sheet.ColumnWidth = value
            End Set
        End Property

        Public Sub SetColumnWidth(column As Integer, width As Double)
            Sheet.Column(column + 1).Width = width
        End Sub

        ''' <summary>Shows a hidden row and sets its height in points.</summary>
        Public Sub UnhideRow(row As Integer, height As Double)
            Dim r = Sheet.Row(row + 1)
            r.Unhide()
            r.Height = height
        End Sub
    End Class

    Public Class Cell
        Private ReadOnly Target As IXLCell

        Friend Sub New(target As IXLCell)
            Me.Target = target
        End Sub

        ''' <summary>Nothing, Double, String, Boolean or DateTime.</summary>
        Public Property Value As Object
            Get
                Dim v = Target.Value
                Select Case v.Type
                    Case XLDataType.Blank : Return Nothing
                    Case XLDataType.Boolean : Return v.GetBoolean()
                    Case XLDataType.Number : Return v.GetNumber()
                    Case XLDataType.DateTime : Return v.GetDateTime()
                    Case Else : Return v.ToString()
                End Select
            End Get
            Set(value As Object)
                Target.Value = If(value Is Nothing OrElse TypeOf value Is DBNull, Blank.Value, XLCellValue.FromObject(value))
            End Set
        End Property

        ''' <summary>Applies the parts of style that were set.</summary>
        Public Sub SetStyle(style As Style)
            Dim s = Target.Style
            Select Case style.HorizontalAlignment
                Case TextAlignmentType.Center : s.Alignment.Horizontal = XLAlignmentHorizontalValues.Center
                Case TextAlignmentType.Left : s.Alignment.Horizontal = XLAlignmentHorizontalValues.Left
                Case TextAlignmentType.Right : s.Alignment.Horizontal = XLAlignmentHorizontalValues.Right
            End Select
            If style.Custom IsNot Nothing Then s.NumberFormat.Format = style.Custom
            If style.Pattern = BackgroundType.Solid Then s.Fill.BackgroundColor = XLColor.FromColor(style.ForegroundColor)
            If Not style.Font.Color.IsEmpty Then s.Font.FontColor = XLColor.FromColor(style.Font.Color)
            If style.Font.IsBold Then s.Font.Bold = True
            Dim bottom = style.Borders(BorderType.BottomBorder)
            If bottom.LineStyle = CellBorderType.Thin Then
                s.Border.BottomBorder = XLBorderStyleValues.Thin
                If Not bottom.Color.IsEmpty Then s.Border.BottomBorderColor = XLColor.FromColor(bottom.Color)
            End If
        End Sub
    End Class

    Public Class Style
        Public Property HorizontalAlignment As TextAlignmentType
        ''' <summary>Custom number format, e.g. "dd/MM/yyyy".</summary>
        Public Property Custom As String
        ''' <summary>Fill colour when Pattern is Solid.</summary>
        Public Property ForegroundColor As Drawing.Color
        Public Property Pattern As BackgroundType
        Public ReadOnly Property Font As New StyleFont
        Public ReadOnly Property Borders As New BorderCollection
    End Class

    Public Class StyleFont
        Public Property Color As Drawing.Color
        Public Property IsBold As Boolean
    End Class

    Public Class BorderCollection
        Private ReadOnly Items As New Dictionary(Of BorderType, Border)

        Default Public ReadOnly Property Item(type As BorderType) As Border
            Get
                If Not Items.ContainsKey(type) Then Items(type) = New Border
                Return Items(type)
            End Get
        End Property
    End Class

    Public Class Border
        Public Property LineStyle As CellBorderType
        Public Property Color As Drawing.Color
    End Class

End Namespace
