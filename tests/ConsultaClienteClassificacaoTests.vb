Imports ClosedXML.Excel
Imports SIM_Galrovio

''' <summary>Consulta/Atualiza Classificações: the client query by classification, and its Excel export.</summary>
Public Class ConsultaClienteClassificacaoTests
    ''' <summary>
    ''' Inserts an active classification and returns the id that RETURNING yields; the query test
    ''' selects the combo item by this id.
    ''' </summary>
    Private Shared Function NovaClassificacao(nome As String) As Integer
        Return CInt(Sql("INSERT INTO classification (name, active) VALUES (@p0, TRUE) RETURNING id", nome))
    End Function

    ''' <summary>
    ''' Adds a client under the given classification, plus one invoice dated five days ago. The
    ''' invoice is tied to the client only through its inscription.
    ''' </summary>
    Private Shared Sub NovoClienteComNota(cnpj As String, nome As String, classificacao As Integer)
        Sql("INSERT INTO client (inscription, corporatename, classification_id) VALUES (@p0, @p1, @p2)", cnpj, nome, classificacao)
        Sql("INSERT INTO invoice (clientinscriptiononclient, date) VALUES (@p0, @p1)", cnpj, Today.AddDays(-5))
    End Sub

    <Fact>
    Public Sub ConsultaListaOsClientesDaClassificacaoENadaParaUmCnpjSemCadastro()
        ' The Guid suffix gives each run a distinct classification name, even when rows from
        ' earlier runs are still in the database.
        Dim classificacao = NovaClassificacao("Teste Consulta " & Guid.NewGuid.ToString("N"))
        NovoClienteComNota("11222333000181", "Loja Classificada Ltda", classificacao)
        Using frm As New frmConsultaClienteClassificacao, msgs As New Mensagens
            frm.Show()
            ' Single throws unless exactly one combo item carries the new id, so the form must
            ' already list the new classification once it is shown.
            frm.cbxClassificacao.SelectedItem = frm.cbxClassificacao.Items.Cast(Of MeuItemData).Single(Function(i) i.Valor = classificacao)
            frm.btnConsultar.PerformClick()
            Assert.Equal(1, frm.dtgDados.RowCount)
            Assert.Equal("11222333000181", frm.dtgDados.Item(frm.cCpfCnpj.Index, 0).Value)
            Assert.Equal("Loja Classificada Ltda", frm.dtgDados.Item(frm.cNome.Index, 0).Value)

            ' The classification stays selected. An inscription that no client row has must leave
            ' the grid empty.
            frm.txtCnpj.Text = "99888777000166"
            frm.btnConsultar.PerformClick()
            Assert.Equal(0, frm.dtgDados.RowCount)
        End Using
    End Sub

    <Fact>
    Public Sub ExportarExcelGravaAPlanilhaComOsValoresDaGrade()
        ' The path is fixed. Deleting it first means the later OpenRead can only succeed on a file
        ' written by this click; File.Delete does not throw when the file is absent.
        Dim arquivo = IO.Path.Combine(IO.Path.GetTempPath(), "ExportacaoSIM.xls")
        IO.File.Delete(arquivo)
        Using frm As New frmConsultaClienteClassificacao, msgs As New Mensagens
            frm.Show()
            ' Rows are put straight into the grid, with no query behind them. The leading zeros in
            ' the first value check that the export writes it as text.
            frm.dtgDados.Rows.Add("0012345678901", "Cliente Exportado")
            frm.dtgDados.Rows.Add("55666777000199", "Outro Cliente")
            frm.btnExportarExcel.PerformClick()
        End Using
        ' The file is read after the form's Using block has disposed the form, so the export must
        ' already be written by then.
        Using arquivoLido = IO.File.OpenRead(arquivo), livro As New XLWorkbook(arquivoLido)
            Dim planilha = livro.Worksheet(1)
            ' Row 1 holds the header, so the grid's first row lands on row 2.
            Assert.Equal("Cpf/Cnpj", planilha.Cell(1, 1).GetString())
            Assert.Equal("0012345678901", planilha.Cell(2, 1).GetString())
            Assert.Equal("Cliente Exportado", planilha.Cell(2, 2).GetString())
            Assert.Equal("Outro Cliente", planilha.Cell(3, 2).GetString())
        End Using
    End Sub
End Class
