' Stand-in for Microsoft Office Word's COM interop (Microsoft.Office.Interop.Word), with only the
' members the program calls: a new document whose whole text is set through Content.Text and
' saved as a real .docx written with DocumentFormat.OpenXml.
Imports DocumentFormat.OpenXml.Packaging
Imports W = DocumentFormat.OpenXml.Wordprocessing

Namespace Microsoft.Office.Interop.Word

    Public Class Application
        Public ReadOnly Property Documents As New Documents

        ' Nothing runs outside this process, so there is nothing to stop.
        Public Sub Quit()
        End Sub
    End Class

    Public Class Documents
        Public Function Add() As Document
            Return New Document
        End Function
    End Class

    Public Class Document
        Public ReadOnly Property Content As New Range

        ''' <summary>Writes the text as a .docx, one paragraph per line (CR LF, CR or LF).</summary>
        Public Sub SaveAs(FileName As Object)
            Dim file = CStr(FileName).Replace("\"c, IO.Path.DirectorySeparatorChar)  ' Windows paths on Mono
            Using doc = WordprocessingDocument.Create(file, DocumentFormat.OpenXml.WordprocessingDocumentType.Document)
                Dim body As New W.Body
                For Each line In Content.Text.Split({vbCrLf, vbCr, vbLf}, StringSplitOptions.None)
                    body.AppendChild(New W.Paragraph(New W.Run(New W.Text(line) With {
                        .Space = DocumentFormat.OpenXml.SpaceProcessingModeValues.Preserve})))
                Next
                doc.AddMainDocumentPart().Document = New W.Document(body)
            End Using
        End Sub

        ' The text lives in memory only; SaveAs has already written the file.
        Public Sub Close()
        End Sub
    End Class

    Public Class Range
        Public Property Text As String = ""
    End Class

End Namespace
