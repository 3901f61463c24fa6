Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' The printed closing (Imprimir Prévia of frmFechamentoLicenciado, Gerar Relatório of
''' frmFechamentoRelatorio): a spreadsheet in the temp folder with a title line and the given
''' grids one below the other (visible text and number columns, with their headers), then opened.
''' </summary>
Friend Module RelatorioFechamento

    Friend Sub gerarPlanilha(nomeArquivo As String, titulo As String, ParamArray grades() As DataGridView)
        Dim appExcel As New Excel.Application
        Dim livro = appExcel.Workbooks.Add()
        Dim planilha As Excel.Worksheet = livro.Sheets(1)
        planilha.Cells(1, 1) = titulo
        Dim linha As Integer = 3
        For Each grade In grades
            Dim coluna As Integer = 1
            For Each col As DataGridViewColumn In grade.Columns
                If col.Visible AndAlso Not TypeOf col Is DataGridViewImageColumn Then
                    planilha.Cells(linha, coluna) = col.HeaderText
                    For i = 0 To grade.RowCount - 1
                        planilha.Cells(linha + 1 + i, coluna) = grade(col.Index, i).Value
                    Next
                    coluna += 1
                End If
            Next
            linha += grade.RowCount + 3
        Next
        Dim arquivo As String = IO.Path.Combine(IO.Path.GetTempPath(), nomeArquivo & ".xlsx")
        livro.SaveAs(arquivo)
        livro.Close()
        appExcel.Quit()
        Try
            Process.Start(arquivo)
        Catch ex As Exception
            MsgBox("Relatório gravado em " & arquivo & "." & vbCrLf & vbCrLf & "Não foi possível abri-lo: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Module
