Imports System.Reflection
Imports ClosedXML.Excel
Imports SIM_Galrovio

''' <summary>
''' Clients menu and support: client query and record (frmClientes, frmDetalhaCliente), franchises,
''' store groups, exclusive-product rules, and the tickets list with its alert. Screens are opened
''' the way the program opens them: menu items of the shown frmMenu, or their caller's default instance.
''' </summary>
Public Class ClientesTests
    Private Shared Sub Evento(controle As Object, tipo As Type, metodo As String, args As EventArgs)
        ' On... methods are protected, so they are reached through reflection and invoked the way
        ' WinForms raises the event. If the name is not found on tipo, GetMethod returns Nothing
        ' and Invoke throws.
        tipo.GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(controle, {args})
    End Sub

    Private Shared Sub DuploClique(grade As DataGridView, linha As Integer)
        ' The event args name column 0 and the given row, which is what the grids' double-click
        ' handlers receive.
        Evento(grade, GetType(DataGridView), "OnCellDoubleClick", New DataGridViewCellEventArgs(0, linha))
    End Sub

    ''' <summary>
    ''' Returns the index of the first row whose cell matches valor, ignoring case, or -1 if none
    ''' does; &amp; "" turns an empty cell into "" before ToUpper.
    ''' </summary>
    Private Shared Function Linha(grade As DataGridView, coluna As String, valor As String) As Integer
        For Each r As DataGridViewRow In grade.Rows
            If (r.Cells(coluna).Value & "").ToUpper = valor.ToUpper Then Return r.Index
        Next
        Return -1
    End Function

    <Fact>
    Public Sub ConsultaDeClientesListaOClienteEODuploCliqueAbreOCadastroPreenchido()
        Dim cnpj = NovaInscricao()
        ' A new, unique inscription makes the query below return exactly this one client.
        Sql("INSERT INTO client (inscription, corporatename, tradename, active) VALUES (@p0, 'Cliente Consulta ' || @p1, 'Fantasia', TRUE)", cnpj, Unico())
        AbrirPeloMenu(Of frmClientes)(Function(m) m.ConsultaToolStripMenuItem)
        Using r As New Respostas
            Forms.frmClientes.txtCnpjCpf.Text = cnpj
            Forms.frmClientes.btnConsultar.PerformClick()
            Assert.Equal(1, Forms.frmClientes.dtgDados.RowCount)
            ' The double-click opens the default frmDetalhaCliente, filled from the chosen row.
            DuploClique(Forms.frmClientes.dtgDados, 0)
            Assert.True(Forms.frmDetalhaCliente.Visible)
            Assert.StartsWith("Cliente Consulta", Forms.frmDetalhaCliente.txtRazaoSocial.Text)
            Assert.Equal(FormatarCnpjCpf(cnpj), Forms.frmDetalhaCliente.txtCnpjCpf.Text)
            Forms.frmDetalhaCliente.Close()
        End Using
    End Sub

    <Fact>
    Public Sub CadastroDoClienteCarregaCadaCampoQueSalvarGrava()
        Dim colunas = "corporatename, tradename, email, phone, street, state, neighborhood, city, zipcode, country, classification_id, galroviopartner, " &
            "perc_royalties, perc_marketing, valor_servidor, cobrar_sell_out, bloqueio_grande_mercado, bloqueio_canada_epi"
        ' Ids 6 and 80 are franchise classifications, whose save also e-mails; a new one stays clear of them.
        Dim classificacao = CInt(Sql("INSERT INTO classification (name, active) VALUES ('Classe ' || @p0, TRUE) RETURNING id", Unico()))
        Dim id = CInt(Sql("INSERT INTO client (inscription, corporatename, tradename, email, phone, street, state, neighborhood, city, zipcode, country, " &
            "classification_id, galroviopartner, perc_royalties, perc_marketing, valor_servidor, cobrar_sell_out, bloqueio_grande_mercado, bloqueio_canada_epi, active) " &
            "VALUES (@p0, 'Razao Salva', 'Fantasia Salva', 'loja@x.com', '1133334444', 'Rua A, 10', 'SP', 'Centro', 'Santos', '11000-000', 'ARGENTINA', " &
            "@p1, TRUE, 2.5, 1.25, 300, TRUE, TRUE, TRUE, TRUE) RETURNING id", NovaInscricao(), classificacao))
        ' row(...)::text renders all the listed columns as one composite text, so a single
        ' comparison after saving covers each field that the screen loaded and wrote back.
        Dim antes = Sql("SELECT row(" & colunas & ")::text FROM client WHERE id=@p0", id)
        Menu()
        ' Disposing the default instance means the next use of Forms.frmDetalhaCliente gets a new
        ' form, whose loading on Show reads the clientid set just before.
        Forms.frmDetalhaCliente.Dispose()
        Forms.frmDetalhaCliente.clientid = id
        Forms.frmDetalhaCliente.Show()
        ' The partner flag, stored as TRUE, shows as "Sim".
        Assert.Equal("Sim", Forms.frmDetalhaCliente.cbxParceiro.Text)
        Assert.Equal("ARGENTINA", Forms.frmDetalhaCliente.cbxPais.Text)
        Using r As New Respostas
            Forms.frmDetalhaCliente.btnSalvar.PerformClick()
        End Using
        ' Saving sets modificationdate, so this shows that the save ran; the comparison that
        ' follows shows it changed none of the listed columns.
        Assert.True(Sql("SELECT modificationdate IS NOT NULL FROM client WHERE id=@p0", id))
        Assert.Equal(antes, Sql("SELECT row(" & colunas & ")::text FROM client WHERE id=@p0", id))
    End Sub

    <Fact>
    Public Sub CadastroDeCnpjDesconhecidoAvisaENaoDeixaSalvar()
        Menu()
        Forms.frmDetalhaCliente.Dispose()
        ' A fresh inscription matches no client, so showing the form gives "Cliente não
        ' encontrado." and leaves Salvar disabled.
        Forms.frmDetalhaCliente.cnpj = NovaInscricao()
        Using r As New Respostas
            Forms.frmDetalhaCliente.Show()
            Assert.Contains("Cliente não encontrado.", r.Textos)
        End Using
        Assert.False(Forms.frmDetalhaCliente.btnSalvar.Enabled)
        Forms.frmDetalhaCliente.Close()
    End Sub

    ''' <summary>Opens the client's record and clicks Salvar; gives the texts of the message boxes it showed.</summary>
    Private Shared Function SalvarCadastro(id As Integer) As List(Of String)
        Menu()
        Forms.frmDetalhaCliente.Dispose()
        Forms.frmDetalhaCliente.clientid = id
        Forms.frmDetalhaCliente.Show()
        ' The form is shown before Respostas is created, so the returned texts are only those of
        ' the save.
        Using r As New Respostas
            Forms.frmDetalhaCliente.btnSalvar.PerformClick()
            Return r.Textos
        End Using
    End Function

    <Fact>
    Public Sub ClienteSemClassificacaoNaoESalvo()
        Dim id = CInt(Sql("INSERT INTO client (inscription, corporatename, galroviopartner) VALUES (@p0, 'Sem Classe', FALSE) RETURNING id", NovaInscricao()))
        ' The save is refused; modificationdate stays NULL, which shows that nothing was written.
        ' The form is closed here because SalvarCadastro leaves it open.
        Assert.Contains("Informe a classificação do cliente.", SalvarCadastro(id))
        Assert.True(Sql("SELECT modificationdate IS NULL FROM client WHERE id=@p0", id))
        Forms.frmDetalhaCliente.Close()
    End Sub

    <Fact>
    Public Sub RevisaoEscolhidaMostraOClienteNaquelaRevisao()
        Dim cnpj = NovaInscricao()
        Dim id = CInt(Sql("INSERT INTO client (inscription, corporatename) VALUES (@p0, 'Nome Atual') RETURNING id", cnpj))
        ' Two audit revisions of the same client, 5 and 7, with different names and cities.
        Sql("INSERT INTO client_aud (id, rev, inscription, corporatename, city) VALUES (@p0, 5, @p1, 'Nome Antigo', 'Campinas'), (@p0, 7, @p1, 'Nome Atual', 'Santos')", id, cnpj)
        Menu()
        Forms.frmDetalhaCliente.Dispose()
        Forms.frmDetalhaCliente.clientid = id
        Forms.frmDetalhaCliente.Show()
        Dim cbx = Forms.frmDetalhaCliente.cbxRevisao1
        ' The revision combo starts with an empty entry, then lists the revisions newest first: 7,
        ' then 5.
        Assert.Equal({"", "7", "5"}, cbx.Items.Cast(Of Object).Select(Function(i) i.ToString))
        cbx.SelectedItem = "5"
        ' Leaving the combo is what loads the chosen revision into the fields ending in 1.
        Evento(cbx, GetType(Control), "OnLeave", EventArgs.Empty)
        Assert.Equal("Nome Antigo", Forms.frmDetalhaCliente.txtRazaoSocial1.Text)
        Assert.Equal("Campinas", Forms.frmDetalhaCliente.txtCidade1.Text)
        Forms.frmDetalhaCliente.Close()
    End Sub

    <Fact>
    Public Sub FranquiaAbreDaListaESalvaOsCamposDaFranquia()
        Dim cnpj = NovaInscricao()
        ' Classification 6 and an active franchise make the client appear in the Franquias list.
        Dim id = CInt(Sql("INSERT INTO client (inscription, corporatename, classification_id, franquia_ativa, franquia_codigo_galrovio) " &
            "VALUES (@p0, 'Franquia Teste', 6, TRUE, 'F-01') RETURNING id", cnpj))
        Forms.frmFranquias.Dispose()
        Menu().FranquiasToolStripMenuItem.PerformClick()
        Forms.frmFranquias.txtCnpjCpf.Text = cnpj
        Forms.frmFranquias.btnConsultar.PerformClick()
        DuploClique(Forms.frmFranquias.dtgDados, 0)
        Dim detalhe = Forms.frmDetalhaFranquia
        Assert.Equal("F-01", detalhe.txtCodigoGalrovio.Text)
        detalhe.txtAreaAtuacao.Text = "Litoral Sul"
        ' The date picker must be checked to hold a date; the concatenation below gives NULL if
        ' any column is NULL, so the check also shows that the date was saved.
        detalhe.dtpDataVencimento.Checked = True
        detalhe.dtpDataVencimento.Value = New Date(2030, 5, 31)
        Using r As New Respostas
            detalhe.btnSalvar.PerformClick()
        End Using
        ' The date is rendered as text by PostgreSQL, in its ISO default form 2030-05-31; the code
        ' F-01 has to survive the save untouched.
        Assert.Equal("Litoral Sul|2030-05-31|F-01", Sql("SELECT franquia_area_atuacao || '|' || franquia_data_vencimento || '|' || franquia_codigo_galrovio FROM client WHERE id=@p0", id))
        ' The list row is refreshed with the saved area after Salvar.
        Assert.Equal("Litoral Sul", Forms.frmFranquias.dtgDados("cAreaAtuacao", 0).Value)
    End Sub

    <Fact>
    Public Sub GrupoDeLojasNovoSalvoApareceNaListaEODuploCliqueAbreOGrupo()
        Dim licenciado = "Lic Grupo " & Unico()
        Dim licId = CInt(Sql("INSERT INTO licensed (name) VALUES (@p0) RETURNING id", licenciado))
        ' Without clients: frmCadastrarGrupoLoja can't yet show a group's clients under Mono (it
        ' looks up column "nome", named "Nome").
        Dim existente = "EXISTENTE " & Unico()
        ' The group's id is given explicitly as MAX(id) + 1, so the new group gets the next id.
        Dim idExistente = CInt(Sql("INSERT INTO sim_grupo_loja (id, sim_nome, sim_descricao, sim_licensed_id) " &
            "SELECT COALESCE(MAX(id), 0) + 1, @p0, 'Grupo antigo', @p1 FROM sim_grupo_loja RETURNING id", existente, licId))
        Dim nome = "GRUPO " & Unico()
        Forms.frmGruposLoja.Dispose()
        Menu().GruposDeLojaToolStripMenuItem.PerformClick()
        Forms.frmGruposLoja.btnNovo.PerformClick()
        Dim editor = Forms.frmCadastrarGrupoLoja
        ' The editor proposes the id that follows the highest one, so a new group right after the
        ' existing one gets idExistente + 1.
        Assert.Equal(CStr(idExistente + 1), editor.lblId.Text)
        editor.txtName.Text = nome
        editor.txtDescricao.Text = "Lojas do teste"
        editor.cbxLicenciado.SelectedItem = editor.cbxLicenciado.Items.Cast(Of MeuItemData).Single(Function(x) x.Valor = licId)
        ' Rows are added straight to the grid: inscription, name, discount 5 and the flag True.
        editor.dtgGrupoClientes.Rows.Add(NovaInscricao(), "Loja 1", 5, True)
        editor.dtgGrupoClientes.Rows.Add(NovaInscricao(), "Loja 2", 5, True)
        Using r As New Respostas
            editor.btnSalvar.PerformClick()
        End Using
        Dim lista = Forms.frmGruposLoja.dtgGrupos
        Dim i = Linha(lista, "nome", nome)
        Assert.Equal(licenciado, lista("licenciado", i).Value)
        ' The list counts the saved clients, two here, as a Long.
        Assert.Equal(2L, lista("clientes", i).Value)
        ' A double-click on the other group opens it in the editor with its own id and name.
        DuploClique(lista, Linha(lista, "nome", existente))
        Assert.Equal(CStr(idExistente), Forms.frmCadastrarGrupoLoja.lblId.Text)
        Assert.Equal(existente, Forms.frmCadastrarGrupoLoja.txtName.Text)
        Forms.frmCadastrarGrupoLoja.Close()
    End Sub

    <Fact>
    Public Sub PlanilhaImportadaCriaOGrupoEIgnoraCnpjInvalido()
        Dim licId = CInt(Sql("INSERT INTO licensed (name) VALUES ('Lic Importa ' || @p0) RETURNING id", Unico()))
        Dim grupo = "IMPORTADO " & Unico()
        Dim arquivo = IO.Path.Combine(IO.Path.GetTempPath(), "grupos-" & Unico() & ".xlsx")
        Using livro As New XLWorkbook()
            Dim planilha = livro.AddWorksheet("Plan1")
            ' Row 1 is the header; rows 2 and 3 hold the same group, one with a punctuated
            ' inscription and one, "123", that is not a valid inscription.
            planilha.Cell(1, 1).Value = "CNPJ" : planilha.Cell(1, 2).Value = "Grupo" : planilha.Cell(1, 3).Value = "Descrição"
            planilha.Cell(2, 1).Value = "11.222.333/0001-81" : planilha.Cell(2, 2).Value = grupo : planilha.Cell(2, 3).Value = "Da planilha"
            planilha.Cell(3, 1).Value = "123" : planilha.Cell(3, 2).Value = grupo : planilha.Cell(3, 3).Value = "Da planilha"
            livro.SaveAs(arquivo)
        End Using
        Forms.frmGruposLoja.Dispose()
        Menu().GruposDeLojaToolStripMenuItem.PerformClick()
        ' The import is called with the path directly instead of going through a file dialog.
        Forms.frmGruposLoja.importarPlanilha(arquivo)
        Dim importar = Forms.frmImportarGrupoLoja
        Assert.Equal(2, importar.dtgDados.RowCount)
        ' The header row gives no grid row, so there are two rows; the invalid inscription in the
        ' second row is shown in red.
        Assert.Equal(System.Drawing.Color.Red, importar.dtgDados("cCnpj", 1).Style.ForeColor)
        importar.cbxLicenciado.SelectedItem = importar.cbxLicenciado.Items.OfType(Of MeuItemData).Single(Function(i) i.Valor = licId)
        Using r As New Respostas
            importar.btnSalvar.PerformClick()
        End Using
        ' Only the valid row is saved, and its inscription is stored without punctuation:
        ' "11.222.333/0001-81" becomes "11222333000181".
        Assert.Equal("11222333000181", Sql("SELECT string_agg(c.inscription, ',') FROM sim_grupo_loja g JOIN sim_grupo_loja_clientes c ON c.sim_grupo_loja_id=g.id WHERE g.sim_nome=@p0 AND g.sim_licensed_id=@p1", grupo, licId))
        Assert.True(Linha(Forms.frmGruposLoja.dtgGrupos, "nome", grupo) >= 0)
    End Sub

    <Fact>
    Public Sub VendasExclusivasPedemOLicenciadoListamARegraSalvaEExcluem()
        Dim licenciado = "Lic Exclusivo " & Unico()
        Dim licId = CInt(Sql("INSERT INTO licensed (name) VALUES (@p0) RETURNING id", licenciado))
        Forms.frmProdutosExclusivos.Dispose()
        Menu().VendasExclusivasToolStripMenuItem.PerformClick()
        Dim lista = Forms.frmProdutosExclusivos
        Using r As New Respostas
            lista.btnNovo.PerformClick()
            ' Without a licensee, Novo is refused with a message.
            Assert.Contains("Informe o licenciado.", r.Textos)
        End Using
        lista.cbxLicenciado.SelectedItem = lista.cbxLicenciado.Items.OfType(Of MeuItemData).Single(Function(i) i.Valor = licId)
        lista.btnConsultar.PerformClick()
        ' The new licensee has no rules yet.
        Assert.Equal(0, lista.dtgRegras.RowCount)
        lista.btnNovo.PerformClick()
        Dim regra = Forms.frmProdutoExclusivoRegra
        ' The rule editor takes the licensee already chosen in the list.
        Assert.Equal(licenciado, regra.cbxLicenciado.Text)
        regra.cbxEstado.SelectedItem = "SP"
        regra.cbxCategoria.SelectedIndex = 0
        regra.chkSubCategoria.SetItemChecked(0, True) ' the blank entry
        regra.txtDescricao.Text = "Exclusivo litoral"
        Using r As New Respostas
            regra.btnSalvar.PerformClick()
        End Using
        Assert.Equal(1, lista.dtgRegras.RowCount)
        ' The description is saved in upper case, and the list shows the new rule right after the
        ' save.
        Assert.Equal("EXCLUSIVO LITORAL", lista.dtgRegras("descricao", 0).Value)
        Assert.Equal("SP", lista.dtgRegras("estado", 0).Value)
        Using r As New Respostas
            lista.btnExcluir.PerformClick()
        End Using
        ' Excluir removes the current rule from both the table and the list.
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM produto_exclusivo_regra WHERE licensed_id=@p0", licId))
        Assert.Equal(0, lista.dtgRegras.RowCount)
    End Sub

    <Fact>
    Public Sub ChamadosListaOsChamadosDoUsuarioEODuploCliqueAbreOChamado()
        Dim assunto = "CHAMADO " & Unico()
        Dim id = CInt(Sql("INSERT INTO chamado (descricao, grupo, tipo, situacao, usuario_abertura_id, usuario_responsavel_id, data_abertura) " &
            "VALUES (@p0, 'SIM', 'DUVIDA', '2', 1, 1, now()) RETURNING id", assunto))
        Forms.frmChamados.Dispose()
        Menu().ChamadosToolStripMenuItem.PerformClick()
        Dim grade = Forms.frmChamados.dtgChamados
        Dim i = Linha(grade, "descricao", assunto)
        ' Status '2' is shown as ENCAMINHADO, and responsible user 1 as "Administrador".
        Assert.Equal("ENCAMINHADO", grade("situacao", i).Value)
        Assert.Equal("Administrador", grade("usuarioResponsavel", i).Value)
        DuploClique(grade, i)
        ' A double-click opens the ticket editor with the id and type of that row.
        Assert.Equal(CStr(id), Forms.frmCadastrarChamado.lblId.Text)
        Assert.Equal("DUVIDA", Forms.frmCadastrarChamado.cbxTipo.Text)
        Forms.frmCadastrarChamado.Close()
    End Sub

    <Fact>
    Public Sub EncaminharChamadoGravaOResponsavelNaLinhaENoBanco()
        Dim assunto = "ENCAMINHAR " & Unico()
        Dim id = CInt(Sql("INSERT INTO chamado (descricao, grupo, tipo, situacao, usuario_abertura_id, data_abertura) " &
            "VALUES (@p0, 'SIM', 'PROBLEMA', '1', 1, now()) RETURNING id", assunto))
        Forms.frmChamados.Dispose()
        Menu().ChamadosToolStripMenuItem.PerformClick()
        Dim grade = Forms.frmChamados.dtgChamados
        ' The current cell is set on the ticket's row so that Encaminhar acts on it.
        grade.CurrentCell = grade("id", Linha(grade, "descricao", assunto))
        ' frmEncaminharChamado is modal: the responsible user is chosen and confirmed from inside its loop.
        Dim relogio As New Timer With {.Interval = 50}
        AddHandler relogio.Tick, Sub()
                                     Dim encaminhar = Application.OpenForms.OfType(Of frmEncaminharChamado).FirstOrDefault()
                                     ' Ticks that arrive before the dialog is shown do nothing.
                                     If encaminhar Is Nothing OrElse Not encaminhar.Visible Then Exit Sub
                                     ' The timer is stopped first so that no later tick fills or
                                     ' confirms the dialog again.
                                     relogio.Stop()
                                     encaminhar.cbxUsuario.SelectedItem = "Administrador-1"
                                     encaminhar.btnConfirmar.PerformClick()
                                 End Sub
        Using r As New Respostas
            relogio.Start()
            Forms.frmChamados.btnEncaminhar.PerformClick()
        End Using
        ' Forwarding sets status '2' and responsible user 1 in the table, and the list row shows
        ' the same values.
        Assert.Equal("2|1", Sql("SELECT situacao || '|' || usuario_responsavel_id FROM chamado WHERE id=@p0", id))
        Dim i = Linha(grade, "descricao", assunto)
        Assert.Equal("ENCAMINHADO", grade("situacao", i).Value)
        Assert.Equal("Administrador", grade("usuarioResponsavel", i).Value)
    End Sub

    ''' <summary>Consulta opens a client with a double-click, Atualizar Receita and Franquias with Enter; no row changes.</summary>
    <Fact>
    Public Sub ClienteAbertoDaConsultaDaReceitaEDasFranquiasNaoMudaNenhumaLinha()
        Dim cnpj = NovaInscricao()
        Sql("INSERT INTO client (inscription, corporatename, classification_id, franquia_ativa, active) VALUES (@p0, 'Cliente Aberto', 6, TRUE, TRUE)", cnpj)
        ' A client with an empty inscription and inactive; the last check shows that opening the
        ' other client on three screens leaves this row inactive.
        Dim semInscricao = CInt(Sql("INSERT INTO client (inscription, corporatename, active) VALUES ('', 'Sem Inscricao', FALSE) RETURNING id"))
        Dim consulta = AbrirPeloMenu(Of frmClientes)(Function(m) m.ConsultaToolStripMenuItem)
        Dim receita = AbrirPeloMenu(Of frmClientesReceita)(Function(m) m.AtualizarReceitaToolStripMenuItem)
        Dim franquias = AbrirPeloMenu(Of frmFranquias)(Function(m) m.FranquiasToolStripMenuItem)
        ' The state combo of Franquias lists each state once.
        Assert.Equal(franquias.cbxEstado.Items.Count, franquias.cbxEstado.Items.Cast(Of Object).Distinct().Count())
        TestDb.Evento(receita.dtgDados, "OnKeyDown", New KeyEventArgs(Keys.Enter)) ' on the still empty list
        receita.cbxCidade.SelectedIndex = -1 ' Load leaves "Todos" there, which Consultar takes for a city.
        ' Each tuple holds a screen's inscription box, query button and grid.
        For Each tela In {(consulta.txtCnpjCpf, consulta.btnConsultar, consulta.dtgDados), (receita.txtCnpjCpf, receita.btnConsultar, receita.dtgDados),
                          (franquias.txtCnpjCpf, franquias.btnConsultar, franquias.dtgDados)}
            Dim grade = tela.Item3
            ' The screens sit on tabs of the menu; the form's parent is its tab page, which is
            ' selected before the query.
            Menu().tbcGuias.SelectedTab = grade.FindForm().Parent
            tela.Item1.Text = cnpj
            tela.Item2.PerformClick()
            ' The current cell is placed on row 0 so that Enter acts on that row.
            grade.CurrentCell = grade("cnpjCpf", 0)
            ' Consulta opens the client with a double-click; the other two screens open it with
            ' Enter.
            If grade Is consulta.dtgDados Then DuploClique(grade, 0) Else TestDb.Evento(grade, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal(FormatarCnpjCpf(cnpj), Forms.frmDetalhaCliente.txtCnpjCpf.Text)
            Forms.frmDetalhaCliente.Close()
        Next
        Assert.False(CBool(Sql("SELECT active FROM client WHERE id=@p0", semInscricao)))
    End Sub

    <Fact>
    Public Sub ConsultaRfLoteAtualizaTodosOsClientesDaLista()
        Dim classificacao = CInt(Sql("INSERT INTO classification (name, active) VALUES ('Grande Mercado ' || @p0, TRUE) RETURNING id", Unico()))
        Dim lic = CInt(Sql("INSERT INTO licensed (name, grande_mercado) VALUES ('Lic GM ' || @p0, TRUE) RETURNING id", Unico()))
        Dim ids As New List(Of Integer)
        ' The closed-down client comes first in the list and is left as it is.
        For Each cnpj In {"98765432000198", "11222333000181", "45678901000175", "20212223000120"}
            ' Only the first client, the one checked as closed down, is named "A baixada"; the
            ' three others are named "A consultar". Each gets an order of the licensee flagged as
            ' a large market.
            ids.Add(CInt(Sql("INSERT INTO client (inscription, corporatename, classification_id) VALUES (@p0, @p1, @p2) RETURNING id", cnpj, If(ids.Count = 0, "A baixada", "A consultar"), classificacao)))
            Sql("INSERT INTO orders (licensed_id, code, emissiondate, clientinscriptiononclient) VALUES (@p0, @p1, @p2, @p3)", lic, Unico(), Today, cnpj)
        Next
        Dim tela = AbrirPeloMenu(Of frmClassificarClientesGrandeMercado)(Function(m) m.ClassificarGrandeMercadoToolStripMenuItem)
        tela.cbxClassificacao.SelectedItem = tela.cbxClassificacao.Items.OfType(Of MeuItemData).Single(Function(i) i.Valor = classificacao)
        tela.btnConsultar.PerformClick()
        Assert.Equal(4, tela.dtgDados.RowCount)
        Using r As New Respostas
            tela.btnConsultaLote.PerformClick()
            ' The first client gives "Cliente baixado." and keeps its name; the batch then ends
            ' with "Concluído".
            Assert.Equal({"Cliente baixado.", "Concluído"}, r.Textos)
        End Using
        ' The three other clients now carry the corporate names that the lookup returned.
        Assert.Equal({"A baixada", "CALCADOS MODELO LTDA", "PASSO CERTO COMERCIO DE CALCADOS EIRELI", "GRANDE MERCADO DO SUL S.A."},
                     ids.Select(Function(id) CStr(Sql("SELECT corporatename FROM client WHERE id=@p0", id))))
    End Sub

    <Fact>
    Public Sub DescontosImportadosEDigitadosDepoisGuardamOValor()
        Dim licId = CInt(Sql("INSERT INTO licensed (name) VALUES ('Lic Desconto ' || @p0) RETURNING id", Unico()))
        Dim arquivo = IO.Path.Combine(IO.Path.GetTempPath(), "descontos-" & Unico() & ".xlsx")
        Using livro As New XLWorkbook()
            Dim planilha = livro.AddWorksheet("Plan1")
            planilha.Cell(1, 1).Value = "CNPJ" : planilha.Cell(1, 2).Value = "Desconto"
            ' The first two discounts are numbers; the third is text with a decimal comma.
            planilha.Cell(2, 1).Value = "11222333000181" : planilha.Cell(2, 2).Value = 5.5
            planilha.Cell(3, 1).Value = "45678901000175" : planilha.Cell(3, 2).Value = 1
            planilha.Cell(4, 1).Value = "20212223000120" : planilha.Cell(4, 2).Value = "3,5" ' typed as text
            livro.SaveAs(arquivo)
        End Using
        Dim nome = "DESCONTOS " & Unico()
        Forms.frmGruposLoja.Dispose()
        Menu().GruposDeLojaToolStripMenuItem.PerformClick()
        Forms.frmGruposLoja.btnNovo.PerformClick()
        Dim editor = Forms.frmCadastrarGrupoLoja
        ' Respostas is given the spreadsheet path, which serves as the file chosen when the import
        ' button asks for one.
        Using r As New Respostas(arquivo)
            editor.btnImportarExcel.PerformClick()
        End Using
        ' Row 1 holds the second inscription of the sheet; its imported 1 is replaced by the typed
        ' "2,5".
        editor.dtgGrupoClientes("desconto", 1).Value = "2,5"
        editor.txtName.Text = nome
        editor.txtDescricao.Text = "Descontos do teste"
        editor.cbxLicenciado.SelectedItem = editor.cbxLicenciado.Items.Cast(Of MeuItemData).Single(Function(x) x.Valor = licId)
        Using r As New Respostas
            editor.btnSalvar.PerformClick()
        End Using
        ' Ordered by inscription, 11222333000181 gives 5.5, 20212223000120 gives 3.5 and
        ' 45678901000175 gives 2.5: the comma text is read as 3.5, and the typed value replaces
        ' the imported one.
        Assert.Equal("5.5|3.5|2.5", Sql("SELECT string_agg(c.sim_desconto::text, '|' ORDER BY c.inscription) FROM sim_grupo_loja g JOIN sim_grupo_loja_clientes c ON c.sim_grupo_loja_id=g.id WHERE g.sim_nome=@p0", nome))
    End Sub

    <Fact>
    Public Sub BairrosDeUmaCidadeComAcentoListamOsBairrosDela()
        Dim licId = CInt(Sql("INSERT INTO licensed (name) VALUES ('Lic Bairros ' || @p0) RETURNING id", Unico()))
        Dim sufixo = Unico()
        ' The city is stored with an accent and a lower-case suffix; the rule's combo lists it in
        ' upper case without the accent, as chosen below.
        Sql("INSERT INTO client (inscription, corporatename, state, city, neighborhood, active) VALUES (@p0, 'Loja Bairro', 'SP', @p1, 'Jardim São José', TRUE)", NovaInscricao(), "São Bento " & sufixo.ToLower)
        Forms.frmProdutosExclusivos.Dispose()
        Menu().VendasExclusivasToolStripMenuItem.PerformClick()
        Dim lista = Forms.frmProdutosExclusivos
        lista.cbxLicenciado.SelectedItem = lista.cbxLicenciado.Items.OfType(Of MeuItemData).Single(Function(i) i.Valor = licId)
        lista.btnNovo.PerformClick()
        Dim regra = Forms.frmProdutoExclusivoRegra
        regra.cbxEstado.SelectedItem = "SP"
        regra.cbxCidade.SelectedItem = "SAO BENTO " & sufixo
        Dim bairros As String() = Nothing
        Using r As New Respostas
            ' When the picker opens, the handler records its items, ticks the first one and
            ' confirms.
            r.Quando(Of frmSelecionaCidade)(Sub(f)
                                                bairros = f.chkCidades.Items.Cast(Of String).ToArray()
                                                f.chkCidades.SetItemChecked(0, True)
                                                f.Button1.PerformClick()
                                            End Sub)
            ' A click on the neighbourhoods box opens the picker for the chosen city.
            TestDb.Evento(regra.txtBairros, "OnClick", EventArgs.Empty)
        End Using
        Assert.Equal({"JARDIM SAO JOSE"}, bairros)
        ' The chosen neighbourhood is written in upper case without accents and followed by a
        ' comma.
        Assert.Equal("JARDIM SAO JOSE,", regra.txtBairros.Text)
        ' A typed city with no clients still lists the neighbourhood already chosen.
        regra.cbxCidade.Text = "cidade sem clientes " & sufixo
        ' Leaving the combo is what makes the typed city take effect.
        TestDb.Evento(regra.cbxCidade, "OnLeave", EventArgs.Empty)
        Using r As New Respostas
            r.Quando(Of frmSelecionaCidade)(Sub(f)
                                                bairros = f.chkCidades.Items.Cast(Of String).ToArray()
                                                ' This time the picker is confirmed without ticking
                                                ' anything; it still lists the neighbourhood chosen
                                                ' before.
                                                f.Button1.PerformClick()
                                            End Sub)
            TestDb.Evento(regra.txtBairros, "OnClick", EventArgs.Empty)
        End Using
        Assert.Equal({"JARDIM SAO JOSE"}, bairros)
    End Sub

    <Fact>
    Public Sub AtualizarReceitaDeQuemNaoIncluiClientesListaSoOsValidos()
        ' The first 12 digits are shared by the two clients inserted next, which differ only in
        ' their last two digits.
        Dim raiz = NovaInscricao().Substring(0, 12)
        Sql("INSERT INTO client (inscription, corporatename, validated) VALUES (@p0, 'Valido', TRUE), (@p1, 'Invalido', FALSE)", raiz & "01", raiz & "02")
        Menu().usuarioLogadoID = 0
        Try
            Dim receita = AbrirPeloMenu(Of frmClientesReceita)(Function(m) m.AtualizarReceitaToolStripMenuItem)
            ' With the logged user's id set to 0, a query by the shared prefix lists only the
            ' validated client.
            receita.txtCnpjCpf.Text = raiz
            receita.btnConsultar.PerformClick()
            Assert.Equal({"Valido"}, receita.dtgDados.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("razaoSocial").Value))
        Finally
            ' The id is restored in Finally, so later tests run as user 1 even if an assert fails.
            Menu().usuarioLogadoID = 1
        End Try
    End Sub

    ''' <summary>Atualizar Receita > Consulta RF Lote: one store, a client of two licensees (a row each), fills both rows.</summary>
    <Fact>
    Public Sub ConsultaRfLoteDeDuasLinhasComOMesmoCnpjPreencheAsDuas()
        Const cnpj = "31323334000120"
        ' Two rows with the same inscription, kept in ids for the check at the end.
        Dim ids = Enumerable.Range(0, 2).Select(Function(i) CInt(Sql("INSERT INTO client (inscription, corporatename, active) VALUES (@p0, 'A consultar', TRUE) RETURNING id", cnpj))).ToArray()
        Dim receita = AbrirPeloMenu(Of frmClientesReceita)(Function(m) m.AtualizarReceitaToolStripMenuItem)
        receita.cbxCidade.SelectedIndex = -1
        receita.txtCnpjCpf.Text = cnpj
        receita.btnConsultar.PerformClick()
        For Each linha As DataGridViewRow In receita.dtgDados.Rows
            ' Every row is ticked so that the batch takes both of them.
            linha.Cells(receita.cCheck.Index).Value = True
        Next
        Using r As New Respostas
            receita.Button1.PerformClick()
            Assert.Equal({"Concluído"}, r.Textos)
        End Using
        ' Neither row keeps the name "A consultar": both were filled from the one lookup.
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM client WHERE id = ANY(@p0) AND corporatename='A consultar'", ids))
    End Sub

    <Fact>
    Public Sub FranquiaSalvaAvisaODestinatarioDaConfiguracao()
        Dim nome = "FRANQUIA" & Unico() ' Without spaces: the subject comes Q-encoded, spaces as =20.
        SalvarCadastro(CInt(Sql("INSERT INTO client (inscription, corporatename, classification_id, galroviopartner) VALUES (@p0, @p1, 6, FALSE) RETURNING id", NovaInscricao(), nome)))
        ' Looks in the .eml files of the mail stub for one whose recipient header names the
        ' configured address and whose text contains the client's name.
        Assert.Contains(IO.Directory.GetFiles(IO.Path.Combine(ServicosTests.StubDir, "mail"), "*.eml").Select(AddressOf IO.File.ReadAllText),
                        Function(m) m.Contains("X-Stub-Rcpt-To: franquias@simgalrovio.local" & vbCrLf) AndAlso m.Contains(nome))
    End Sub

    <Fact>
    Public Sub AvisoDeChamadoAbreOsChamadosEDeixaDeAvisar()
        Dim menu = TestDb.Menu()
        Sql("DELETE FROM chamado_aviso WHERE usuario_id=1")
        ' Removing this user's notices first leaves exactly one pending notice for user 1.
        Sql("INSERT INTO chamado_aviso (usuario_id, pendente) VALUES (1, 1)")
        ' Disposing first means that the click has to create the tickets screen and show it.
        Forms.frmChamados.Dispose()
        Evento(menu.lblChamadoPendente, GetType(Control), "OnClick", EventArgs.Empty)
        ' The click deletes the notice, selects the Chamados tab with the current default
        ' frmChamados as its first control, and hides the label.
        Assert.Equal(0L, Sql("SELECT COUNT(*) FROM chamado_aviso WHERE usuario_id=1"))
        Assert.Equal("Chamados", menu.tbcGuias.SelectedTab.Text)
        Assert.Same(Forms.frmChamados, menu.tbcGuias.SelectedTab.Controls(0))
        Assert.False(menu.lblChamadoPendente.Visible)
    End Sub
End Class
