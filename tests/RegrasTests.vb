Imports System.Reflection
Imports SIM_Galrovio

''' <summary>
''' Regras de Royalties, Regras de Marketing and Planejamentos: the rule lists, the client rule
''' editors, the product rule lists, the rules' observations and attachments, and the planning lists
''' with their editors, each opened through its frmMenu item.
''' </summary>
Public Class RegrasTests
    ''' <summary>
    ''' Returns the last open form of type T in Application.OpenForms, so after a screen opens a
    ''' second copy of the same type, the newest one is used. Last throws if none of that type is
    ''' open, which fails the test at the step that should have opened it.
    ''' </summary>
    Private Shared Function Aberta(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T).Last()
    End Function

    ''' <summary>
    ''' Invokes the grid's protected OnCellDoubleClick, or OnCellContentDoubleClick when conteudo is
    ''' True, through reflection, so the screen's handlers run as if the user had double-clicked
    ''' that cell. The column is found by name and turned into its index. NonPublic and Instance are
    ''' needed because these methods are protected instance members.
    ''' </summary>
    Private Shared Sub DuploClique(dtg As DataGridView, coluna As String, linha As Integer, Optional conteudo As Boolean = False)
        GetType(DataGridView).GetMethod(If(conteudo, "OnCellContentDoubleClick", "OnCellDoubleClick"), BindingFlags.NonPublic Or BindingFlags.Instance) _
            .Invoke(dtg, {New DataGridViewCellEventArgs(dtg.Columns(coluna).Index, linha)})
    End Sub

    ''' <summary>
    ''' Sets CurrentCell to the coluna cell of the one row whose value in that column matches valor.
    ''' Both sides are joined with "", so Nothing compares as an empty string and an Integer id
    ''' matches its text form. Single throws when no row, or more than one row, matches.
    ''' </summary>
    Private Shared Sub Selecionar(dtg As DataGridView, coluna As String, valor As Object)
        dtg.CurrentCell = dtg.Rows.Cast(Of DataGridViewRow).Single(Function(r) (r.Cells(coluna).Value & "") = (valor & "")).Cells(coluna)
    End Sub

    ''' <summary>
    ''' Selects the first item whose text starts with inicio. Callers pass text such as the licensee
    ''' id followed by "-", so id 37 matches "37-..." but not "370-...". First throws when no item
    ''' matches.
    ''' </summary>
    Private Shared Sub Escolher(cbx As ComboBox, inicio As String)
        cbx.SelectedItem = cbx.Items.Cast(Of Object).First(Function(i) i.ToString.StartsWith(inicio))
    End Sub

    ''' <summary>A control of the screen by its name, for code that serves screens of several types.</summary>
    Private Shared Function Controle(Of T As Control)(tela As Form, nome As String) As T
        ' Searches all nested controls, because the third argument of Controls.Find is True.
        ' Single throws when the name is missing or appears more than once.
        Return CType(tela.Controls.Find(nome, True).Single(), T)
    End Function

    ''' <summary>A rule of tabela; some rule screens number their rules themselves, so the id is above the highest and the counter's next.</summary>
    Private Shared Function NovaRegra(tabela As String) As Integer
        ' Inserts a rule for a new licensee and returns its id. The id is GREATEST of MAX(id)+1
        ' and nextval of the table's serial sequence, so it stays free both for screens that
        ' number from MAX and for inserts that use the sequence. With MAX 40 and a sequence at 12
        ' the id is 41. On an empty table MAX is NULL, which PostgreSQL's GREATEST ignores, so the
        ' sequence value is used. tabela goes into the SQL text and, as @p1, into
        ' pg_get_serial_sequence.
        Return CInt(Sql("INSERT INTO " & tabela & " (id, sim_licensed_id) SELECT GREATEST(MAX(id) + 1, nextval(pg_get_serial_sequence(@p1, 'id'))), @p0 FROM " & tabela & " RETURNING id", NovoLicenciado(), tabela))
    End Function

    Private Shared Function Unico(prefixo As String) As String
        ' The "N" format gives 32 hex digits without hyphens, and the first 10 are appended, for
        ' example "REGRA TEMP 3f2a9c0b1d". Each test's rows can then be found by name even when
        ' earlier runs left rows with the same prefix.
        Return prefixo & " " & Guid.NewGuid.ToString("N").Substring(0, 10)
    End Function

    Private Shared Function NovoLicenciado() As Integer
        ' Each call creates a separate licensee with a unique name and sim_royalties 5, so a test
        ' only sees its own clients, rules and plans.
        Return CInt(Sql("INSERT INTO licensed (name, sim_royalties) VALUES (@p0, 5) RETURNING id", Unico("Licenciado Regras")))
    End Function

    Private Shared Function NovoCliente(licenciado As Integer, nome As String) As String
        ' The unique integration id is also written as the inscription. It is returned because the
        ' rule tables find clients by integration id.
        Dim integracao = Unico("INT")
        Sql("INSERT INTO client (licensed_id, integrationid, tradename, inscription, active) VALUES (@p0, @p1, @p2, @p3, TRUE)", licenciado, integracao, nome, integracao)
        Return integracao
    End Function

    Private Shared Function NovoTipoNota() As Integer
        ' Creates a note type with a unique sim_tipo and movement 'S', and returns its id for the
        ' rule grids.
        Return CInt(Sql("INSERT INTO sim_tipo_nota (sim_tipo, sim_tipo_movimento) VALUES (@p0, 'S') RETURNING id", Unico("Tipo")))
    End Function

    <Fact>
    Public Sub ClienteCriaRegraAguardandoAprovacaoQueAparecerNaLista()
        ' Flow: Novo on the temporary client rule list opens the editor. Name, licensee and one
        ' client row at 3 are filled in and saved. The rule must then be in the database, with the
        ' client's rate, and be listed in the list's grid.
        Dim licenciado = NovoLicenciado()
        Dim integracao = NovoCliente(licenciado, "Loja Regra Temp")
        Dim nome = Unico("REGRA TEMP")
        Using r As New Respostas, lista = AbrirPeloMenu(Of frmRoyaltiesClienteTemp)(Function(m) m.ClienteToolStripMenuItem)
            lista.btnNovo.PerformClick()
            Dim editor = Aberta(Of frmCadastrarRoyaltiesClienteTemp)()
            editor.txtNome.Text = nome
            editor.txtDescricao.Text = "Regra do teste"
            Escolher(editor.cbxLicenciado, licenciado & "-")
            ' Values go into the grid's columns in order: id 0, integration id, trade name,
            ' royalty 3, then True.
            editor.dtgRegraClientes.Rows.Add(0, integracao, "Loja Regra Temp", 3D, True)
            editor.btnSalvar.PerformClick()

            Assert.Contains("Regra cadastrada com sucesso.", r.Textos)
            ' sim_nome is unique because of Unico, so this lookup finds the one saved rule. Its id
            ' is then checked against the client row and against the list.
            Dim id = CInt(Sql("SELECT id FROM sim_regra_royalties_cliente_temp WHERE sim_nome = @p0", nome))
            Assert.Equal(3D, CDec(Sql("SELECT sim_royalties FROM sim_regra_clientes_temp WHERE sim_regra_id = @p0 AND sim_client_integrationid = @p1", id, integracao)))
            Selecionar(lista.dtgRegras, "nome", nome)
            Assert.Equal(id, lista.dtgRegras.CurrentRow.Cells("id").Value)
        End Using
    End Sub

    <Fact>
    Public Sub TipoNotaCriaRegraPeloNovoEAbreParaEdicaoPelaLista()
        Dim licenciado = NovoLicenciado()
        Dim tipoNota = NovoTipoNota()
        Dim nome = Unico("Regra Tipo")
        Using r As New Respostas, lista = AbrirPeloMenu(Of frmRoyaltiesTipoNota)(Function(m) m.TipoNotaToolStripMenuItem)
            lista.btnNovo.PerformClick()
            Dim editor = Aberta(Of frmCadastrarRoyaltiesTipoNota)()
            editor.txtNome.Text = nome
            editor.txtDescricao.Text = "Regra do teste"
            Escolher(editor.cbxLicenciado, Sql("SELECT name FROM licensed WHERE id = @p0", licenciado))
            editor.cbxTipoPessoa.SelectedItem = "J"
            editor.txtRoyaltySugerido.Text = "2"
            ' A double-click on the content of the new type's row in the available types grid adds
            ' that type to the rule. The row is found by tipoNotaID, so other types in the grid
            ' don't matter.
            DuploClique(editor.dtgTipoNotas, "tipoNota", editor.dtgTipoNotas.Rows.Cast(Of DataGridViewRow).Single(Function(l) l.Cells("tipoNotaID").Value = tipoNota).Index, True)
            editor.btnSalvar.PerformClick()

            Assert.Contains("Regra cadastrada com sucesso.", r.Textos)
            ' The licensee is part of the filter too, and the multiplier 2 typed in
            ' txtRoyaltySugerido must be the value stored for the type.
            Dim id = CInt(Sql("SELECT id FROM sim_regra_royalties_tipo_nota WHERE sim_nome = @p0 AND sim_licensed_id = @p1", nome, licenciado))
            Assert.Equal(2D, CDec(Sql("SELECT sim_royalties FROM sim_regra_tipo_nota WHERE sim_regra_tipo_nota_id = @p0 AND sim_tipo_nota_id = @p1", id, tipoNota)))
            Selecionar(lista.dtgRegras, "id", id)
            lista.btnEditar.PerformClick()
            editor = Aberta(Of frmCadastrarRoyaltiesTipoNota)()
            Assert.Equal(nome, editor.txtNome.Text)
            ' On reopening, the type appears as the first row of the rule grid, which shows that
            ' Editar loads the saved types.
            Assert.Equal(tipoNota, editor.dtgRegraCadastro("id", 0).Value)
            editor.Close()

            ' The same name in capitals is the same rule.
            lista.btnNovo.PerformClick()
            editor = Aberta(Of frmCadastrarRoyaltiesTipoNota)()
            ' Only the case of the name changes. The save must be refused with the duplicate
            ' message rather than creating a second rule.
            editor.txtNome.Text = nome.ToUpper()
            editor.txtDescricao.Text = "Regra do teste"
            Escolher(editor.cbxLicenciado, Sql("SELECT name FROM licensed WHERE id = @p0", licenciado))
            editor.cbxTipoPessoa.SelectedItem = "J"
            editor.btnSalvar.PerformClick()
            Assert.Contains("Esta regra ja existe no sistema.", r.Textos)
            editor.Close()
        End Using
    End Sub

    <Fact>
    Public Sub MarketingTipoNotaListaARegraEAbreSeuEditor()
        Dim licenciado = NovoLicenciado()
        Dim nome = Unico("REGRA MKT TIPO")
        ' The rule is inserted directly, valid from today to today, so the test only checks that
        ' the marketing list shows it and that Editar opens it.
        Dim id = CInt(Sql("INSERT INTO sim_regra_mkt_royalties_tipo_nota (sim_nome, sim_licensed_id, sim_data_validade_inicial, sim_data_validade_final, sim_tipo_pessoa, sim_active) " &
                          "VALUES (@p0, @p1, @p2, @p2, 'J', TRUE) RETURNING id", nome, licenciado, Today))
        Using r As New Respostas, lista = AbrirPeloMenu(Of frmRoyaltiesMktTipoNota)(Function(m) m.TipoNotaToolStripMenuItem1)
            Selecionar(lista.dtgRegras, "id", id)
            Assert.Equal(nome, lista.dtgRegras.CurrentRow.Cells("nome").Value)
            lista.btnEditar.PerformClick()
            Dim editor = Aberta(Of frmCadastrarRoyaltiesMktTipoNota)()
            Assert.Equal(nome, editor.txtNome.Text)
            editor.Close()
        End Using
    End Sub

    <Fact>
    Public Sub CadastrarTodosPoeTodosOsTiposNaRegraAtivosESemMultiplicador()
        Dim tipoNota = NovoTipoNota()
        Dim licenciado = NovoLicenciado()
        Using r As New Respostas, lista = AbrirPeloMenu(Of frmRoyaltiesTipoNota)(Function(m) m.TipoNotaToolStripMenuItem)
            lista.btnNovo.PerformClick()
            Dim editor = Aberta(Of frmCadastrarRoyaltiesTipoNota)()
            editor.txtNome.Text = Unico("REGRA TODOS")
            editor.txtDescricao.Text = "Regra do teste"
            Escolher(editor.cbxLicenciado, Sql("SELECT name FROM licensed WHERE id = @p0", licenciado))
            editor.cbxTipoPessoa.SelectedItem = "J"
            ' After btnCarregarCli the available grid is empty and the new type sits in the rule
            ' grid marked ativo. Its multiplier is left unfilled, so the save that follows must be
            ' refused.
            editor.btnCarregarCli.PerformClick()

            Assert.Equal(0, editor.dtgTipoNotas.RowCount)
            Dim linha = editor.dtgRegraCadastro.Rows.Cast(Of DataGridViewRow).Single(Function(l) l.Cells("id").Value = tipoNota)
            Assert.True(linha.Cells("ativo").Value)
            editor.btnSalvar.PerformClick()
            Assert.Contains("Informe os multiplicador(es) de royalties de todo(s) o(s) tipo de nota(s).", r.Textos)
            ' The refusal must leave no rule row under that name.
            Assert.Equal(0L, Sql("SELECT COUNT(*) FROM sim_regra_royalties_tipo_nota WHERE sim_nome = @p0", editor.txtNome.Text))
            editor.Close()
        End Using
    End Sub

    <Fact>
    Public Sub PaisesEscolhidosNoSeletorSaoGravadosComARegra()
        Dim pais = Unico("País")
        Dim licenciado = NovoLicenciado()
        Sql("INSERT INTO fap_pais_origem (pais) VALUES (@p0)", pais)
        Using r As New Respostas, lista = AbrirPeloMenu(Of frmRoyaltiesTipoNota)(Function(m) m.TipoNotaToolStripMenuItem)
            lista.btnNovo.PerformClick()
            Dim editor = Aberta(Of frmCadastrarRoyaltiesTipoNota)()
            editor.txtNome.Text = Unico("REGRA PAISES")
            editor.txtDescricao.Text = "Regra do teste"
            Escolher(editor.cbxLicenciado, Sql("SELECT name FROM licensed WHERE id = @p0", licenciado))
            editor.cbxTipoPessoa.SelectedItem = "J"
            ' Quando gives the action to run on the frmPaíses screen that btnPaises opens. It
            ' ticks cSelecione on the new country's row and closes the screen, and the editor must
            ' then show the country in txtPaises and save it with the rule.
            r.Quando(Of frmPaíses)(Sub(seletor)
                                       Selecionar(seletor.dtgPaises, "cPaises", pais)
                                       seletor.dtgPaises.CurrentRow.Cells("cSelecione").Value = True
                                       seletor.Close()
                                   End Sub)
            editor.btnPaises.PerformClick()
            Assert.Equal("Países: " & pais, editor.txtPaises.Text)
            editor.btnSalvar.PerformClick()

            Assert.Contains("Regra cadastrada com sucesso.", r.Textos)
            ' The country is read back by joining the country table to the rule through id_regra,
            ' matched by the rule's unique name.
            Assert.Equal(pais, Sql("SELECT p.pais FROM sim_regra_royalties_tipo_nota_paises p JOIN sim_regra_royalties_tipo_nota r ON r.id = p.id_regra WHERE r.sim_nome = @p0", editor.txtNome.Text))
        End Using
    End Sub

    <Fact>
    Public Sub RegraEmVigorESalvaEExcluida()
        Dim licenciado = NovoLicenciado()
        Dim integracao = NovoCliente(licenciado, "Loja Em Vigor")
        Dim nome = Unico("REGRA VIGOR")
        Using r As New Respostas, lista = AbrirPeloMenu(Of frmRoyaltiesClienteTemp)(Function(m) m.ClienteToolStripMenuItem)
            ' btnRegrasVigor opens the in-force client rule editor, frmCadastrarRoyaltiesCliente,
            ' rather than the temporary one.
            lista.btnRegrasVigor.PerformClick()
            Using editor = Aberta(Of frmCadastrarRoyaltiesCliente)()
                editor.txtNome.Text = nome
                Escolher(editor.cbxLicenciado, licenciado & "-")
                ' The first row of the client grid is double-clicked into the rule, and the next
                ' line types 4 as text into its royalties cell. The test then expects that 4 to be
                ' stored for the new licensee's client.
                DuploClique(editor.dtgClientes, "cliNome", 0)
                editor.dtgRegraClientes("royalties", 0).Value = "4"
                editor.btnSalvar.PerformClick()

                Dim id = CInt(Sql("SELECT id FROM sim_regra_royalties_cliente WHERE sim_nome = @p0 AND sim_licensed_id = @p1", nome, licenciado))
                Assert.Equal(4D, CDec(Sql("SELECT sim_royalties FROM sim_regra_clientes WHERE sim_regra_id = @p0 AND sim_client_integrationid = @p1", id, integracao)))
                ' After saving, cbxRegra must point at the new rule, which is what btnExcluir then
                ' deletes.
                Assert.Equal(id, editor.cbxRegra.SelectedItem.Valor)
                editor.btnExcluir.PerformClick()
                ' Deleting removes both the rule row and its client rows. The second count checks
                ' the clients table by rule id.
                Assert.Equal(0L, Sql("SELECT COUNT(*) FROM sim_regra_royalties_cliente WHERE id = @p0", id))
                Assert.Equal(0L, Sql("SELECT COUNT(*) FROM sim_regra_clientes WHERE sim_regra_id = @p0", id))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ClienteEmOutraRegraDoPeriodoImpedeASalvarEForaDoPeriodoNao()
        Dim licenciado = NovoLicenciado()
        Dim integracao = NovoCliente(licenciado, "Loja Sobreposta")
        Dim outra = Unico("REGRA OUTRA")
        ' The other rule gets the explicit id COALESCE(MAX(id), 0) + 1000, for example 250 gives
        ' 1250 and an empty table gives 1000. It is valid from today to today+30 and holds the
        ' same client at rate 1.
        Dim outraId = CInt(Sql("INSERT INTO sim_regra_royalties_cliente (id, sim_nome, sim_licensed_id, sim_data_validade_inicial, sim_data_validade_final) " &
                               "SELECT COALESCE(MAX(id), 0) + 1000, @p0, @p1, @p2, @p3 FROM sim_regra_royalties_cliente RETURNING id", outra, licenciado, Today, Today.AddDays(30)))
        Sql("INSERT INTO sim_regra_clientes (sim_regra_id, sim_client_integrationid, sim_royalties) VALUES (@p0, @p1, 1)", outraId, integracao)
        Dim nome = Unico("REGRA NOVA")
        ' This test uses the editor's default instance directly instead of opening it through the
        ' menu.
        Using r As New Respostas, editor = Forms.frmCadastrarRoyaltiesCliente
            editor.Show()
            editor.txtNome.Text = nome
            Escolher(editor.cbxLicenciado, licenciado & "-")
            editor.dtgRegraClientes.Rows.Add(0, integracao, "Loja Sobreposta", 2D)
            ' The new period, today+30 to today+60, shares the day today+30 with the other rule,
            ' so the save must be refused with a message naming that rule.
            editor.dtpInicial.Value = Today.AddDays(30)
            editor.dtpFinal.Value = Today.AddDays(60)
            editor.btnSalvar.PerformClick()
            Assert.Contains(r.Textos, Function(t) t.StartsWith("Os seguintes clientes já estão ativos em outra regra:") AndAlso t.Contains("Regra: " & outra))
            Assert.Equal(0L, Sql("SELECT COUNT(*) FROM sim_regra_royalties_cliente WHERE sim_nome = @p0", nome))

            ' Starting at today+31 leaves no shared day, so the same editor content now saves.
            editor.dtpInicial.Value = Today.AddDays(31)
            editor.btnSalvar.PerformClick()
            Assert.Equal(1L, Sql("SELECT COUNT(*) FROM sim_regra_royalties_cliente WHERE sim_nome = @p0", nome))
        End Using
    End Sub

    <Fact>
    Public Sub MarketingClienteCarregaARegraEscolhidaEGravaOsClientes()
        Dim licenciado = NovoLicenciado()
        Dim primeiro = NovoCliente(licenciado, "Loja Mkt A")
        Dim segundo = NovoCliente(licenciado, "Loja Mkt B")
        Dim nome = Unico("REGRA MKT")
        Dim id = CInt(Sql("INSERT INTO sim_regra_mkt_royalties_cliente (sim_nome, sim_licensed_id, sim_data_validade_inicial, sim_data_validade_final) VALUES (@p0, @p1, @p2, @p2) RETURNING id", nome, licenciado, Today))
        Sql("INSERT INTO sim_regra_mkt_clientes (sim_regra_id, sim_client_integrationid, sim_royalties) VALUES (@p0, @p1, 1.5)", id, primeiro)
        Using r As New Respostas, editor = AbrirPeloMenu(Of frmCadastrarRoyaltiesMktCliente)(Function(m) m.ClienteToolStripMenuItem2)
            ' cbxRegra items start with the rule id and " - ", so choosing one loads that rule's
            ' name and client rows into the editor.
            Escolher(editor.cbxRegra, id & " - ")
            Assert.Equal(nome, editor.txtNome.Text)
            Assert.Equal(1.5D, editor.dtgRegraClientes("royalties", 0).Value)
            ' Double-clicking the first client of the list adds a second row (row 1) to the rule
            ' grid. The rate typed as "2,5" is then expected to be stored as 2.5, with the comma
            ' read as the decimal separator.
            DuploClique(editor.dtgClientes, "cliNome", 0)
            editor.dtgRegraClientes("royalties", 1).Value = "2,5"
            editor.btnSalvar.PerformClick()

            Assert.Contains("Regra cadastrada com sucesso.", r.Textos)
            ' The existing client keeps 1.5, so saving adds the new row without changing the
            ' loaded one.
            Assert.Equal(1.5D, CDec(Sql("SELECT sim_royalties FROM sim_regra_mkt_clientes WHERE sim_regra_id = @p0 AND sim_client_integrationid = @p1", id, primeiro)))
            Assert.Equal(2.5D, CDec(Sql("SELECT sim_royalties FROM sim_regra_mkt_clientes WHERE sim_regra_id = @p0 AND sim_client_integrationid = @p1", id, segundo)))
        End Using
    End Sub

    <Fact>
    Public Sub RoyaltySugeridoPreencheOsVaziosOuTodos()
        Using r As New Respostas, editor = AbrirPeloMenu(Of frmCadastrarRoyaltiesMktCliente)(Function(m) m.ClienteToolStripMenuItem2)
            ' Row 0 has a rate and row 1 is empty, which lets the two options be told apart.
            editor.dtgRegraClientes.Rows.Add(1, "A", "Com taxa", 1.5D)
            editor.dtgRegraClientes.Rows.Add(2, "B", "Vazio", "")
            editor.txtRoyaltySugerido.Text = "2,5"
            ' With rbpreevazios, only empty cells get the suggested 2,5: row 0 stays 1.5 and row 1
            ' becomes 2.5.
            r.Quando(Of frmopcoesCliente)(Sub(opcoes)
                                              opcoes.rbpreevazios.Checked = True
                                              opcoes.Button1.PerformClick()
                                          End Sub)
            editor.btnOpcoes.PerformClick()
            Assert.Equal(1.5D, editor.dtgRegraClientes("royalties", 0).Value)
            Assert.Equal(2.5D, editor.dtgRegraClientes("royalties", 1).Value)

            editor.txtRoyaltySugerido.Text = "3"
            ' With rbpreetodos, the suggested 3 overwrites every row, including the 1.5.
            r.Quando(Of frmopcoesCliente)(Sub(opcoes)
                                              opcoes.rbpreetodos.Checked = True
                                              opcoes.Button1.PerformClick()
                                          End Sub)
            editor.btnOpcoes.PerformClick()
            Assert.Equal(3D, editor.dtgRegraClientes("royalties", 0).Value)
            Assert.Equal(3D, editor.dtgRegraClientes("royalties", 1).Value)
        End Using
    End Sub

    <Fact>
    Public Sub ProdutoListaARegraEGravaSuaObservacaoComOUsuario()
        Dim licenciado = NovoLicenciado()
        ' A product rule with only a licensee is enough for the list to show it and to open its
        ' observations.
        Dim id = CInt(Sql("INSERT INTO sim_regra_royalties_produto (sim_licensed_id) VALUES (@p0) RETURNING id", licenciado))
        Dim texto = Unico("Observação do produto")
        Using r As New Respostas, lista = AbrirPeloMenu(Of frmRoyaltiesProduto)(Function(m) m.ProdutoToolStripMenuItem)
            Dim grade = CType(lista, frmRoyaltiesProduto).dtgRegras
            Selecionar(grade, "id", id)
            CType(lista, frmRoyaltiesProduto).btnObservacoes.PerformClick()
            Using obs = Aberta(Of frmRoyaltiesProdutoObservacao)()
                obs.rtbObservacao.Text = texto
                obs.btnSalvar.PerformClick()
            End Using
            ' The saved observation is found by rule id and its unique text, and its user_id must
            ' be 1.
            Assert.Equal(1, Sql("SELECT user_id FROM sim_wf_regra_produtos WHERE regra_id = @p0 AND texto = @p1", id, texto))
        End Using
    End Sub

    <Fact>
    Public Sub ProdutoXClienteAbreOsAnexosDaRegra()
        ' The rule starts with one JPEG attachment at sequence 1. The same 2x2 image is also
        ' written to a temp file, whose path goes to Respostas so that btnAdicionar attaches it as
        ' a second row.
        Dim id = CInt(Sql("INSERT INTO sim_regra_royalties_pxc (sim_licensed_id) VALUES (@p0) RETURNING id", NovoLicenciado()))
        Dim foto = IO.Path.Combine(IO.Path.GetTempPath(), Unico("FOTO") & ".JPG")
        Using imagem As New Drawing.Bitmap(2, 2), ms As New IO.MemoryStream
            imagem.Save(ms, Drawing.Imaging.ImageFormat.Jpeg)
            Sql("INSERT INTO sim_regra_royalties_pxc_anexo (sim_regra_id, sim_sequencia, sim_anexo, sim_extensao) VALUES (@p0, 1, @p1, 'jpg')", id, ms.ToArray())
            imagem.Save(foto, Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        Using r As New Respostas(foto), lista = AbrirPeloMenu(Of frmRoyaltiesProduto)(Function(m) m.ProdutoXClienteToolStripMenuItem)
            Selecionar(lista.dtgRegras, "id", id)
            lista.btnAnexos.PerformClick()
            Using anexos = Aberta(Of frmAnexosRegraProdutoCliente)()
                Assert.Equal(1, anexos.dtgAnexos.RowCount)
                Assert.Equal("jpg", anexos.dtgAnexos("extensao", 0).Value)
                anexos.btnAdicionar.PerformClick()
                ' Both rows, the loaded one and the added one, must show the extension jpg.
                Assert.Equal({"jpg", "jpg"}, Coluna(anexos.dtgAnexos, "extensao"))
            End Using
        End Using
        ' Only the JPEG's own bytes are stored, up to its end marker.
        Dim anexo = DirectCast(Sql("SELECT sim_anexo FROM sim_regra_royalties_pxc_anexo WHERE sim_regra_id = @p0 AND sim_sequencia = 2", id), Byte())
        ' The last two stored bytes are taken and turned into Integers, so they compare with the
        ' Integer array literal for the end marker.
        Assert.Equal({&HFF, &HD9}, anexo.Skip(anexo.Length - 2).Select(Function(b) CInt(b)))
    End Sub

    ''' <summary>A rule of tabela with one observation in observacoes, and one of no rule; the list of the item opens the rule's observations.</summary>
    Private Shared Sub SoAsObservacoesDaRegra(Of TLista As Form, TObservacao As Form)(item As Func(Of frmMenu, ToolStripMenuItem), tabela As String, observacoes As String)
        ' Two observations are inserted: one for the new rule and one with regra_id 0. The
        ' observation screen must list only the rule's text, so the extra row checks the filter by
        ' rule.
        Dim id = NovaRegra(tabela)
        Dim texto = Unico("Observação")
        Sql("INSERT INTO " & observacoes & " (regra_id, user_id, data, texto) VALUES (@p0, 1, now(), @p1), (0, 1, now(), 'De nenhuma regra')", id, texto)
        Using r As New Respostas, lista = AbrirPeloMenu(Of TLista)(item)
            ' Controls are looked up by name because TLista and TObservacao are generic and their
            ' fields aren't known here.
            Selecionar(Controle(Of DataGridView)(lista, "dtgRegras"), "id", id)
            Controle(Of Button)(lista, "btnObservacoes").PerformClick()
            Using obs = Aberta(Of TObservacao)()
                Assert.Equal({texto}, Coluna(Controle(Of DataGridView)(obs, "dtgObservacao"), "observacao"))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ObservacoesDeCadaRegraSaoSoAsDela()
        ' Each call pairs a menu item, a rule table and an observation table. The product list
        ' type serves three menu items, and the product rule table is used for both the product
        ' and the product-price observations.
        SoAsObservacoesDaRegra(Of frmRoyaltiesClienteTemp, frmRoyaltiesClienteObservacao)(Function(m) m.ClienteToolStripMenuItem, "sim_regra_royalties_cliente_temp", "sim_wf_regra_clientes")
        SoAsObservacoesDaRegra(Of frmRoyaltiesProduto, frmRoyaltiesProdutoObservacao)(Function(m) m.ProdutoToolStripMenuItem, "sim_regra_royalties_produto", "sim_wf_regra_produtos")
        SoAsObservacoesDaRegra(Of frmRoyaltiesProduto, frmRoyaltiesProdutoClienteObservacao)(Function(m) m.ProdutoXClienteToolStripMenuItem, "sim_regra_royalties_pxc", "sim_wf_regra_pxc")
        SoAsObservacoesDaRegra(Of frmRoyaltiesProduto, frmRoyaltiesProdutoPrecoObservacao)(Function(m) m.ProdutoXPreçoToolStripMenuItem, "sim_regra_royalties_produto", "sim_wf_regra_produtos_preco")
        SoAsObservacoesDaRegra(Of frmRoyaltiesTipoNota, frmRoyaltiesTipoNotaObservacao)(Function(m) m.TipoNotaToolStripMenuItem, "sim_regra_royalties_tipo_nota", "sim_wf_regra_tipo_nota")
    End Sub

    <Fact>
    Public Sub TipoNotaGuardaOAnexoDaRegraEOListaAoReabrir()
        ' The bytes start with a PDF header and end with unique text, so the stored attachment can
        ' be compared byte for byte with the file.
        Dim id = NovaRegra("sim_regra_royalties_tipo_nota")
        Dim pdf = Text.Encoding.ASCII.GetBytes("%PDF-1.4 " & Unico("regra"))
        Dim arquivo = IO.Path.Combine(IO.Path.GetTempPath(), Unico("regra") & ".pdf")
        IO.File.WriteAllBytes(arquivo, pdf)
        Using r As New Respostas(arquivo), lista = AbrirPeloMenu(Of frmRoyaltiesTipoNota)(Function(m) m.TipoNotaToolStripMenuItem)
            Selecionar(lista.dtgRegras, "id", id)
            ' The attachment is added and the screen closed. Anexos is then opened again so the
            ' grid is loaded from the database rather than kept in memory.
            lista.btnAnexos.PerformClick()
            Aberta(Of frmAnexosRegraTipoNota)().btnAdicionar.PerformClick()
            Aberta(Of frmAnexosRegraTipoNota)().Close()
            lista.btnAnexos.PerformClick()
            Using anexos = Aberta(Of frmAnexosRegraTipoNota)()
                Assert.Equal({"pdf"}, Coluna(anexos.dtgAnexos, "extensao"))
            End Using
        End Using
        ' The stored attachment must equal the file's bytes exactly.
        Assert.Equal(pdf, Sql("SELECT sim_anexo FROM sim_regra_royalties_tipo_nota_anexo WHERE sim_regra_id = @p0", id))
    End Sub

    ''' <summary>
    ''' Inserts twelve rows for the current year, one per month. Each has seqmes 1 to 12, the
    ''' month's name from getNomeMes cut to three lower-case letters, and the same valor. The lists
    ''' therefore show a total of 12 × valor.
    ''' </summary>
    Private Shared Sub NovoPlanejamento(tabela As String, licenciado As Integer, valor As Decimal)
        For mes = 1 To 12
            Sql("INSERT INTO " & tabela & " (licensed_id, ano, mes, seqmes, valor) VALUES (@p0, @p1, @p2, @p3, @p4)", licenciado, Today.Year, getNomeMes(mes).Substring(0, 3).ToLower, mes, valor)
        Next
    End Sub

    <Fact>
    Public Sub PlanejamentoRoyaltiesListaOAnoEGravaAEdicao()
        Dim licenciado = NovoLicenciado()
        NovoPlanejamento("planejamento_royalties", licenciado, 100D)
        Using r As New Respostas, lista = AbrirPeloMenu(Of frmplanejamentoRoyalties)(Function(m) m.PlanejamentoRoyaltiesToolStripMenuItem1)
            Selecionar(lista.dtgPlanejamento, "licensed_id", licenciado)
            ' 12 months at 100 give a total of 1200.
            Assert.Equal(1200D, CDec(lista.dtgPlanejamento.CurrentRow.Cells("total").Value))
            lista.btnEditar.PerformClick()
            Dim editor = Aberta(Of frmCadastrarPlanejamentoRoyalties)()
            Assert.Equal(100D, editor.dtgPlanejamento("janeiro", 0).Value)
            ' The value is typed as text into the January cell, and saving must store 150 for
            ' seqmes 1.
            editor.dtgPlanejamento("janeiro", 0).Value = "150"
            editor.btnSalvar.PerformClick()

            Assert.Equal(150D, CDec(Sql("SELECT valor FROM planejamento_royalties WHERE licensed_id = @p0 AND ano = @p1 AND seqmes = 1", licenciado, Today.Year)))
            Selecionar(lista.dtgPlanejamento, "licensed_id", licenciado)
            ' After the save the list is refreshed, and the total becomes 11 × 100 + 150 = 1250.
            Assert.Equal(1250D, CDec(lista.dtgPlanejamento.CurrentRow.Cells("total").Value))
        End Using
    End Sub

    <Fact>
    Public Sub PlanejamentoRoyaltiesExportacaoListaSuaTabelaEAbreSeuEditor()
        Dim licenciado = NovoLicenciado()
        NovoPlanejamento("planejamento_royalties_exportacao", licenciado, 10D)
        ' The same list type opens from the export royalties menu item and then reads
        ' planejamento_royalties_exportacao. 12 × 10 = 120.
        Using r As New Respostas, lista = AbrirPeloMenu(Of frmplanejamentoRoyalties)(Function(m) m.PlanejamentoRoyaltiesExportacaoToolStripMenuItem)
            Selecionar(lista.dtgPlanejamento, "licensed_id", licenciado)
            Assert.Equal(120D, CDec(lista.dtgPlanejamento.CurrentRow.Cells("total").Value))
            lista.btnEditar.PerformClick()
            Using editor = Aberta(Of frmCadastrarPlanejamentoRoyaltiesExportacao)()
                ' The editor is keyed by the licensee's id in planejamentoID.
                Assert.Equal(licenciado, editor.planejamentoID)
                Assert.Equal(10D, editor.dtgPlanejamento("janeiro", 0).Value)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub PlanejamentoExportacaoListaSuaTabelaEAbreSeuEditor()
        Dim licenciado = NovoLicenciado()
        NovoPlanejamento("planejamento_exportacao", licenciado, 7D)
        Using r As New Respostas, lista = AbrirPeloMenu(Of frmplanejamentoExportacao)(Function(m) m.PlanejamentoExportacaoToolStripMenuItem)
            Selecionar(lista.dtgPlanejamento, "licensed_id", licenciado)
            ' 12 months at 7 give 84, read from planejamento_exportacao.
            Assert.Equal(84D, CDec(lista.dtgPlanejamento.CurrentRow.Cells("total").Value))
            lista.btnEditar.PerformClick()
            Using editor = Aberta(Of frmCadastrarplanejamentoexportacao)()
                Assert.Equal(licenciado, editor.planejamento_exportacaoID)
                Assert.Equal(7D, editor.dtgPlanejamento("janeiro", 0).Value)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub PlanejamentoAbrePeloMenuComOsLicenciadosDoAno()
        Dim licenciado = NovoLicenciado()
        NovoPlanejamento("planejamento", licenciado, 1D)
        Using r As New Respostas, lista = AbrirPeloMenu(Of frmPlanejamento)(Function(m) m.PlanejamentoToolStripMenuItem1)
            Selecionar(lista.dtgPlanejamento, "licensed_id", licenciado)
            ' 12 months at 1 give 12.
            Assert.Equal(12D, CDec(lista.dtgPlanejamento.CurrentRow.Cells("total").Value))
            ' A content click on the row's visualizar cell must open frmCadastrarPlanejamento with
            ' the current year in cbxAno.
            Evento(lista.dtgPlanejamento, "OnCellContentClick", New DataGridViewCellEventArgs(lista.dtgPlanejamento.Columns("visualizar").Index, lista.dtgPlanejamento.CurrentRow.Index))
            Using visualizacao = Aberta(Of frmCadastrarPlanejamento)()
                Assert.Equal(CStr(Today.Year), visualizacao.cbxAno.Text)
            End Using
        End Using
    End Sub

    ''' <summary>Novo on the list, the licensee and year of a plan that exists (the year loads its months) and Salvar.</summary>
    Private Shared Sub PlanejamentoRepetidoERecusado(Of TLista As Form)(item As Func(Of frmMenu, ToolStripMenuItem), tabela As String, editor As Func(Of Form))
        ' A plan is created for every month of this year for a new licensee. Novo is used for that
        ' same licensee and year, and the save is expected to be refused.
        Dim licenciado = NovoLicenciado()
        NovoPlanejamento(tabela, licenciado, 5D)
        Using r As New Respostas, lista = AbrirPeloMenu(Of TLista)(item)
            Controle(Of Button)(lista, "btnNovo").PerformClick()
            Using frm = editor()
                Dim cbxLicenciado = Controle(Of ComboBox)(frm, "cbxLicenciado")
                ' The licensee is picked by the MeuItemData's Valor, and OnLeave is raised so the
                ' screen reacts as when the field loses focus.
                cbxLicenciado.SelectedItem = cbxLicenciado.Items.OfType(Of MeuItemData).Single(Function(i) CInt(i.Valor) = licenciado)
                Evento(cbxLicenciado, "OnLeave", EventArgs.Empty)
                Controle(Of ComboBox)(frm, "cbxAno").SelectedItem = Today.Year
                Controle(Of Button)(frm, "btnSalvar").PerformClick()
            End Using
            ' Exactly two messages must appear, and the second one must be the refusal for a plan
            ' that already exists.
            Assert.Equal(2, r.Textos.Count)
            Assert.StartsWith("Ja existe Planejamento para este Licenciado", r.Textos(1))
        End Using
    End Sub

    <Fact>
    Public Sub PlanejamentoERoyaltiesJaCadastradosSaoRecusadosComUmaMensagem()
        ' The default-instance editors are passed as functions, so each call opens the editor only
        ' after Novo has been clicked.
        PlanejamentoRepetidoERecusado(Of frmPlanejamento)(Function(m) m.PlanejamentoToolStripMenuItem1, "planejamento", Function() Forms.frmCadastrarPlanejamento)
        PlanejamentoRepetidoERecusado(Of frmplanejamentoRoyalties)(Function(m) m.PlanejamentoRoyaltiesToolStripMenuItem1, "planejamento_royalties", Function() Forms.frmCadastrarPlanejamentoRoyalties)
    End Sub

    <Fact>
    Public Sub PlanejamentoRoyaltiesEExportacaoAbertosJuntosGuardamCadaUmSuaTela()
        ' Both menu items open frmplanejamentoRoyalties, and the second one lands in its own tab.
        ' The first tab must still hold only the first screen, and each instance must keep its own
        ' exportacao value.
        Using r As New Respostas, royalties = AbrirPeloMenu(Of frmplanejamentoRoyalties)(Function(m) m.PlanejamentoRoyaltiesToolStripMenuItem1)
            Dim guia = royalties.Parent
            Menu.PlanejamentoRoyaltiesExportacaoToolStripMenuItem.PerformClick()
            Using exportacao = CType(Menu.tbcGuias.SelectedTab.Controls(0), frmplanejamentoRoyalties)
                Assert.Same(royalties, Assert.Single(guia.Controls.Cast(Of Control)))
                Assert.False(royalties.exportacao)
                Assert.True(exportacao.exportacao)
            End Using
        End Using
    End Sub
End Class
