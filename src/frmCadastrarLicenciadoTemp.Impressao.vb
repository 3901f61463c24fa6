' Fills an Excel template with the licensee data shown on this form, exports it to a PDF and opens
' that PDF in a viewer. impressaoPDF starts its own Excel instance and opens the template. It then
' copies each control's Text into a named cell or marks a fixed cell. Next it exports the sheet to
' one fixed file in the temp folder, tries several ways to open it, and finally closes the
' workbook without saving and quits Excel. The print button is the only caller shown.
Imports System.IO
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class frmCadastrarLicenciadoTemp
    Inherits System.Windows.Forms.Form

    Sub impressaoPDF()
        Dim xlApp As New Excel.Application()
        Dim xlWorkBook As Excel.Workbook
        Dim xlWorkSheet As Excel.Worksheet


        ' The template is read from the executable's folder. Opening it and filling it happen
        ' outside any Try, so a missing file or named range throws out of the method before Close
        ' and Quit are reached.
        xlWorkBook = xlApp.Workbooks.Open(Application.StartupPath & "\modeloLicenciadosEmAprovacao.xlsx")
        xlWorkSheet = xlWorkBook.Sheets("Plan1")

        'CABECALHO
        xlWorkSheet.Range("cnpjLicenciado").Value = txtCnpj.Text
        ' Values are copied as the controls' raw Text, with no parsing or validation here; an
        ' empty box writes an empty string.
        xlWorkSheet.Range("nomeLicenciado").Value = txtNome.Text
        xlWorkSheet.Range("contratoLicenciado").Value = txtNumContrato.Text
        xlWorkSheet.Range("contratoValidadeLicenciado").Value = txtValidadeContrato.Text
        xlWorkSheet.Range("perroyaltiesLicenciado").Value = txtRoyalties.Text
        xlWorkSheet.Range("responsavelLicenciado").Value = txtResponsavel.Text
        xlWorkSheet.Range("emailLicenciado").Value = txtEmail.Text
        xlWorkSheet.Range("masterLicenciado").Value = cbxMaster.Text
        xlWorkSheet.Range("tipoProdutoLicenciado").Value = txtTipoProduto.Text
        xlWorkSheet.Range("prazoPgtoLinceciado").Value = txtPrazoPagamento.Text
        xlWorkSheet.Range("diaFechamentoLicenciado").Value = txtDiaFechamento.Text
        xlWorkSheet.Range("diaDevolucaoLicenciado").Value = txtDiasDevolucao.Text
        xlWorkSheet.Range("diaTrocaLicenciado").Value = txtDiasTroca.Text
        xlWorkSheet.Range("diaCancelamentoLicenciado").Value = txtDiasCancelamento.Text
        xlWorkSheet.Range("verbaPublicidadeLicenciado").Value = txtVerbaPublicidade.Text
        xlWorkSheet.Range("grupoLicenciado").Value = cbxGrupo.Text

        ' Tax flags use fixed cells in row 17 rather than named ranges. Unchecked boxes write an
        ' empty string, so any mark in the template is cleared rather than kept.
        If chkIPI.Checked Then
            xlWorkSheet.Range("b17").Value = "X"
        Else
            xlWorkSheet.Range("b17").Value = ""
        End If

        If chkST.Checked Then
            xlWorkSheet.Range("h17").Value = "X"
        Else
            xlWorkSheet.Range("h17").Value = ""
        End If

        If chkICMS.Checked Then
            xlWorkSheet.Range("t17").Value = "X"
        Else
            xlWorkSheet.Range("t17").Value = ""
        End If

        If chkPis.Checked Then
            xlWorkSheet.Range("x17").Value = "X"
        Else
            xlWorkSheet.Range("x17").Value = ""
        End If

        If chkCofins.Checked Then
            xlWorkSheet.Range("ab17").Value = "X"
        Else
            xlWorkSheet.Range("ab17").Value = ""
        End If

        xlWorkSheet.Range("observacaoLicenciado").Value = txtObservacao.Text
        xlWorkSheet.Range("taxaadesaoLicenciado").Value = txtTaxaAdesao.Text
        xlWorkSheet.Range("exclusividadeProdutosLicenciado").Value = txtExclusividadeProduto.Text
        xlWorkSheet.Range("verbaAtletaLicenciado").Value = txtVerbaAtleta.Text
        xlWorkSheet.Range("verbaPirataLicenciado").Value = txtVerbaPirataria.Text
        xlWorkSheet.Range("percentualRoyaltiesLicenciado").Value = txtMercadoRoyalties.Text
        xlWorkSheet.Range("mercadoProdutosLicenciado").Value = txtMercado.Text
        xlWorkSheet.Range("dadosCorrespondenciaLicenciado").Value = txtDadosCorrespondencia.Text
        xlWorkSheet.Range("informacoesComplementaresLicenciado").Value = txtInfoComplementar.Text

        Dim Caminho As String = System.IO.Path.GetTempPath()
        ' You can change that file path as you needed.
        Dim pdfPath As String = String.Concat(Caminho, "LicenciadoEmAprovacao.pdf")
        Dim xlFixedFormatTypePDF As Excel.XlFixedFormatType = Excel.XlFixedFormatType.xlTypePDF
        Dim xlFixedFormatQuality As Excel.XlFixedFormatQuality = Excel.XlFixedFormatQuality.xlQualityStandard
        ' Excel is told not to open the PDF because the code below opens it itself. Ignoring print
        ' areas makes the export ignore any print area set in the template.
        Dim openafterpublish As Boolean = False
        Dim includedocproperties As Boolean = True
        Dim ignoreprintareas As Boolean = True
        ' Type.Missing leaves the page range unset, so every page is exported.
        Dim fromPageNumber As Object = Type.Missing
        Dim toPageNumber As Object = Type.Missing
        ' Save the worksheet as a PDF file.
        Try
            xlWorkSheet.ExportAsFixedFormat(xlFixedFormatTypePDF, pdfPath, xlFixedFormatQuality, includedocproperties,
                                            ignoreprintareas, fromPageNumber, toPageNumber, openafterpublish)
            Try
                ' Viewers are tried in order: acrobat, then AcroRd32, then the bare path, which
                ' lets the shell use whatever program is associated with .pdf. The message appears
                ' only if all three throw.
                Process.Start("acrobat", pdfPath)
            Catch ex As Exception
                Try
                    Process.Start("AcroRd32", pdfPath)
                Catch ex2 As Exception
                    Try
                        Process.Start(pdfPath)
                    Catch ex3 As Exception
                        MsgBox("Por favor verifique se o Acrobat Reader está instalado!")
                    End Try
                End Try
            End Try
        Catch ex As Exception
            MsgBox("Erro ao gerar pdf." & vbCrLf & vbCrLf & "O sistema gera um único arquivo temporário por vez. " &
                   "Verifique se já não existe outro arquivo em aberto.", MsgBoxStyle.Critical, "Erro ao gerar arquivo")
        End Try
        ' Closing with False discards the filled values, so the template file on disk stays blank
        ' for the next run. Quit ends the Excel instance started above.
        xlWorkBook.Close(False)
        xlApp.Quit()
        xlWorkBook = Nothing
        xlWorkSheet = Nothing
        xlApp = Nothing
    End Sub

    Private Sub btnInformarJuridico_Click(sender As Object, e As EventArgs) Handles btnInformarJuridico.Click
        gerarPendenciaAvaliarLicenciado()
    End Sub

    Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click
        ' Runs on the UI thread, so the form stays unresponsive until Excel finishes and a viewer
        ' has been launched.
        impressaoPDF()
    End Sub

    Private Sub chkCofins_CheckedChanged(sender As Object, e As EventArgs) Handles chkCofins.CheckedChanged

    End Sub
End Class
