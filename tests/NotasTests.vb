Imports System.IO
Imports System.IO.Compression
Imports System.Reflection
Imports SIM_Galrovio

''' <summary>
''' Notas: Consulta Notas and the invoice detail, the validation messages, observations and DANFE × XML
''' check, revalidation through SIM Master (the stand-in of stubs/Server), the DANFE PDF, the CFOP editor
''' and the bonus screens; then the rules they rest on. Each test makes its own licensee and invoices.
''' </summary>
Public Class NotasTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test runs with the logged-in user id set
    ''' to 1. The observation row inserted further down also uses user_id 1.
    ''' </summary>
    Public Sub New()
        Forms.frmMenu.usuarioLogadoID = 1
    End Sub

    ''' <summary>
    ''' Each call adds a separate active, oficial licensee, with controlabrinde stored as the text
    ''' 'True'. Digitos(8) gives the name a random suffix, so repeated runs don't reuse the same
    ''' name.
    ''' </summary>
    Private Shared Function NovoLicenciado() As Integer
        Return CInt(Sql("INSERT INTO licensed (name, active, oficial, controlabrinde) VALUES (@p0, TRUE, TRUE, 'True') RETURNING id", "Licenciado Notas " & Digitos(8)))
    End Function

    ''' <summary>
    ''' Each call adds a new 'Venda' invoice type with movement SAIDA that charges royalties. Every
    ''' item and CFOP row therefore gets its own type id instead of sharing one.
    ''' </summary>
    Private Shared Function NovoTipoNota() As Integer
        Return CInt(Sql("INSERT INTO sim_tipo_nota (sim_tipo, sim_descricao, sim_tipo_movimento, sim_cobra_royalties, sim_desconta_royalties) VALUES (@p0, 'Venda', 'SAIDA', TRUE, 'NAO') RETURNING id", "VENDA " & Digitos(6)))
    End Function

    ''' <summary>An outgoing invoice, serie 1, of one item (2 × 50,00) to a new client; integrationid is "licensee:number".</summary>
    Private Shared Function NovaNota(licenciado As Integer, numero As String, data As Date, Optional cfop As String = "5102") As Integer
        ' The client inscription is 14 random digits, and the EAN is "789" plus 10 digits, which
        ' makes 13 characters.
        Dim cliente = Digitos(14), ean = "789" & Digitos(10)
        Sql("INSERT INTO client (inscription, corporatename) VALUES (@p0, @p1)", cliente, "Cliente " & numero)
        Dim produto = Sql("INSERT INTO product (ean, reference, description) VALUES (@p0, @p1, 'Camiseta Teste') RETURNING id", ean, "REF-" & numero)
        ' The integrationid joins licensee and number with a colon; licensee 42 and number 123
        ' give "42:123". The revalidation tests look for this value in the SIM Master log. The
        ' electronic key comes from Chave, so the attached XML can match it.
        Dim id = CInt(Sql("INSERT INTO invoice (licensed_id, number, serie, date, clientinscriptiononclient, cancelled, validated, freightvalue, integrationid, eletronickey) " &
                          "VALUES (@p0, @p1, '1', @p2, @p3, FALSE, FALSE, 0, @p4, @p5) RETURNING id", licenciado, numero, data, cliente, licenciado & ":" & numero, Chave(numero)))
        ' There is exactly one item: amount 2 at unit value 50 with no discount, so it totals 100
        ' and the screens show it as "100,00". The value base is 100 and the royalties are 5.
        Sql("INSERT INTO invoice_item (invoice_id, product_id, producteanonclient, amount, unitvalue, discount, icmss, ipi, suframavalue, sim_valor_base, sim_royalties, type_id, cfopcode) " &
            "VALUES (@p0, @p1, @p2, 2, 50, 0, 0, 0, 0, 100, 5, @p3, @p4)", id, produto, ean, NovoTipoNota(), cfop)
        Return id
    End Function

    ''' <summary>
    ''' The result is "3526" followed by the number left-padded with zeros to 40 characters, 44
    ''' characters in all. For example, "123" becomes "3526", then 37 zeros, then "123".
    ''' </summary>
    Private Shared Function Chave(numero As String) As String
        Return "3526" & numero.PadLeft(40, "0"c)
    End Function

    ''' <summary>Stores the invoice's NF-e, gzipped, as its attachment (extension gz), as the XML import does.</summary>
    Private Shared Sub AnexarXml(nota As Integer)
        ' The scalar subquery on invoice_item works only because NovaNota gives each invoice a
        ' single item. With a second item, PostgreSQL would reject it. r(0) to r(4) hold licensee,
        ' number, client, date and EAN.
        Dim r = LerLinha("SELECT licensed_id, number, clientinscriptiononclient, date, (SELECT producteanonclient FROM invoice_item WHERE invoice_id=invoice.id) FROM invoice WHERE id=@p0", nota)
        ' Every field that the DANFE × XML check compares is taken from the stored invoice:
        ' number, issue date, client CNPJ, EAN, 2 × 50,00 = 100,00, and a chNFe built by the same
        ' Chave. This lets every header row of that check come out OK.
        Dim xml = "<nfeProc xmlns=""http://www.portalfiscal.inf.br/nfe""><NFe><infNFe>" &
            $"<ide><natOp>VENDA</natOp><serie>1</serie><nNF>{r(1)}</nNF><dhEmi>{CDate(r(3)):yyyy-MM-dd}T10:00:00-03:00</dhEmi><tpNF>1</tpNF></ide>" &
            "<emit><CNPJ>11222333000181</CNPJ><xNome>Emitente Teste Ltda</xNome><enderEmit><xLgr>Rua A</xLgr><xBairro>Centro</xBairro><xMun>Sao Paulo</xMun><UF>SP</UF><CEP>01001000</CEP></enderEmit><IE>123456789</IE></emit>" &
            $"<dest><CNPJ>{r(2)}</CNPJ><xNome>Cliente {r(1)}</xNome><enderDest><xLgr>Rua B</xLgr><xBairro>Centro</xBairro><xMun>Campinas</xMun><UF>SP</UF></enderDest></dest>" &
            $"<det nItem=""1""><prod><cProd>{r(4)}</cProd><cEAN>{r(4)}</cEAN><xProd>Camiseta Teste</xProd><NCM>61091000</NCM><CFOP>5102</CFOP><uCom>UN</uCom><qCom>2.0000</qCom><vUnCom>50.00</vUnCom><vProd>100.00</vProd></prod></det>" &
            "<total><ICMSTot><vBC>0.00</vBC><vICMS>0.00</vICMS><vBCST>0.00</vBCST><vST>0.00</vST><vII>0.00</vII><vPIS>0.00</vPIS><vProd>100.00</vProd><vFrete>0.00</vFrete><vSeg>0.00</vSeg>" &
            "<vDesc>0.00</vDesc><vOutro>0.00</vOutro><vIPI>0.00</vIPI><vCOFINS>0.00</vCOFINS><vNF>100.00</vNF></ICMSTot></total>" &
            $"</infNFe></NFe><protNFe><infProt><chNFe>{Chave(CStr(r(1)))}</chNFe></infProt></protNFe></nfeProc>"
        ' The GZipStream must be disposed at End Using before gz.ToArray() is called, because that
        ' is when the gzip trailer is written. ToArray still works on the MemoryStream after the
        ' compressor has closed it.
        Dim gz As New MemoryStream
        Using z As New GZipStream(gz, CompressionMode.Compress)
            Dim bytes = Text.Encoding.UTF8.GetBytes(xml)
            z.Write(bytes, 0, bytes.Length)
        End Using
        ' The attachment is stored with sequence 1 and extension 'gz'. It is keyed by licensee,
        ' number, serie '1' and client inscription rather than by invoice id.
        Sql("INSERT INTO invoice_attach (licensed_id, number, serie, sequence, attach, extension, inscription) VALUES (@p0, @p1, '1', 1, @p2, 'gz', @p3)", r(0), r(1), gz.ToArray(), r(2))
    End Sub

    Private Shared Function LerLinha(comando As String, ParamArray valores() As Object) As Object()
        Using conn = Conectar(), cmd As New Npgsql.NpgsqlCommand(comando, conn)
            For i = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            Using dr = cmd.ExecuteReader()
                dr.Read()
                ' The array is sized from FieldCount and filled in column order, with nulls coming
                ' back as DBNull.Value. Tests compare it with Assert.Equal against arrays such as
                ' {True, tipo}.
                Dim campos(dr.FieldCount - 1) As Object
                dr.GetValues(campos)
                Return campos
            End Using
        End Using
    End Function

    ''' <summary>A stored closing of the licensee's month of data.</summary>
    Private Shared Sub FecharMes(licenciado As Integer, data As Date)
        ' The id is computed as MAX(id)+1 inside the insert itself. Any date is reduced to the
        ' first day of its month, so every day of that month counts as closed.
        Sql("INSERT INTO fechamento_licenciado (id, licensed_id, mes_fechamento) SELECT COALESCE(MAX(id), 0) + 1, @p0, @p1 FROM fechamento_licenciado", licenciado, Ultis.firstDayOfMonth(data))
    End Sub

    ''' <summary>Consulta Notas, opened from the menu, run for the licensee's invoices between inicial and final.</summary>
    Private Shared Function ConsultarNotas(licenciado As Integer, inicial As Date, final As Date) As frmConsultaNotas
        ' The licensee is chosen through its MeuItemData value, and Single throws if it isn't
        ' listed exactly once. After the dates are set, clicking Consultar runs the query.
        Dim frm = AbrirPeloMenu(Of frmConsultaNotas)(Function(m) m.RelatórioFaturamentoToolStripMenuItem)
        frm.cbxLicenciado.SelectedItem = frm.cbxLicenciado.Items.OfType(Of MeuItemData).Single(Function(i) CInt(i.Valor) = licenciado)
        frm.dtpInicial.Value = inicial
        frm.dtpFinal.Value = final
        frm.btnConsultar.PerformClick()
        Return frm
    End Function

    ''' <summary>
    ''' Single fails if the number appears twice. This is how the tests on CFOP and order links
    ''' detect a duplicated invoice row.
    ''' </summary>
    Private Shared Function LinhaDaNota(frm As frmConsultaNotas, numero As String) As DataGridViewRow
        Return frm.dtgDados.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("numero").Value) = numero)
    End Function

    ''' <summary>
    ''' The protected On... method of DataGridView is reached through reflection. Calling it raises
    ''' the grid's event as a real click would, so the form's handlers run.
    ''' </summary>
    Private Shared Sub Invocar(grade As DataGridView, metodo As String, argumentos As EventArgs)
        GetType(DataGridView).GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grade, {argumentos})
    End Sub

    Private Shared ReadOnly Property LogSimMaster As String
        Get
            ' When STUB_DIR is set, the log folder comes from it; otherwise the fixed /tmp folder
            ' is used.
            Return Path.Combine(If(Environment.GetEnvironmentVariable("STUB_DIR"), "/tmp/simgalrovio-stubs"), "simmaster.log")
        End Get
    End Property

    ''' <summary>Waits until the SIM Master stand-in has logged linha the given number of times.</summary>
    Private Shared Function SimMasterRecebeu(linha As String, vezes As Integer) As Boolean
        ' The counts are cumulative over the whole log, so the second call made in one test has to
        ' wait for 2.
        Return Registrou(LogSimMaster, linha, vezes)
    End Function

    ''' <summary>
    ''' The invoice dated 60 days back falls outside the 10-day range. The other two come out in
    ''' date order, n1 before n2. Typing a number then narrows the list to n2, and no message box
    ''' may appear along the way.
    ''' </summary>
    <Fact>
    Public Sub ConsultaNotasListaAsNotasPeloLicenciadoPeriodoENumero()
        Dim lic = NovoLicenciado()
        Dim n1 = Digitos(9), n2 = Digitos(9), antiga = Digitos(9)
        NovaNota(lic, n1, Today.AddDays(-3))
        NovaNota(lic, n2, Today.AddDays(-2))
        NovaNota(lic, antiga, Today.AddDays(-60))
        Using msgs As New Mensagens
            Dim frm = ConsultarNotas(lic, Today.AddDays(-10), Today)
            Assert.Equal({n1, n2}, Coluna(frm.dtgDados, "numero"))
            frm.txtNumero.Text = n2
            frm.btnConsultar.PerformClick()
            Assert.Equal({n2}, Coluna(frm.dtgDados, "numero"))
            Assert.Empty(msgs.Textos)
        End Using
    End Sub

    <Fact>
    Public Sub NotaAbreNoDetalheComSeusItens()
        Dim lic = NovoLicenciado(), numero = Digitos(9)
        NovaNota(lic, numero, Today.AddDays(-1))
        Using msgs As New Mensagens
            Dim frm = ConsultarNotas(lic, Today.AddDays(-5), Today)
            ' Double-clicking the number cell opens the detail. Its grid has the item row and then
            ' a "TOTAL:" row, and the total of 2 × 50 is shown as "100,00".
            Clicar(frm.dtgDados, frm.numero.Index, LinhaDaNota(frm, numero).Index, duplo:=True)
            Dim detalhe = Forms.frmDetalhaItensNota
            Assert.True(detalhe.Visible)
            Assert.Equal(numero, detalhe.txtNota.Text)
            Assert.Equal({"REF-" & numero, "TOTAL:"}, Coluna(detalhe.dtgDados, "referencia"))
            Assert.Equal(2D, CDec(detalhe.dtgDados("qtde", 0).Value))
            Assert.Equal("100,00", detalhe.dtgDados("valorTotal", 1).Value)
            detalhe.Close()
        End Using
    End Sub

    <Fact>
    Public Sub CfopDeOutroLicenciadoNaoDobraANota()
        ' The CFOP is "5" followed by 7 digits. sim_codigo stores it as an integer, which is why
        ' CInt(cfop) is used.
        Dim lic = NovoLicenciado(), numero = Digitos(9), cfop = "5" & Digitos(7)
        NovaNota(lic, numero, Today.AddDays(-1), cfop)
        ' The same CFOP code is registered for this licensee and for a second one. If the CFOP
        ' join ignored the licensee, the invoice would appear twice and its total would read
        ' 200,00.
        For Each dono In {lic, NovoLicenciado()}
            ' The id is taken as MAX(id)+1 in the same way as in FecharMes.
            Sql("INSERT INTO sim_cfop (id, sim_codigo, licensed_id, invoicetypecfopentity_sim_tipo_nota_id) SELECT COALESCE(MAX(id), 0) + 1, @p0, @p1, @p2 FROM sim_cfop", CInt(cfop), dono, NovoTipoNota())
        Next
        Using msgs As New Mensagens
            Dim frm = ConsultarNotas(lic, Today.AddDays(-5), Today)
            Assert.Equal("100,00", LinhaDaNota(frm, numero).Cells("valorTotalNota").Value)
            Clicar(frm.dtgDados, frm.numero.Index, LinhaDaNota(frm, numero).Index, duplo:=True)
            Assert.Equal({"REF-" & numero, "TOTAL:"}, Coluna(Forms.frmDetalhaItensNota.dtgDados, "referencia"))
            Forms.frmDetalhaItensNota.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ItemLigadoADoisItensDePedidoNaoDobraANota()
        Dim lic = NovoLicenciado(), numero = Digitos(9)
        Dim nota = NovaNota(lic, numero, Today.AddDays(-1))
        ' A single order has two items, and both are linked to the invoice's one item. The total
        ' must stay at 100,00 whether or not the query filters by order code, which means it
        ' doesn't follow the link table into two rows.
        Dim pedido = Sql("INSERT INTO orders (licensed_id, code) VALUES (@p0, @p1) RETURNING id", lic, "PED-" & numero)
        For i = 1 To 2
            Dim item = Sql("INSERT INTO order_item (order_id, amount) VALUES (@p0, 1) RETURNING id", pedido)
            Sql("INSERT INTO invoice_item_order_item (invoice_item_id, orderitems_id) SELECT id, @p1 FROM invoice_item WHERE invoice_id=@p0", nota, item)
        Next
        Using msgs As New Mensagens
            Dim frm = ConsultarNotas(lic, Today.AddDays(-5), Today)
            Assert.Equal("100,00", LinhaDaNota(frm, numero).Cells("valorTotalNota").Value)
            frm.txtPedido.Text = "PED-" & numero
            frm.btnConsultar.PerformClick()
            Assert.Equal("100,00", LinhaDaNota(frm, numero).Cells("valorTotalNota").Value)
        End Using
    End Sub

    ''' <summary>
    ''' The licensee has controlabrinde set and the invoice carries CFOP 5910, and together these
    ''' leave Autorizar visible in the detail. Authorizing stores the flag and the type name. The
    ''' button then stays hidden, both in the open detail and after querying again.
    ''' </summary>
    <Fact>
    Public Sub BrindePendenteSeAutorizaPeloDetalheDaNota()
        Dim lic = NovoLicenciado(), numero = Digitos(9), tipo = "Brinde " & Digitos(6)
        Dim nota = NovaNota(lic, numero, Today.AddDays(-1), "5910")
        Sql("INSERT INTO tipo_bonificacao (nome, ativo) VALUES (@p0, TRUE)", tipo)
        Using respostas As New Respostas
            Dim frm = ConsultarNotas(lic, Today.AddDays(-5), Today)
            Clicar(frm.dtgDados, frm.numero.Index, LinhaDaNota(frm, numero).Index, duplo:=True)
            Dim detalhe = Forms.frmDetalhaItensNota
            Assert.True(detalhe.btnAutorizar.Visible)
            detalhe.btnAutorizar.PerformClick()
            Forms.frmAutorizaBonificacao.cbxTipo.SelectedItem = tipo
            Forms.frmAutorizaBonificacao.txtJustificativa.Text = "Brinde de feira"
            Forms.frmAutorizaBonificacao.btnAutorizar.PerformClick()
            Assert.Equal({True, tipo}, LerLinha("SELECT bonificacao_autorizada, tipo_bonificacao FROM invoice WHERE id=@p0", nota))
            Assert.False(detalhe.btnAutorizar.Visible)
            frm.btnConsultar.PerformClick()
            Clicar(frm.dtgDados, frm.numero.Index, LinhaDaNota(frm, numero).Index, duplo:=True)
            Assert.False(Forms.frmDetalhaItensNota.btnAutorizar.Visible)
            Forms.frmDetalhaItensNota.Close()
        End Using
    End Sub

    <Fact>
    Public Sub SalvarNoDetalheGravaANotaERecusaMesFechado()
        Dim lic = NovoLicenciado(), aberta = Digitos(9), fechada = Digitos(9)
        ' The second invoice has the same number but belongs to another licensee. It checks that
        ' Salvar writes only the invoice of the selected licensee.
        Dim idAberta = NovaNota(lic, aberta, Today), outroLicenciado = NovaNota(NovoLicenciado(), aberta, Today)
        ' Five days before the first of the current month always falls in the previous month,
        ' which FecharMes closes on the next line.
        Dim idFechada = NovaNota(lic, fechada, Ultis.firstDayOfMonth(Today).AddDays(-5))
        FecharMes(lic, Ultis.firstDayOfMonth(Today).AddDays(-5))
        Using respostas As New Respostas
            Dim frm = ConsultarNotas(lic, Today.AddDays(-60), Today)
            Clicar(frm.dtgDados, frm.numero.Index, LinhaDaNota(frm, aberta).Index, duplo:=True)
            Forms.frmDetalhaItensNota.txtObservacao.Text = "Conferida com o cliente"
            Forms.frmDetalhaItensNota.btnSalvar.PerformClick()
            Assert.Equal("Conferida com o cliente", Sql("SELECT information FROM invoice WHERE id=@p0", idAberta))
            Assert.Equal(DBNull.Value, Sql("SELECT information FROM invoice WHERE id=@p0", outroLicenciado))
            Assert.Contains("Itens da nota salvos com sucesso.", respostas.Textos)

            ' Saving the invoice from the closed month must raise the "já foi realizado" message
            ' and leave information null.
            Clicar(frm.dtgDados, frm.numero.Index, LinhaDaNota(frm, fechada).Index, duplo:=True)
            Forms.frmDetalhaItensNota.txtObservacao.Text = "Alterada depois do fechamento"
            Forms.frmDetalhaItensNota.btnSalvar.PerformClick()
            Assert.Contains(respostas.Textos, Function(t) t.Contains("já foi realizado"))
            Assert.Equal(DBNull.Value, Sql("SELECT information FROM invoice WHERE id=@p0", idFechada))
            Forms.frmDetalhaItensNota.Close()
        End Using
    End Sub

    <Fact>
    Public Sub MensagensObservacoesEConferenciaXmlAbremPelosSeusBotoes()
        Dim lic = NovoLicenciado(), numero = Digitos(9)
        Dim nota = NovaNota(lic, numero, Today.AddDays(-1))
        AnexarXml(nota)
        Sql("INSERT INTO invoice_validation (invoice_id, fieldname, message) VALUES (@p0, 'EAN', 'Produto sem cadastro no SIM')", nota)
        ' Observations are keyed by licensee, number, serie and client inscription, not by invoice
        ' id. This is the same key the attachment uses.
        Sql("INSERT INTO invoice_obs (licensed_id, numero, serie, inscription, user_id, data, texto) SELECT licensed_id, number, serie, clientinscriptiononclient, 1, now(), 'Cliente pediu segunda via' FROM invoice WHERE id=@p0", nota)
        Using msgs As New Mensagens
            Dim frm = ConsultarNotas(lic, Today.AddDays(-5), Today)
            Dim linha = LinhaDaNota(frm, numero)
            ' Mensagens acts on the current cell's row, so that row is selected before the button
            ' is clicked.
            frm.dtgDados.CurrentCell = linha.Cells("numero")
            frm.btnMensagens.PerformClick()
            Assert.Equal("Produto sem cadastro no SIM", Forms.frmListaMensagens.dtgDados("descricao", 0).Value)
            Forms.frmListaMensagens.Close()

            Clicar(frm.dtgDados, frm.obs.Index, linha.Index)
            ' The observation text sits in column 2 of the first row.
            Assert.Equal("Cliente pediu segunda via", Forms.frmObservacaoNota.dtgObservacao(2, 0).Value)
            Forms.frmObservacaoNota.Close()

            Clicar(frm.dtgDados, frm.conferenciaXML.Index, linha.Index)
            Dim conferencia = Forms.frmConferenciaDanfeXML
            ' The DANFE × XML check shows 5 header rows, each with "OK" in column 3, plus one item
            ' row for the single item.
            Assert.Equal(5, conferencia.dtgCabecalho.RowCount)
            Assert.All(conferencia.dtgCabecalho.Rows.Cast(Of DataGridViewRow), Sub(r) Assert.Equal("OK", r.Cells(3).Value))
            Assert.Equal(1, conferencia.dtgItens.RowCount)
            conferencia.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ReavaliarERevalidarPedemASimMasterQueValideANotaMarcada()
        Dim lic = NovoLicenciado(), numero = Digitos(9), naoMarcada = Digitos(9)
        Dim nota = NovaNota(lic, numero, Today.AddDays(-1)), outra = NovaNota(lic, naoMarcada, Today.AddDays(-2))
        ' Both invoices get a validation message, but only the first is ticked. Later checks show
        ' that the untouched invoice keeps its row.
        Sql("INSERT INTO invoice_validation (invoice_id, fieldname, message) VALUES (@p0, 'CFOP', 'CFOP sem tipo'), (@p1, 'CFOP', 'CFOP sem tipo')", nota, outra)
        Using respostas As New Respostas
            Dim frm = ConsultarNotas(lic, Today.AddDays(-5), Today)
            Clicar(frm.dtgDados, frm.chkDeletarNotaInvalida.Index, LinhaDaNota(frm, numero).Index)
            ' The SIM Master log is expected to hold a tab-separated line with the call name, the
            ' licensee and the integrationid.
            Dim chamada = "revalidateInvoice" & vbTab & lic & vbTab & lic & ":" & numero
            frm.btnReavaliar.PerformClick()
            Assert.True(SimMasterRecebeu(chamada, 1))
            ' Once Reavaliar has run, the ticked invoice's validation rows are gone.
            Assert.Equal(0L, Sql("SELECT COUNT(*) FROM invoice_validation WHERE invoice_id=@p0", nota))
            ' Reavaliar ran the query again, which clears the ticks.
            Clicar(frm.dtgDados, frm.chkDeletarNotaInvalida.Index, LinhaDaNota(frm, numero).Index)
            ' The async button has to log the same call again, bringing the cumulative count to 2
            ' and producing the success message.
            frm.btnRevalidarAsync.PerformClick()
            Assert.True(SimMasterRecebeu(chamada, 2))
            Assert.Contains("Nota(s) reavaliada(s) com sucesso.", respostas.Textos)
            ' No log line ends with the unticked invoice's integrationid, and its one validation
            ' row is left in place.
            Assert.DoesNotContain(File.ReadAllLines(LogSimMaster), Function(l) l.EndsWith(lic & ":" & naoMarcada))
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM invoice_validation WHERE invoice_id=@p0", outra))
        End Using
    End Sub

    <Fact>
    Public Sub AlterarEanDaNotaPedeASimMasterQueRevalideANota()
        Dim lic = NovoLicenciado(), numero = Digitos(9)
        Dim nota = NovaNota(lic, numero, Today.AddDays(-1))
        Dim eans = {CStr(Sql("SELECT producteanonclient FROM invoice_item WHERE invoice_id=@p0", nota)), "789" & Digitos(10)}
        Dim chamada = "revalidateInvoice" & vbTab & lic & vbTab & lic & ":" & numero
        ' The screen is opened once and used for both saves. The licensee and reason are set
        ' before the loop and are not changed inside it.
        Dim tela = AbrirPeloMenu(Of frmAlterarEanNotaPedido)(Function(m) m.AlterarEANPedidoNotaToolStripMenuItem)
        tela.cbxLicenciado.SelectedItem = tela.cbxLicenciado.Items.OfType(Of MeuItemData).Single(Function(i) CInt(i.Valor) = lic)
        tela.txtMotivo.Text = "EAN trocado pelo fornecedor"
        Using msgs As New Mensagens
            ' Salvar changes the EAN, then Salvar Async changes it back.
            For Each i In {0, 1}
                ' In pass 0 the search uses the current EAN and Salvar changes it to the new one.
                ' In pass 1 the search uses the new EAN and Salvar Async changes it back. Each
                ' pass must add one revalidation call to the log.
                tela.txtEan.Text = eans(i)
                tela.btnConsultar.PerformClick()
                ' Only the first row is ticked. The EAN was just generated, so the search should
                ' find only this invoice.
                tela.dtgNotas.Item("cnCheck", 0).Value = True
                tela.txtEanNovo.Text = eans(1 - i)
                If i = 0 Then tela.btnSalvar.PerformClick() Else tela.btnSalvarAsync.PerformClick()
                Assert.True(SimMasterRecebeu(chamada, i + 1))
            Next
            ' There must be exactly two messages, one "Concluído" from each save.
            Assert.Equal({"Concluído", "Concluído"}, msgs.Textos)
        End Using
        ' Finding the original EAN stored again proves that both save paths wrote to the item.
        Assert.Equal(eans(0), Sql("SELECT producteanonclient FROM invoice_item WHERE invoice_id=@p0", nota))
    End Sub

    <Fact>
    Public Sub DanfeDaNotaComXmlEGravadoEmPdf()
        ' The program reads the template from its own folder, which under the test runner is the runner's.
        File.Copy(Path.Combine(Path.GetDirectoryName(GetType(NotasTests).Assembly.Location), "Modelo Danfe.xlsx"), Path.Combine(Application.StartupPath, "Modelo Danfe.xlsx"), True)
        Dim lic = NovoLicenciado(), numero = Digitos(9)
        AnexarXml(NovaNota(lic, numero, Today.AddDays(-1)))
        ' The PDF is expected at this fixed name in the temp folder. It is deleted first so the
        ' check reads only a file written by this click.
        Dim pdf = Path.GetTempPath() & "anexoanexo.pdf"
        File.Delete(pdf)
        Using respostas As New Respostas
            ' The attachments form that opens from the click is closed when it appears. This lets
            ' the click return, and no other message may be shown.
            respostas.Quando(Of frmAnexosNotas)(Sub(f) f.Close())
            Dim frm = ConsultarNotas(lic, Today.AddDays(-5), Today)
            Clicar(frm.dtgDados, frm.anexo.Index, LinhaDaNota(frm, numero).Index)
            Assert.Empty(respostas.Textos)
        End Using
        ' A PDF file begins with the bytes "%PDF". The intermediate .xlsx with the same base name
        ' must not be left behind.
        Assert.Equal("%PDF", Text.Encoding.ASCII.GetString(File.ReadAllBytes(pdf), 0, 4))
        Assert.False(File.Exists(Path.GetTempPath() & "anexoanexo.xlsx"))
    End Sub

    <Fact>
    Public Sub CadastroDeCfopGravaONovoEAAlteracao()
        ' The code is "9" followed by 3 digits. sim_codigo stores it as an integer.
        Dim lic = NovoLicenciado(), tipo = NovoTipoNota(), codigo = "9" & Digitos(3)
        Using respostas As New Respostas
            Dim lista = AbrirPeloMenu(Of frmCFOPs)(Function(m) m.CFOPToolStripMenuItem)
            lista.btnNovo.PerformClick()
            Dim editor = Forms.frmCadastrarCFOP
            editor.txtCodigo.Text = codigo
            editor.txtDescricao.Text = "Remessa de teste"
            editor.cbxLicenciado.SelectedItem = editor.cbxLicenciado.Items.OfType(Of MeuItemData).Single(Function(i) CInt(i.Valor) = lic)
            editor.cbxTipoNota.SelectedItem = editor.cbxTipoNota.Items.OfType(Of MeuItemData).Single(Function(i) CInt(i.Valor) = tipo)
            editor.btnSalvar.PerformClick()
            editor.Close()
            ' CInt fails unless a row with this code, licensee and type was written by the save.
            Dim id = CInt(Sql("SELECT id FROM sim_cfop WHERE sim_codigo=@p0 AND licensed_id=@p1 AND invoicetypecfopentity_sim_tipo_nota_id=@p2", CInt(codigo), lic, tipo))

            Dim linha = lista.dtgDados.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("id").Value) = id)
            Assert.Equal("Remessa de teste", linha.Cells("descricao").Value)
            ' Raising the cell-content click on the "editar" column opens the editor for that row,
            ' and the editor shows the saved code.
            Invocar(lista.dtgDados, "OnCellContentClick", New DataGridViewCellEventArgs(lista.dtgDados.Columns("editar").Index, linha.Index))
            editor = Forms.frmCadastrarCFOP
            Assert.Equal(codigo, editor.txtCodigo.Text)
            editor.txtDescricao.Text = "Remessa para conserto"
            ' The edit is saved before Anexos opens. The attachments form gets the CFOP id as a
            ' string.
            editor.btnSalvar.PerformClick()
            editor.btnAnexos.PerformClick()
            Assert.True(Forms.frmAnexosCFOP.Visible)
            Assert.Equal(CStr(id), Forms.frmAnexosCFOP.idCFOP)
            Forms.frmAnexosCFOP.Close()
            editor.Close()
            Assert.Equal("Remessa para conserto", Sql("SELECT sim_descricao FROM sim_cfop WHERE id=@p0", id))
            ' A single row with the code shows that the edit updated the row in place instead of
            ' inserting a new one.
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM sim_cfop WHERE sim_codigo=@p0", CInt(codigo)))
        End Using
    End Sub

    ''' <summary>
    ''' The control grid has one row per licensee with its count of pending invoices, and for this
    ''' licensee the count is 2. Double-clicking column 1 lists that licensee's invoices, oldest
    ''' first. Double-clicking column 2 of the first row opens the authorization for that invoice.
    ''' </summary>
    <Fact>
    Public Sub BonificacoesListamAsNotasEAutorizamOuRecusam()
        Dim lic = NovoLicenciado(), n1 = Digitos(9), n2 = Digitos(9), tipo = "Brinde " & Digitos(6)
        Dim nota1 = NovaNota(lic, n1, Today.AddDays(-2), "5910")
        Dim nota2 = NovaNota(lic, n2, Today.AddDays(-1), "5910")
        Sql("INSERT INTO tipo_bonificacao (nome, ativo) VALUES (@p0, TRUE)", tipo)
        Using respostas As New Respostas
            Dim controle = AbrirPeloMenu(Of frmControleBonificacoes)(Function(m) m.BonificaçõesToolStripMenuItem)
            Dim linha = controle.dtgDados.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("licensed_id").Value) = lic)
            Assert.Equal(2L, linha.Cells("notas").Value)
            Clicar(controle.dtgDados, 1, linha.Index, duplo:=True)
            Dim notas = Forms.frmBonificacaoNotasLicenciado
            Assert.Equal({n1, n2}, Coluna(notas.dtgDados, "numero"))

            Clicar(notas.dtgDados, 2, 0, duplo:=True)
            Forms.frmAutorizaBonificacao.cbxTipo.SelectedItem = tipo
            Forms.frmAutorizaBonificacao.txtJustificativa.Text = "Brinde de lançamento"
            Forms.frmAutorizaBonificacao.btnAutorizar.PerformClick()
            ' The authorized invoice drops out of the list, which leaves only n2.
            Assert.Equal({True, tipo}, LerLinha("SELECT bonificacao_autorizada, tipo_bonificacao FROM invoice WHERE id=@p0", nota1))
            Assert.Equal({n2}, Coluna(notas.dtgDados, "numero"))

            Clicar(notas.dtgDados, 2, 0, duplo:=True)
            Forms.frmAutorizaBonificacao.txtJustificativa.Text = "Sem contrato de brinde"
            ' Refusing stores False, which empties the list. The licensee then has nothing pending
            ' and disappears from the control grid.
            Forms.frmAutorizaBonificacao.btnNaoAutorizar.PerformClick()
            Assert.Equal(False, Sql("SELECT bonificacao_autorizada FROM invoice WHERE id=@p0", nota2))
            Assert.Equal(0, notas.dtgDados.RowCount)
            Assert.DoesNotContain(controle.dtgDados.Rows.Cast(Of DataGridViewRow), Function(r) CInt(r.Cells("licensed_id").Value) = lic)
            notas.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ValidaNotaRecusaOMesFechadoEAceitaOAberto()
        Dim lic = NovoLicenciado()
        ' With today in month M, fechado is the first day of M-2, closed in fechamento_licenciado.
        ' manual is the first day of M-3, closed only in fechamento_licenciado_manual.
        Dim fechado = Ultis.firstDayOfMonth(Today).AddMonths(-2), manual = Ultis.firstDayOfMonth(Today).AddMonths(-3)
        FecharMes(lic, fechado)
        Sql("INSERT INTO fechamento_licenciado_manual (licensed_id, mes_fechamento, royalties) VALUES (@p0, @p1, 0)", lic, manual)
        ' Dates inside either closed month are refused. The month after fechado, M-1, is accepted,
        ' so the check is per month rather than "anything up to the last closing". Another
        ' licensee is accepted even for the closed month.
        Assert.False(ValidaDataAlteracaoNota.validaNota(lic, fechado.AddDays(20)))
        Assert.False(ValidaDataAlteracaoNota.validaNota(lic, manual.AddDays(3)))
        Assert.True(ValidaDataAlteracaoNota.validaNota(lic, fechado.AddMonths(1)))
        Assert.True(ValidaDataAlteracaoNota.validaNota(NovoLicenciado(), fechado.AddDays(20)))
        ' validaNotaEx throws for a closed month, with the same "já foi realizado" text the detail
        ' screen shows. It returns normally for an open month.
        Dim erro = Assert.ThrowsAny(Of Exception)(Sub() ValidaDataAlteracaoNota.validaNotaEx(lic, fechado.AddDays(20)))
        Assert.Contains("já foi realizado", erro.Message)
        ValidaDataAlteracaoNota.validaNotaEx(lic, fechado.AddMonths(1))
    End Sub

    <Fact>
    Public Sub CabecalhosDeAnexoEConferenciaXmlOrdenamPelaQuantidadeEPeloStatus()
        Dim lic = NovoLicenciado(), numeros = {Digitos(9), Digitos(9), Digitos(9)}
        ' The invoices are dated -3, -2 and -1 days, so the grid starts in the order n0, n1, n2.
        ' They have 0, 2 and 1 attachments and statuses "D", null and "X".
        Dim anexos = {0, 2, 1}, status = {"D", Nothing, "X"}
        For i = 0 To 2
            Dim nota = NovaNota(lic, numeros(i), Today.AddDays(-3 + i))
            Sql("UPDATE invoice SET statuscomferece=@p1 WHERE id=@p0", nota, status(i))
            For s = 1 To anexos(i)
                ' Each attachment gets its own sequence number, from 1 up to that invoice's count.
                Sql("INSERT INTO invoice_attach (licensed_id, number, serie, sequence, attach, extension, inscription) SELECT licensed_id, number, serie, @p1, '\x00'::bytea, 'pdf', clientinscriptiononclient FROM invoice WHERE id=@p0", nota, s)
            Next
        Next
        Using msgs As New Mensagens
            Dim frm = ConsultarNotas(lic, Today.AddDays(-5), Today)
            ' Row index -1 is the header row.
            Dim cabecalho = Sub(coluna As DataGridViewColumn) Invocar(frm.dtgDados, "OnColumnHeaderMouseClick", New DataGridViewCellMouseEventArgs(coluna.Index, -1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
            ' The first click on the attachment header sorts by count ascending, 0, 1, 2, giving
            ' n0, n2, n1. A second click reverses it to n1, n2, n0.
            cabecalho(frm.anexo)
            Assert.Equal({numeros(0), numeros(2), numeros(1)}, Coluna(frm.dtgDados, "numero"))
            cabecalho(frm.anexo)
            Assert.Equal({numeros(1), numeros(2), numeros(0)}, Coluna(frm.dtgDados, "numero"))
            ' Sorting by conferenciaXML puts "X" first, then "D", then the null status.
            cabecalho(frm.conferenciaXML)
            Assert.Equal({numeros(2), numeros(0), numeros(1)}, Coluna(frm.dtgDados, "numero"))
        End Using
    End Sub

    ''' <summary>
    ''' A client rule gives 3.5 and a product rule gives 7.25, and the result is the larger, 7.25.
    ''' Adding a pxc rule of 9 raises the result to 9. A licensee with no rules gets 0.
    ''' </summary>
    <Fact>
    Public Sub ValidaRoyaltiesDaOMaiorPercentualDasRegrasDoLicenciado()
        Dim lic = NovoLicenciado()
        Dim regraCliente = Sql("INSERT INTO sim_regra_royalties_cliente (sim_licensed_id, sim_nome) VALUES (@p0, 'Clientes') RETURNING id", lic)
        Sql("INSERT INTO sim_regra_clientes (sim_regra_id, sim_royalties) VALUES (@p0, 3.5)", regraCliente)
        Dim regraProduto = Sql("INSERT INTO sim_regra_royalties_produto (sim_licensed_id) VALUES (@p0) RETURNING id", lic)
        Sql("INSERT INTO sim_regra_produtos (sim_regra_id, sim_royalties) VALUES (@p0, 7.25)", regraProduto)
        Using conn = Conectar()
            Assert.Equal(7.25D, GalrovioMod.validaRoyalties(conn, lic))
            Dim regraPxc = Sql("INSERT INTO sim_regra_royalties_pxc (sim_licensed_id) VALUES (@p0) RETURNING id", lic)
            Sql("INSERT INTO sim_regra_pxc (sim_regra_id, sim_royalties) VALUES (@p0, 9)", regraPxc)
            Assert.Equal(9D, GalrovioMod.validaRoyalties(conn, lic))
            Assert.Equal(0D, GalrovioMod.validaRoyalties(conn, NovoLicenciado()))
        End Using
    End Sub
End Class
