Imports System.IO
Imports Newtonsoft.Json.Linq
Imports SIM_Galrovio

''' <summary>
''' Issuing the closings' notes: the Emitir Notas items of the menu (frmEmitirNotas) and
''' frmFechamentoRelatorio's Emitir Nota buttons, posting to the note server's stand-in of
''' stubs/Server, which keeps each note as $STUB_DIR/notas/(number).json. Each test makes its own
''' licensees or store, its own service product of the kind, and closings of the last month.
''' </summary>
Public Class EmitirNotasTests
    ''' <summary>
    ''' Day 1 of the month before the current one; every closing, adjustment and "MM/yyyy" reference
    ''' in these tests is built from it, so the expected descriptions follow the month the tests run
    ''' in.
    ''' </summary>
    Private Shared ReadOnly Mes As Date = Ultis.firstDayOfMonth(Today.AddMonths(-1))
    ''' <summary>
    ''' The folder comes from STUB_DIR, or the fixed /tmp path when that variable is unset. Resumo
    ''' reads each note from here by number, and the failed-issue test counts its files before and
    ''' after.
    ''' </summary>
    Private Shared ReadOnly PastaNotas As String = Path.Combine(If(Environment.GetEnvironmentVariable("STUB_DIR"), "/tmp/simgalrovio-stubs"), "notas")

    Public Sub New()
        ' The logged-in user is set in the constructor, so it is in place before every test body
        ' opens a form.
        Forms.frmMenu.usuarioLogadoID = 1
    End Sub

    ''' <summary>The newest service product of tipo: codigo, with the cost centre codigo + "1", the account plan codigo + "2" and the description "tipo codigo".</summary>
    Private Shared Function NovoProduto(tipo As String) As String
        ' The six-character code is returned to the caller and expected as the note's service
        ' code. The cost centre and account plan codes derive from it, so one value checks all
        ' three fields of a note.
        Dim codigo = "7" & Digitos(5)
        ' The same @p0 is concatenated in SQL for the cost centre and the account plan. With a
        ' code of 712345, they become 7123451 and 7123452.
        Sql("INSERT INTO licensed_product_fina (codigo, descricao, centro_custo, plano_contas, tipo) VALUES (@p0, @p1, @p0 || '1', @p0 || '2', @p2)", codigo, tipo & " " & codigo, tipo)
        Return codigo
    End Function

    ''' <summary>A licensee with its financial complement (ERP client = the licensee's id, in Santos), with or without a monthly loan taken from the 1st instalment of the bill.</summary>
    Private Shared Function NovoLicenciado(venc As String, Optional emprestimo As String = Nothing) As Integer
        ' The licensee gets a 14-character CNPJ from Digitos; its id also becomes the ERP client
        ' code and part of the note name "Nota (id)".
        Dim id = CInt(Sql("INSERT INTO licensed (name, cnpj) VALUES (@p0, @p1) RETURNING id", "Licenciado Nota " & Unico(), Digitos(14)))
        ' The one venc string fills the due days of royalties, marketing and piracy alike: "30/60"
        ' gives two instalments, "30" one. The loan runs from the month before Mes to two months
        ' after, so Mes always falls inside it. With emprestimo left Nothing, emp_valor_mensal is
        ' stored null and no loan is taken.
        Sql("INSERT INTO licensed_fina (licensed_id, nome_nota, street, street_number, neighborhood, zipcode, city, state, country, cliente, venc_roy, venc_mkt, venc_prt, emp_mes_inicio, emp_mes_fim, emp_valor_mensal, tipo, parcela)" &
            " VALUES (@p0, 'Nota ' || @p0, 'Rua Um', '10', 'Centro', '11000-000', 'Santos', 'SP', 'Brasil', @p0::text, @p1, @p1, @p1, @p2, @p3, @p4, 'Desconta apenas Boleto', '01 parcela')",
            id, venc, Mes.AddMonths(-1), Mes.AddMonths(2).ToString("yyyy-MM-dd HH:mm:ss"), emprestimo)
        Return id
    End Function

    Private Shared Function NovoFechamento(licenciado As Integer, Optional royalties As Decimal = 0, Optional marketing As Decimal = 0, Optional pirataria As Decimal = 0) As Integer
        ' The statement picks the id itself, one past the highest stored, or 1 on an empty table.
        ' Amounts not given stay 0, so the closing counts only for the note kinds the test fills.
        Return CInt(Sql("INSERT INTO fechamento_licenciado (id, licensed_id, mes_fechamento, royalties_saldo, valor_marketing, valor_pirataria) SELECT COALESCE(MAX(id), 0) + 1, @p0, @p1, @p2, @p3, @p4 FROM fechamento_licenciado RETURNING id",
                        licenciado, Mes, royalties, marketing, pirataria))
    End Function

    Private Shared Function Linha(tela As frmEmitirNotas, id As Integer) As Integer
        ' Single finds the grid row whose cNome Tag holds the closing id. It throws when the
        ' closing is missing from the list or shown twice, so every lookup also checks that the
        ' closing appears exactly once.
        Return tela.dtgDados.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("cNome").Tag) = id).Index
    End Function

    ''' <summary>The stored note: recipient, city, service code, description and value, title value, client, account plan, cost centre, then the instalments' values.</summary>
    Private Shared Function Resumo(numero As String) As String
        ' A missing file makes ReadAllText throw, so Resumo also proves that the stub server
        ' stored a note under the number the program kept.
        Dim json = JObject.Parse(File.ReadAllText(Path.Combine(PastaNotas, numero & ".json")))
        ' The nine token values are joined with "|". Then each instalment's valor is joined with
        ' "/" and appended, giving, for example, "…|7123452|7123451|475/475" for two instalments.
        Return String.Join("|", {"nota.cliente.nome", "nota.cliente.cidade", "nota.servicos[0].codigo", "nota.servicos[0].descricao", "nota.servicos[0].valor", "titulo.valor_inicial",
                                 "titulo.cod", "titulo.pconta", "titulo.centros_custos[0].centro_custos"}.Select(Function(c) json.SelectToken(c).ToString)) &
               "|" & String.Join("/", json.SelectToken("nota.parcelas").Select(Function(p) p("valor").ToString))
    End Function

    <Fact>
    Public Sub EmitirNotasRoyaltiesPostaUmaNotaPorFechamentoMarcadoEGuardaONumero()
        ' The reference starts with a space because it is appended straight after the product code
        ' in the expected description.
        Dim produto = NovoProduto("Royalties"), referencia = " " & Format(Mes, "MM/yyyy")
        ' The first licensee pays in two instalments and has no loan. The second pays in one
        ' instalment, and 100 of loan comes off its bill.
        Dim lic1 = NovoLicenciado("30/60"), lic2 = NovoLicenciado("30", emprestimo:="100")
        Dim f1 = NovoFechamento(lic1, royalties:=1000), f2 = NovoFechamento(lic2, royalties:=300)
        ' An 'A' adjustment of 50 and an anticipation of 100, both in the first licensee's month.
        ' The expected 950 below is 1000 + 50 − 100, split by "30/60" into 475/475.
        Sql("INSERT INTO fechamento_ajuste (licensed_id, mes_fechamento, tipo, valor) VALUES (@p0, @p1, 'A', 50)", lic1, Mes)
        Sql("INSERT INTO fechamento_antecipacao (licensed_id, mes_fechamento, valor) VALUES (@p0, @p1, 100)", lic1, Mes)
        ' Assert.Empty on msgs.Textos means issuing both notes showed no message box at all.
        Using msgs As New Mensagens
            Dim tela = AbrirPeloMenu(Of frmEmitirNotas)(Function(m) m.EmitirNotasRoyaltiesToolStripMenuItem)
            tela.dtgDados("cEmitir", Linha(tela, f1)).Value = True
            tela.dtgDados("cEmitir", Linha(tela, f2)).Value = True
            tela.btnEmitir.PerformClick()
            Assert.Empty(msgs.Textos)
        End Using
        ' The numbers are read back from the closings themselves, so the note files looked up in
        ' Resumo are the ones the program saved against each closing.
        Dim nota1 = CStr(Sql("SELECT nota_fiscal FROM fechamento_licenciado WHERE id=@p0", f1)), nota2 = CStr(Sql("SELECT nota_fiscal FROM fechamento_licenciado WHERE id=@p0", f2))
        Assert.Equal($"Nota {lic1}|Santos|{produto}|Royalties {produto}{referencia}|950|950|{lic1}|{produto}2|{produto}1|475/475", Resumo(nota1))
        ' The note value stays 300, but the title and its single instalment are 200: the loan's
        ' 100 comes off the bill only.
        Assert.Equal($"Nota {lic2}|Santos|{produto}|Royalties {produto}{referencia}|300|200|{lic2}|{produto}2|{produto}1|200", Resumo(nota2))
        Using frm As New frmFechamentoRelatorio With {.idLicenciado = lic1, .dataMes = Mes}
            frm.Show()
            ' The closing report of the first licensee shows the royalties note number that Emitir
            ' Notas stored.
            Assert.Equal(nota1, frm.txtNotaFiscal.Text)
        End Using
    End Sub

    <Fact>
    Public Sub NotaDeRoyaltiesSoApareceNaListaDeRoyalties()
        Dim f = NovoFechamento(NovoLicenciado("30"), royalties:=200, marketing:=90)
        ' The number is written straight into nota_fiscal. The royalties list shows it, and the
        ' marketing list of the same closing leaves it blank, so this column is read only for
        ' royalties.
        Sql("UPDATE fechamento_licenciado SET nota_fiscal='4321' WHERE id=@p0", f)
        Dim royalties = AbrirPeloMenu(Of frmEmitirNotas)(Function(m) m.EmitirNotasRoyaltiesToolStripMenuItem)
        Assert.Equal("4321", royalties.dtgDados("cNota", Linha(royalties, f)).Value)
        Dim marketing = AbrirPeloMenu(Of frmEmitirNotas)(Function(m) m.EmitirNotasMarketingToolStripMenuItem)
        Assert.Equal("", marketing.dtgDados("cNota", Linha(marketing, f)).Value)
    End Sub

    <Fact>
    Public Sub FechamentoSemComplementoAvisaENaoPostaNada()
        ' A piracy product exists, so the only thing that can stop the note is the missing
        ' financial complement.
        NovoProduto("Pirataria")
        Dim nome = "Licenciado Sem Complemento " & Unico()
        ' The licensee is inserted without a licensed_fina row, which is what the list reports as
        ' "Sem complemento financeiro".
        Dim f = NovoFechamento(CInt(Sql("INSERT INTO licensed (name) VALUES (@p0) RETURNING id", nome)), pirataria:=80)
        ' The notes folder is counted before issuing; an unchanged count afterwards shows nothing
        ' was posted to the stub server.
        Dim notas = Directory.GetFiles(PastaNotas).Length
        Using msgs As New Mensagens
            Dim tela = AbrirPeloMenu(Of frmEmitirNotas)(Function(m) m.EmitirNotasPiratariaToolStripMenuItem)
            Assert.Equal("Sem complemento financeiro", tela.dtgDados("cDestinatario", Linha(tela, f)).Value)
            tela.dtgDados("cEmitir", Linha(tela, f)).Value = True
            tela.btnEmitir.PerformClick()
            Assert.Equal({"O fechamento de " & nome & " não tem complemento financeiro cadastrado." & vbCrLf & "A nota de Pirataria não foi emitida."}, msgs.Textos)
        End Using
        Assert.Equal(notas, Directory.GetFiles(PastaNotas).Length)
    End Sub

    <Fact>
    Public Sub RelatorioEmiteAsNotasDeRoyaltiesEMarketingDoFechamento()
        Dim roy = NovoProduto("Royalties"), mkt = NovoProduto("Marketing"), referencia = " " & Format(Mes, "MM/yyyy")
        Dim lic = NovoLicenciado("30")
        Dim f = NovoFechamento(lic, royalties:=400, marketing:=120)
        Dim notaRoy As String
        Using r As New Respostas, frm As New frmFechamentoRelatorio With {.idLicenciado = lic, .dataMes = Mes}
            frm.Show()
            ' Both buttons are pressed on the same report. The royalties note's number lands in
            ' txtNotaFiscal and in the closing, while the marketing note's number appears only in
            ' the second message.
            frm.btnEmitirNota.PerformClick()
            frm.btnEmitirNotaMkt.PerformClick()
            notaRoy = frm.txtNotaFiscal.Text
            Assert.Equal("Nota de Royalties emitida: " & notaRoy, r.Textos(0))
            ' The marketing note's number is taken from the message by removing its fixed prefix.
            ' Its value of 120 has no loan or adjustment, so note, title and single instalment are
            ' equal.
            Assert.Equal($"Nota {lic}|Santos|{mkt}|Marketing {mkt}{referencia}|120|120|{lic}|{mkt}2|{mkt}1|120", Resumo(r.Textos(1).Replace("Nota de Marketing emitida: ", "")))
        End Using
        ' Only the royalties number is kept in fechamento_licenciado.nota_fiscal.
        Assert.Equal(notaRoy, Sql("SELECT nota_fiscal FROM fechamento_licenciado WHERE id=@p0", f))
        Assert.Equal($"Nota {lic}|Santos|{roy}|Royalties {roy}{referencia}|400|400|{lic}|{roy}2|{roy}1|400", Resumo(notaRoy))
    End Sub

    <Fact>
    Public Sub EmitirNotaEcommercePostaAComissaoDaLojaParaAFranquia()
        ' The store and the franchise share the same inscription; that shared value is the only
        ' link made between the e-commerce database and the franchise client.
        Dim produto = NovoProduto("E-commerce"), cnpj = NovaInscricao()
        Dim franquia = CInt(Sql("INSERT INTO client (inscription, corporatename, street, neighborhood, zipcode, city, state, franquia_ativa) VALUES (@p0, 'Franquia Loja', 'Rua Dois', 'Centro', '13000-000', 'Campinas', 'SP', TRUE) RETURNING id", cnpj))
        ' The franchise's financial complement uses the franchise id as the ERP client, which is
        ' the id expected as recipient code and "Nota (id)" name.
        Sql("INSERT INTO licensed_franquia (franquia_id, nome_nota, cliente, venc_roy) VALUES (@p0, 'Nota ' || @p0, @p0::text, '15')", franquia)
        Dim loja = SqlEcom("INSERT INTO lojas (cnpj, descricao, ativo) VALUES (@p0, 'Loja ' || @p0, 'S') RETURNING id", cnpj)
        ' The store's closing goes to the e-commerce database through SqlEcom, dated Mes, with a
        ' commission of 250 as the whole value of the note.
        Dim f = CInt(SqlEcom("INSERT INTO fechamento (id, id_loja, data_inicial, valor_final_comissao) SELECT COALESCE(MAX(id), 0) + 1, @p0, @p1, 250 FROM fechamento RETURNING id", loja, Mes))
        Dim numero As String
        Using msgs As New Mensagens
            Dim tela = AbrirPeloMenu(Of frmEmitirNotas)(Function(m) m.EmitirNotaEcommerceToolStripMenuItem)
            tela.dtgDados("cEmitir", Linha(tela, f)).Value = True
            tela.btnEmitir.PerformClick()
            ' The issued number is read from the grid's cNota cell, where the list shows it after
            ' posting.
            numero = tela.dtgDados("cNota", Linha(tela, f)).Value
            Assert.Empty(msgs.Textos)
        End Using
        ' The recipient's city comes from the franchise client (Campinas), not from any licensee.
        Assert.Equal($"Nota {franquia}|Campinas|{produto}|E-commerce {produto} {Format(Mes, "MM/yyyy")}|250|250|{franquia}|{produto}2|{produto}1|250", Resumo(numero))
    End Sub
End Class
