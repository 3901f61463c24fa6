' Fills an Excel template with the client shown on this form and prints its first page to the
' "PDFCreator" printer. The base client fields are always written. Each of the three revision
' blocks is written only when its revision combo box has text. Excel is started, used and shut
' down within the one click handler, and the template is closed without saving.
Imports System.IO
Imports Microsoft.Office.Interop

Partial Public Class frmDetalhaCliente

    Private Sub btnExportarPDF_Click(sender As Object, e As EventArgs) Handles btnExportarPDF.Click
        ' A new Excel instance is started on every click, and the Quit call at the end of this
        ' handler shuts it down.
        Dim okExcel As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.Application()
        ' The template must sit in the application's startup folder, and its cells are addressed
        ' by defined names.
        Dim arquivo As Microsoft.Office.Interop.Excel.Workbook = okExcel.Workbooks.Open(Application.StartupPath & "\modeloCliente.xlsx")
        Dim valor As Microsoft.Office.Interop.Excel.Worksheet = arquivo.Sheets("Plan1")

        ' Each Range name must exist in the template, because the form text is written into the
        ' cell that carries that name.
        valor.Range("razao").Value = txtRazaoSocial.Text
        valor.Range("cnpj").Value = txtCnpjCpf.Text
        valor.Range("classificacao").Value = cbxClassificacao.Text
        valor.Range("parceiro").Value = cbxParceiro.Text
        valor.Range("cep").Value = txtCEP.Text
        valor.Range("estado").Value = txtEstado.Text
        valor.Range("cidade").Value = txtCidade.Text
        valor.Range("bairro").Value = txtBairro.Text
        valor.Range("email").Value = txtEmail.Text
        valor.Range("telefone").Value = txtTelefone.Text
        valor.Range("rua").Value = txtRua.Text


        ' A revision block is skipped when its combo box is empty. For example, if cbxRevisao2 is
        ' blank, the cells revisao2 through telefone2 keep whatever the template already holds.
        If cbxRevisao1.Text <> "" Then
            valor.Range("revisao1").Value = cbxRevisao1.Text
            valor.Range("razao1").Value = txtRazaoSocial1.Text
            valor.Range("cnpj1").Value = txtCnpj1.Text
            valor.Range("classificacao1").Value = txtClassificacao1.Text
            valor.Range("parceiro1").Value = txtParceiro1.Text
            valor.Range("zipcode1").Value = txtCEP1.Text
            valor.Range("estado1").Value = txtEstado1.Text
            valor.Range("cidade1").Value = txtCidade1.Text
            valor.Range("bairro1").Value = txtBairro1.Text
            valor.Range("data1").Value = txtData1.Text

            valor.Range("email1").Value = txtEmail1.Text
            valor.Range("telefone1").Value = txtTelefone1.Text
        End If
        If cbxRevisao2.Text <> "" Then
            valor.Range("revisao2").Value = cbxRevisao2.Text
            valor.Range("razao2").Value = txtRazaoSocial2.Text
            valor.Range("cnpj2").Value = txtCnpj2.Text
            valor.Range("classificacao2").Value = txtClassificacao2.Text
            valor.Range("parceiro2").Value = txtParceiro2.Text
            valor.Range("zipcode2").Value = txtCEP2.Text
            valor.Range("estado2").Value = txtEstado2.Text
            valor.Range("cidade2").Value = txtCidade2.Text
            valor.Range("bairro2").Value = txtBairro2.Text
            valor.Range("data2").Value = txtData2.Text


            valor.Range("email2").Value = txtEmail2.Text
            valor.Range("telefone2").Value = txtTelefone2.Text
        End If
        If cbxRevisao3.Text <> "" Then
            valor.Range("revisao3").Value = cbxRevisao3.Text
            valor.Range("razao3").Value = txtRazaoSocial3.Text
            valor.Range("cnpj3").Value = txtCnpj3.Text
            valor.Range("classificacao3").Value = txtClassificacao3.Text
            valor.Range("parceiro3").Value = txtParceiro3.Text
            valor.Range("zipcode3").Value = txtCEP3.Text
            valor.Range("estado3").Value = txtEstado3.Text
            valor.Range("cidade3").Value = txtCidade3.Text
            valor.Range("bairro3").Value = txtBairro3.Text
            valor.Range("data3").Value = txtData3.Text

            valor.Range("email3").Value = txtEmail3.Text
            valor.Range("telefone3").Value = txtTelefone3.Text
        End If

        Dim pathTemporario As String = Path.GetTempPath()
        Try
            ' This prints pages 1 to 1 as a single collated copy on the printer named
            ' "PDFCreator".
            valor.PrintOutEx(1, 1, 1, , "PDFCreator", , True)
        Catch ex As Exception
            ' Any printing error shows this message and is then swallowed, so the workbook is
            ' still closed and Excel still quits below.
            MsgBox("Erro ao gerar pdf." & vbNewLine & vbNewLine & "O sistema gera um único arquivo por vez. Verifique se já existe outro arquivo gerado pelo sistema aberto.", MsgBoxStyle.Critical, "Erro ao gerar arquivo")
        End Try

        ' Closing without saving leaves the template unchanged for the next export.
        arquivo.Close(SaveChanges:=False)
        okExcel.Quit()

        ' Clearing the references drops this handler's hold on the Excel objects once Excel has
        ' quit.
        arquivo = Nothing
        valor = Nothing
        okExcel = Nothing
    End Sub

End Class
