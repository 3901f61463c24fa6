Imports System.Configuration
Imports System.Net
Imports ClosedXML.Excel
Imports FirebirdSql.Data.FirebirdClient
Imports SIM_Galrovio

''' <summary>
''' Produtos: the product list and editor (save, pasted EANs, spreadsheet, photos on the FTP
''' server), the categories, the Millennium export and grade import (the Millennium stand-in
''' database of App.config MILLENIUM) and the FAP screens, each opened through its frmMenu item.
''' </summary>
Public Class ProdutosTests
    Private Shared Function Aberta(Of T As Form)() As T
        ' Last takes the most recently opened form of the type when several instances are open.
        Return Application.OpenForms.OfType(Of T).Last()
    End Function

    Private Shared Function Linha(dtg As DataGridView, coluna As Integer, valor As String) As Integer
        ' Concatenating with "" turns an empty cell's Nothing into "". Single throws unless
        ' exactly one row holds the value in that column.
        Return dtg.Rows.Cast(Of DataGridViewRow).Single(Function(r) (r.Cells(coluna).Value & "") = valor).Index
    End Function

    Private Shared Function Unico(prefixo As String) As String
        ' Eight upper-case hex digits of a new GUID make each name and reference unique to its
        ' test.
        Return prefixo & Guid.NewGuid.ToString("N").Substring(0, 8).ToUpper()
    End Function

    Private Shared Function Numero(digitos As Integer) As String
        ' Seeded from a GUID's hash, so instances created at the same instant still give different
        ' sequences.
        Dim sorteio As New Random(Guid.NewGuid.GetHashCode)
        ' Each digit is 1 to 9, so a 14-digit CNPJ or 13-digit EAN never starts with a zero.
        Return String.Concat(Enumerable.Range(0, digitos).Select(Function(i) sorteio.Next(1, 10)))
    End Function

    ''' <summary>A licensee with a category, a colour and two sizes allowed to it.</summary>
    Private Class Catalogo
        ''' <summary>
        ''' The ids of the rows NovoCatalogo creates.
        ''' </summary>
        Friend Licenciado, Categoria, Cor, Tamanho1, Tamanho2 As Integer
        ''' <summary>
        ''' The names of those rows, which the screens show and match on.
        ''' </summary>
        Friend NomeLicenciado, Cnpj, NomeCategoria, NomeCor, NomeTamanho1, NomeTamanho2 As String
    End Class

    Private Shared Function NovoCatalogo() As Catalogo
        Dim c As New Catalogo With {.NomeLicenciado = Unico("Licenciado Produtos "), .Cnpj = Numero(14), .NomeCategoria = Unico("CATEGORIA "),
                                    .NomeCor = Unico("AZUL "), .NomeTamanho1 = Unico("P"), .NomeTamanho2 = Unico("G")}
        ' The CNPJ is what the Millennium export test gives to the supplier row.
        c.Licenciado = CInt(Sql("INSERT INTO licensed (name, cnpj) VALUES (@p0, @p1) RETURNING id", c.NomeLicenciado, c.Cnpj))
        c.Categoria = CInt(Sql("INSERT INTO category (name, active) VALUES (@p0, TRUE) RETURNING id", c.NomeCategoria))
        ' The entity_* link tables use the licensee's id as their id column, tying the category,
        ' colour and sizes to this licensee.
        Sql("INSERT INTO entity_category (id, categories_id) VALUES (@p0, @p1)", c.Licenciado, c.Categoria)
        ' The colour code is '01', which NovaLinha writes after the name as "name-01".
        c.Cor = CInt(Sql("INSERT INTO color (sim_corgalrovio, code, description) VALUES (@p0, '01', @p0) RETURNING id", c.NomeCor))
        Sql("INSERT INTO entity_color (id, colors_id) VALUES (@p0, @p1)", c.Licenciado, c.Cor)
        ' The two sizes get orders '1' and '2'.
        c.Tamanho1 = CInt(Sql("INSERT INTO size (name, ordem) VALUES (@p0, '1') RETURNING id", c.NomeTamanho1))
        c.Tamanho2 = CInt(Sql("INSERT INTO size (name, ordem) VALUES (@p0, '2') RETURNING id", c.NomeTamanho2))
        Sql("INSERT INTO entity_size (id, size_id) VALUES (@p0, @p1), (@p0, @p2)", c.Licenciado, c.Tamanho1, c.Tamanho2)
        Return c
    End Function

    Private Shared Sub NovoProduto(c As Catalogo, referencia As String, tamanho As Integer, ean As String)
        ' One product row per size. It is validated and registered now, with description CAMISETA.
        Sql("INSERT INTO product (licensed_id, reference, description, category_id, color_id, size_id, ean, registrationdate, validated) VALUES (@p0, @p1, 'CAMISETA', @p2, @p3, @p4, @p5, now(), TRUE)",
            c.Licenciado, referencia, c.Categoria, c.Cor, tamanho, ean)
    End Sub

    Private Shared Function ListaDoLicenciado(c As Catalogo) As frmProdutos
        Dim lista = AbrirPeloMenu(Of frmProdutos)(Function(m) m.ProdutosToolStripMenuItem1)
        ' Selects the licensee's MeuItemData by its Valor.
        lista.cbxLicenciado.SelectedItem = lista.cbxLicenciado.Items.Cast(Of MeuItemData).Single(Function(i) CInt(i.Valor) = c.Licenciado)
        Return lista
    End Function

    Private Shared Function NovoPelaLista(c As Catalogo) As frmCadastrarProduto
        ' The new button opens a product editor, and Aberta returns the one just shown.
        ListaDoLicenciado(c).btnNovo.PerformClick()
        Return Aberta(Of frmCadastrarProduto)()
    End Function

    Private Shared Function EditarPelaLista(c As Catalogo, referencia As String) As frmCadastrarProduto
        Dim lista = ListaDoLicenciado(c)
        ' Consultar fills the grid. The row with the reference becomes current, and Editar opens
        ' that product.
        lista.btnConsultar.PerformClick()
        lista.dtgDados.CurrentCell = lista.dtgDados("referencia", Linha(lista.dtgDados, lista.dtgDados.Columns("referencia").Index, referencia))
        lista.btnEditar.PerformClick()
        Return Aberta(Of frmCadastrarProduto)()
    End Function

    Private Shared Sub NovaLinha(frm As frmCadastrarProduto, c As Catalogo, tamanho As String, Optional ean As String = Nothing)
        Dim i = frm.dtgGrade.Rows.Add()
        ' The colour cell takes the "name-code" text, with code 01 from NovoCatalogo.
        frm.dtgGrade("cor", i).Value = c.NomeCor & "-01"
        frm.dtgGrade("tamanho", i).Value = tamanho
        frm.dtgGrade("ean", i).Value = ean
    End Sub

    Private Shared Function Fb(comando As String, ParamArray valores() As Object) As Object
        ' Each call builds a new connection from the MILLENIUM connection string and passes it to
        ' SqlFb.
        Return SqlFb(New FbConnection(ConfigurationManager.ConnectionStrings("MILLENIUM").ConnectionString), comando, valores)
    End Function

    Private Shared Function CodigoFb() As Integer
        ' Random codes from 1 to 899999999, so rows from different tests rarely clash in the
        ' Firebird tables.
        Return New Random(Guid.NewGuid.GetHashCode).Next(1, 900000000)
    End Function

    ''' <summary>A grade of the Millennium stand-in holding the given sizes.</summary>
    Private Shared Function NovaGradeMillennium(ParamArray tamanhos() As String) As Integer
        Dim grade = CodigoFb()
        ' The same code fills GRADE and COD_GRADE. The description is the sizes joined with
        ' commas.
        Fb("INSERT INTO GRADES (GRADE, COD_GRADE, DESCRICAO) VALUES (@p0, @p1, @p2)", grade, grade, String.Join(",", tamanhos))
        For Each tamanho In tamanhos
            ' Each size becomes a TAMANHOS row of the grade, under its own random code.
            Fb("INSERT INTO TAMANHOS (CTAMANHO, TAMANHO, DESC_TAMANHO, GRADE) VALUES (@p0, @p1, @p2, @p3)", CodigoFb(), tamanho, tamanho, grade)
        Next
        Return grade
    End Function

    <Fact>
    Public Sub ProdutoNovoSalvaEAbreDaListaDeProdutos()
        Dim c = NovoCatalogo()
        Dim referencia = Unico("REF")
        Dim ean = Numero(13)
        ' The editor's messages are collected in Respostas and checked through r.Textos.
        Using r As New Respostas
            Dim novo = NovoPelaLista(c)
            novo.txtReferencia.Text = referencia
            novo.txtDescricao.Text = "CAMISETA POLO"
            novo.cbxCategoria.Text = c.NomeCategoria
            NovaLinha(novo, c, c.NomeTamanho1, ean)
            novo.btnSalvar.PerformClick()
            Assert.Contains("Produto salvo com sucesso.", r.Textos)
            ' The editor is closed so that the one reopened from the list is a new instance that
            ' reads the saved product.
            novo.Close()

            Dim editor = EditarPelaLista(c, referencia)
            Assert.Equal("CAMISETA POLO", editor.txtDescricao.Text)
            Assert.Equal(c.NomeCategoria, editor.cbxCategoria.Text)
            Assert.Equal(c.NomeTamanho1, editor.dtgGrade("tamanho", 0).Value)
            Assert.Equal(ean, editor.dtgGrade("ean", 0).Value)
            editor.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ImportarEansPoeOsEansColadosNasLinhasDaGrade()
        Dim c = NovoCatalogo()
        Using r As New Respostas
            Dim novo = NovoPelaLista(c)
            NovaLinha(novo, c, c.NomeTamanho1)
            NovaLinha(novo, c, c.NomeTamanho2)
            ' The paste works on the grade tab, starting from its current cell, which is row 0 of
            ' the EAN column.
            novo.TabControl1.SelectedTab = novo.TabPage1
            novo.dtgGrade.CurrentCell = novo.dtgGrade("ean", 0)
            ' Two EANs on separate lines with a trailing line break. They fill rows 0 and 1 in
            ' order.
            Clipboard.SetText("7890000000011" & vbCrLf & "7890000000028" & vbCrLf)
            novo.btnColarEan.PerformClick()
            Assert.Equal("7890000000011", novo.dtgGrade("ean", 0).Value)
            Assert.Equal("7890000000028", novo.dtgGrade("ean", 1).Value)
            novo.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ExportarGravaProdutosXlsxComAsLinhasDaGrade()
        Dim c = NovoCatalogo()
        Dim referencia = Unico("REF")
        Dim ean = Numero(13)
        NovoProduto(c, referencia, c.Tamanho2, ean)
        ' Makes sure the Desktop folder exists, because the export writes Produtos.xlsx there.
        ' CreateDirectory does nothing when the folder is already there.
        IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        Dim arquivo = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), "Produtos.xlsx")
        IO.File.Delete(arquivo)
        Using r As New Respostas
            Dim editor = EditarPelaLista(c, referencia)
            editor.TabControl1.SelectedTab = editor.TabPage1
            editor.btnExportar.PerformClick()
            editor.Close()
        End Using
        Using livro As New XLWorkbook(arquivo)
            Dim planilha = livro.Worksheet(1)
            Assert.Equal("Referência", planilha.Cell(1, 2).GetString())
            Assert.Equal(referencia, planilha.Cell(2, 2).GetString())
            ' In the exported sheet, column 2 holds the reference, column 16 the size and column
            ' 17 the EAN.
            Assert.Equal(c.NomeTamanho2, planilha.Cell(2, 16).GetString())
            Assert.Equal(ean, planilha.Cell(2, 17).GetString())
        End Using
    End Sub

    <Fact>
    Public Sub EnviarFtpGravaAsFotosDaReferenciaNoServidor()
        Dim c = NovoCatalogo()
        Dim referencia = Unico("REF")
        NovoProduto(c, referencia, c.Tamanho1, Numero(13))
        Dim foto As Byte()
        ' A blank 4×4 bitmap saved as JPEG gives a small, real image whose bytes can be compared
        ' after the upload.
        Using imagem As New Drawing.Bitmap(4, 4), ms As New IO.MemoryStream
            imagem.Save(ms, Drawing.Imaging.ImageFormat.Jpeg)
            foto = ms.ToArray()
        End Using
        ' The photo is stored for the licensee and reference as FRENTE.JPG.
        Sql("INSERT INTO produto_img_manual (licensed_id, referencia, nomearquivo, anexo, extensao) VALUES (@p0, @p1, 'FRENTE.JPG', @p2, 'JPG')", c.Licenciado, referencia, foto)
        Using r As New Respostas
            Dim editor = EditarPelaLista(c, referencia)
            ' The editor's Load hides Enviar FTP for every user; it is shown here to press it.
            editor.btnFTP.Visible = True
            editor.btnFTP.PerformClick()
            Assert.Contains("Imagens enviadas com sucesso.", r.Textos)
            editor.Close()
        End Using
        Dim cfg As New CfgFTP
        Using cliente As New WebClient With {.Credentials = New NetworkCredential(cfg.ftpLogin, cfg.ftpPass)}
            ' The image is expected at "/galrovio/", named with the reference and "-1.jpg". Its
            ' bytes must equal the stored ones.
            Assert.Equal(foto, cliente.DownloadData(cfg.ftp & "/galrovio/" & referencia & "-1.jpg"))
        End Using
        ' After the upload, the product's integradoftpomni flag must be true.
        Assert.True(CBool(Sql("SELECT integradoftpomni FROM product WHERE reference=@p0", referencia)))
    End Sub

    <Fact>
    Public Sub SalvarRecusaUmEanJaCadastradoEmOutraReferencia()
        Dim c = NovoCatalogo()
        Dim ean = Numero(13)
        Dim outra = Unico("REF")
        ' Another reference already holds the EAN that the new product's grade reuses below.
        NovoProduto(c, outra, c.Tamanho1, ean)
        Dim referencia = Unico("REF")
        Using r As New Respostas
            Dim novo = NovoPelaLista(c)
            novo.txtReferencia.Text = referencia
            novo.txtDescricao.Text = "BERMUDA"
            NovaLinha(novo, c, c.NomeTamanho2, ean)
            novo.btnSalvar.PerformClick()
            Assert.Contains("O EAN " & ean & " já está cadastrado na referência " & outra & ".", r.Textos)
            novo.Close()
        End Using
        ' The refused save leaves no row for the new reference.
        Assert.Equal(0L, CLng(Sql("SELECT COUNT(*) FROM product WHERE reference=@p0", referencia)))
    End Sub

    <Fact>
    Public Sub CategoriasListamESalvamUmaSubcategoriaComSeuLicenciado()
        Dim c = NovoCatalogo()
        Dim nome = Unico("SUBCATEGORIA ")
        ' A second licensee linked to the same category. The subcategory below must reach it too.
        Dim outro = CInt(Sql("INSERT INTO licensed (name) VALUES (@p0) RETURNING id", Unico("Licenciado Produtos ")))
        Sql("INSERT INTO entity_category (id, categories_id) VALUES (@p0, @p1)", outro, c.Categoria)
        Using r As New Respostas
            Dim lista = AbrirPeloMenu(Of frmSubcategorias)(Function(m) m.SubcategoriaToolStripMenuItem)
            Dim categoria = Linha(lista.dtgCategorias, lista.dtgCategorias.Columns("nome").Index, c.NomeCategoria)
            ' The category row lists its licensees' names in one text cell.
            Assert.Contains(c.NomeLicenciado, CStr(lista.dtgCategorias("licenciados", categoria).Value))
            lista.dtgCategorias.CurrentCell = lista.dtgCategorias("nome", categoria)
            Dim marcadosAposLimpar = -1
            ' The subcategory editor is driven by this action, registered before btnNovo opens it.
            r.Quando(Of frmCadastrarSubcategoria)(
                Sub(frm)
                    frm.txtName.Text = nome
                    frm.chkAtivo.Checked = True
                    frm.btnSelecionarTodos.PerformClick()
                    ' Limpar must untick every licensee, so the count read next is 0.
                    frm.btnLimpar.PerformClick()
                    marcadosAposLimpar = frm.chkLicenciados.CheckedItems.Count
                    ' Everything is ticked again before saving, so both licensees of the category
                    ' are linked.
                    frm.btnSelecionarTodos.PerformClick()
                    frm.btnSalvar.PerformClick()
                End Sub)
            lista.btnNovo.PerformClick()
            Assert.Contains("Subcategoria cadastrada com sucesso.", r.Textos)
            Assert.Equal(0, marcadosAposLimpar)
            Dim subcategoria = Linha(lista.dtgSubcategorias, lista.dtgSubcategorias.Columns("nome").Index, nome)
            Assert.Contains(c.NomeLicenciado, CStr(lista.dtgSubcategorias("licenciados", subcategoria).Value))
        End Using
        ' Both licensees must be linked to the new subcategory under this category.
        Assert.Equal(2L, CLng(Sql("SELECT COUNT(*) FROM subcategory s JOIN entity_subcategory e ON e.subcategories_id=s.id WHERE s.name=@p0 AND s.category_id=@p1 AND e.id IN (@p2, @p3)",
                                  nome, c.Categoria, c.Licenciado, outro)))
    End Sub

    <Fact>
    Public Sub ExportacaoLevaCoresTamanhosEGradeDoProdutoAoMillennium()
        Dim c = NovoCatalogo()
        ' A Millennium supplier carrying the licensee's CNPJ, under a random code.
        Fb("INSERT INTO FORNECEDORES (FORNECEDOR, CNPJ) VALUES (@p0, @p1)", CodigoFb(), c.Cnpj)
        Dim referencia = Unico("REF")
        Dim eans = {Numero(13), Numero(13)}
        ' The unit, department, collection and type rows fill the product's required references.
        Dim unidade = Sql("INSERT INTO measure_unit (name) VALUES ('UN') RETURNING id")
        Dim departamento = Sql("INSERT INTO department (name) VALUES (@p0) RETURNING id", Unico("DEPARTAMENTO "))
        Dim colecao = Sql("INSERT INTO collection (name) VALUES (@p0) RETURNING id", Unico("COLECAO "))
        Dim tipo = Sql("INSERT INTO type (name) VALUES (@p0) RETURNING id", Unico("TIPO "))
        ' No brand, as frmCadastrarProduto (which has no brand field) saves a product.
        For Each tamanho In {c.Tamanho1, c.Tamanho2}
            ' Two rows of one reference, one per size, each with its own EAN. galroviocode repeats
            ' the reference.
            Sql("INSERT INTO product (licensed_id, reference, description, galroviocode, ncm, category_id, color_id, size_id, ean, measureunit_id, department_id, collection_id, type_id, registrationdate) " &
                "VALUES (@p0, @p1, 'CAMISETA', @p1, '6109.10.00', @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, now())",
                c.Licenciado, referencia, c.Categoria, c.Cor, tamanho, eans(If(tamanho = c.Tamanho1, 0, 1)), unidade, departamento, colecao, tipo)
        Next
        Using r As New Respostas
            Dim frm = Exportacao()
            ' Licensee items here are plain "id-name" strings.
            frm.cbxLicenciado.SelectedItem = c.Licenciado & "-" & c.NomeLicenciado
            ' The product list is loaded by the combo's OnLeave, invoked directly as if focus had
            ' left it.
            Evento(frm.cbxLicenciado, "OnLeave", EventArgs.Empty)
            Assert.Equal(referencia, frm.dtgProdutos("REFERENCIA", 0).Value)
            ' Button1 runs the export. The checks below then read the Millennium database.
            frm.Button1.PerformClick()
            Assert.Contains("Rotina concluída com sucesso!", r.Textos)
        End Using
        Dim produto = Fb("SELECT PRODUTO FROM PRODUTOS WHERE REFERENCIA=@p0", referencia)
        Dim grade = Fb("SELECT GRADE FROM PRODUTOS WHERE PRODUTO=@p0", produto)
        ' The product's grade must hold both sizes, and each size must be linked to the product.
        Assert.Equal(2, CInt(Fb("SELECT COUNT(*) FROM TAMANHOS WHERE GRADE=@p0 AND TAMANHO IN (@p1, @p2)", grade, c.NomeTamanho1, c.NomeTamanho2)))
        Assert.Equal(2, CInt(Fb("SELECT COUNT(*) FROM TAM_PROD WHERE PRODUTO=@p0", produto)))
        Dim cor = Fb("SELECT COR FROM CORES WHERE DESCRICAO=@p0", c.NomeCor)
        Assert.Equal(1, CInt(Fb("SELECT COUNT(*) FROM COR_PROD WHERE PRODUTO=@p0 AND COR=@p1", produto, cor)))
        ' Both EANs must be barcodes of the product in its colour.
        Assert.Equal(2, CInt(Fb("SELECT COUNT(*) FROM CODIGO_BARRAS WHERE PRODUTO=@p0 AND COR=@p1 AND BARRA IN (@p2, @p3)", produto, cor, eans(0), eans(1))))
    End Sub

    ''' <summary>
    ''' The export screen through its menu item, as a new default instance: it lists the licensees when it
    ''' loads, and hosted again in a new tab its Load runs again under Mono and opens its connection twice.
    ''' </summary>
    Private Shared Function Exportacao() As frmExportacaoMillenium
        If Forms.frmExportacaoMillenium.Parent IsNot Nothing Then Forms.frmExportacaoMillenium.Close()
        Return AbrirPeloMenu(Of frmExportacaoMillenium)(Function(m) m.ExportaçãoMileniumToolStripMenuItem)
    End Function

    Private Shared Function ImportarGrades(c As Catalogo) As frmImportarGrade
        ' Uses a new export screen from the menu, with this licensee selected.
        Dim exportacao = ProdutosTests.Exportacao()
        exportacao.cbxLicenciado.SelectedItem = c.Licenciado & "-" & c.NomeLicenciado
        ' Importar Grades is hidden in the screen's Designer and nothing shows it; it is shown here to press it.
        exportacao.Button2.Visible = True
        exportacao.Button2.PerformClick()
        ' Button2 opens the import screen. Its Button1 lists the licensee's references with the
        ' grade found for each.
        Dim importacao = Aberta(Of frmImportarGrade)()
        importacao.Button1.PerformClick()
        Return importacao
    End Function

    <Fact>
    Public Sub ImportarGradesMostraEGuardaAGradeDoMillenniumDaReferencia()
        Dim c = NovoCatalogo()
        Dim grade = NovaGradeMillennium(c.NomeTamanho1, c.NomeTamanho2)
        Dim referencia = Unico("REF")
        NovoProduto(c, referencia, c.Tamanho1, Numero(13))
        NovoProduto(c, referencia, c.Tamanho2, Numero(13))
        Using r As New Respostas
            Dim importacao = ImportarGrades(c)
            ' The grade cell shows the code of the grade made above, which holds both of the
            ' reference's sizes.
            Assert.Equal(CStr(grade), importacao.dtgDados("grade", Linha(importacao.dtgDados, 0, referencia)).Value)
            ' Button2 stores the shown grades in tam_grade_temp.
            importacao.Button2.PerformClick()
            importacao.Close()
        End Using
        Assert.Equal(CStr(grade), Sql("SELECT grade FROM tam_grade_temp WHERE referencia=@p0", referencia))
    End Sub

    <Fact>
    Public Sub ReferenciaComUmTamanhoQueAGradeNaoTemFicaSemGrade()
        Dim c = NovoCatalogo()
        ' A grade with only the first size. A reference that also has the second size matches no
        ' grade.
        NovaGradeMillennium(c.NomeTamanho1)
        Dim referencia = Unico("REF")
        NovoProduto(c, referencia, c.Tamanho1, Numero(13))
        NovoProduto(c, referencia, c.Tamanho2, Numero(13))
        Using r As New Respostas
            Dim importacao = ImportarGrades(c)
            Assert.Equal("", importacao.dtgDados("grade", Linha(importacao.dtgDados, 0, referencia)).Value & "")
            importacao.Button2.PerformClick()
            importacao.Close()
        End Using
        ' A reference without a grade is not stored.
        Assert.Equal(0L, CLng(Sql("SELECT COUNT(*) FROM tam_grade_temp WHERE referencia=@p0", referencia)))
    End Sub

    <Fact>
    Public Sub InformacoesAdicionaisListamESalvamOsValoresDoLicenciado()
        Dim nome = Unico("Licenciado FAP ")
        Dim lic = CInt(Sql("INSERT INTO licensed (name) VALUES (@p0) RETURNING id", nome))
        ' The licensee's first additional field is TAMANHO, with the single value P.
        Sql("INSERT INTO fap_inf_complementar (licensed_id, inf_complementar_1) VALUES (@p0, 'TAMANHO')", lic)
        Sql("INSERT INTO fap_inf_complementar_valores (licensed_id, inf_complementar, valor) VALUES (@p0, 1, 'P')", lic)
        Using r As New Respostas
            Dim frm = AbrirPeloMenu(Of frmInformacaoAdicionalFAP)(Function(m) m.ConfiguraçãoDeInfAdicionaisToolStripMenuItem)
            Dim i = Linha(frm.dtgDados, frm.cLicenciado.Index, nome)
            Assert.Equal("TAMANHO", frm.dtgDados(frm.cInfAdicional1.Index, i).Value)
            ' The cell click loads the row into the edit fields before the values button is
            ' pressed.
            Evento(frm.dtgDados, "OnCellClick", New DataGridViewCellEventArgs(frm.cLicenciado.Index, i))
            frm.btnValores1.PerformClick()
            Dim valores = Aberta(Of frmFapInfAdciocionalValores)()
            Assert.Equal("P", valores.txtValores.Text)
            ' The lower-case "gg" is stored as GG, which is why the sorted list read back is
            ' "GG,P".
            valores.txtValores.Text = "P" & vbCrLf & "gg"
            valores.btnConfirmar.PerformClick()
            frm.txtInfAdicional2.Text = "material"
            frm.btnSalvar.PerformClick()
            Assert.Contains("Infomações salvas com sucesso.", r.Textos)
            ' The second field is saved in upper case, and the list shows MATERIAL.
            Assert.Equal("MATERIAL", frm.dtgDados(frm.cInfAdicional2.Index, Linha(frm.dtgDados, frm.cLicenciado.Index, nome)).Value)
        End Using
        Assert.Equal("GG,P", Sql("SELECT string_agg(valor, ',' ORDER BY valor) FROM fap_inf_complementar_valores WHERE licensed_id=@p0 AND inf_complementar=1", lic))
    End Sub

    <Fact>
    Public Sub ConfiguracaoDeLicenciadosListaESalvaOPrazoDaFap()
        Dim nome = Unico("Licenciado Cfg FAP ")
        ' The licensee starts with a first FAP time of 3, which the list shows in tempo1.
        Dim lic = CInt(Sql("INSERT INTO licensed (name, fap_tempo_1) VALUES (@p0, 3) RETURNING id", nome))
        Using r As New Respostas
            Dim lista = AbrirPeloMenu(Of frmConsultaCfgFapLicenciados)(Function(m) m.ConfiguraçãoDeLicenciadosToolStripMenuItem)
            Dim i = Linha(lista.dtgLicenciados, lista.dtgLicenciados.Columns("nome").Index, nome)
            Assert.Equal("3", lista.dtgLicenciados("tempo1", i).Value)
            ' The content click on the editar column opens the licensee's configuration.
            Evento(lista.dtgLicenciados, "OnCellContentClick", New DataGridViewCellEventArgs(lista.dtgLicenciados.Columns("editar").Index, i))
            Dim cfg = Aberta(Of frmCfgFapLicenciado)()
            Assert.Equal(nome, cfg.txtNome.Text)
            cfg.txtDiasStatus1.Text = "7"
            cfg.cbxFap1Obrigatoria.Text = "SIM"
            ' After saving, the list is read again by name, so it must show the new time and
            ' mandatory flag.
            cfg.btnSalvar.PerformClick()
            Assert.Contains("Licenciado configurado com sucesso.", r.Textos)
            i = Linha(lista.dtgLicenciados, lista.dtgLicenciados.Columns("nome").Index, nome)
            Assert.Equal("7", lista.dtgLicenciados("tempo1", i).Value)
            Assert.Equal("SIM", lista.dtgLicenciados("fap1obrigatoria", i).Value)
        End Using
        Assert.Equal(7D, CDec(Sql("SELECT fap_tempo_1 FROM licensed WHERE id=@p0", lic)))
    End Sub

    <Fact>
    Public Sub PalavrasProibidasListamESalvamUmaPalavraNova()
        Dim palavra = Unico("PROIBIDA")
        Using r As New Respostas
            Dim frm = AbrirPeloMenu(Of frmCadastrarPalavrasProibidasFAP)(Function(m) m.PalavrasProibidasToolStripMenuItem)
            frm.txtName.Text = palavra
            frm.btnSalvar.PerformClick()
            Assert.Contains("Palavra cadastrada com sucesso.", r.Textos)
            ' Linha throws unless the new word appears exactly once in the list.
            Linha(frm.dtgDados, frm.cPalavra.Index, palavra)
            frm.txtName.Text = palavra
            ' Saving the same word a second time is refused with "Palavra já cadastrada." and
            ' leaves one row.
            frm.btnSalvar.PerformClick()
            Assert.Contains("Palavra já cadastrada.", r.Textos)
        End Using
        Assert.Equal(1L, CLng(Sql("SELECT COUNT(*) FROM palavras_proibidas_fap WHERE palavra=@p0", palavra)))
    End Sub
End Class
