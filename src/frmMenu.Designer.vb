Partial Class frmMenu
    Inherits System.Windows.Forms.Form

    'NOTE: Following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenu))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.mnsMenu = New System.Windows.Forms.MenuStrip()
        Me.ClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AtualizarReceitaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClassificaçõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsultaAtualizaClassificaçõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClientesExportaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GruposDeLojaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsultaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClassificarGrandeMercadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClassaficarCanadaEPIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FranquiasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VendasExclusivasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProdutosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportaçãoMileniumToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CadastrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AtributosPorCategoriaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubcategoriaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColeçõesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CoresToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DimensõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DepartamentosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DivisõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExclusividadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FuncionalidadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GarantiasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LinhasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarcasToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NúcleosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PalavrasChaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProdutosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TamanhosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TiposToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnidadesDeMedidaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VitrineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnáliseEstoquePlataformasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BloqueadosComEstoqueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItensDisponíveisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItensVitrinadosEstoqueEmLojasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SKUsAprovadosUltimos30DiasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FAPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfiguraçãoDeLicenciadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfiguraçãoDeInfAdicionaisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InfAdicionaisPorCategoriasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CorreçõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PalavrasProibidasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PedidosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlertaSaldoPedidosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabelasAgrupMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CadastradasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EANToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReferênciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportaçãoEXCELToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportaçãoSIMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItensPendentesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportaçõesFAPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TiposDePedidoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsultaPedidosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsultaSaldoPedidosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsultaPedidoTempToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RepresentantesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RelatóriosAutomáricosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecuperaçãoDeClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OportunidadeLicenciadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FaturamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlterarEANPedidoNotaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnálisePreçoMínimoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReferênciaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClienteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BonificaçõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CFOPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CFOPDeParaDevClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsultaItensDeNotaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RelatórioFaturamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsultaNotasAutorizadasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DivergenciasXMLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportarAquivosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportarAquivosXMLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecalcularRoyaltiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TiposDeNotaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TiposDeNotaFranquiaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExecutarImportaçãoDeNotasPorXMLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.XMLsPendentesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FinanceiroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FechamentoFranquiasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsultaFechadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsiConsultaComissoesFranquia = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComissõesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RepresentaçãoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RepresentaçãoProjeçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmitirNotaMarketingFranquiaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmitirNotaRoyaltiesFranquiaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmitirNotaEcommerceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FechamentoLicenciadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PendentesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsultaFechamentosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsultaComissõesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComissõesToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsultaContaCorrenteToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsutaPrevisãoFechamentossToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsultaRateioMktToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsultaResumoOrigemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsultaSaldosToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmitirNotasMarketingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmitirNotasPiratariaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmitirNotasRoyaltiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FechamentoCOBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotasEmitidasToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FechamentoEcommerceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FechamentosPendentesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FechamentosRealizadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CadastrarDocaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CadastrarMarketplaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CadastrrarRelaçãoDocaXMarketplaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotasEmitidasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LicençasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FiliaisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LicenciadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LicenciadosEmAprovaçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MínimosGaraantidosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MinimosXFechamentosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TaxaDeAdesãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegraDeRoyaltiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProdutoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProdutoXClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProdutoXPreçoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TipoNotaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RoyaltiesAdicionalPorProdutoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegrasDeROyaltiesMarketingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClienteToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProdutoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProdutoXClienteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProdutoXPreçoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TipoNotaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlanejamentosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlanejamentoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlanejamentoRoyaltiesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlanejamentoExportacaoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlanejamentoRoyaltiesExportacaoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExclusividadeDeVendasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CadastrarExclusividadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsultarLogEnvioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SuporteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlterarSenhaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChamadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdministraçãoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CfgEmailsDeRelatóriosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComplementoFechamentosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComplementoFranquiasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProdutoFechamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PerfisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UsuáriosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PainelConferenciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PendênciasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QlikViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblUsuario = New System.Windows.Forms.Label()
        Me.lblChamadoPendente = New System.Windows.Forms.Label()
        Me.tmrAvisaChamado = New System.Windows.Forms.Timer(Me.components)
        Me.tmrPiscaChamado = New System.Windows.Forms.Timer(Me.components)
        Me.tbcGuias = New System.Windows.Forms.TabControl()
        Me.AnaliseSaldoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnsMenu.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "galrovio.jpg")
        Me.ImageList1.Images.SetKeyName(1, "Salvar.png")
        Me.ImageList1.Images.SetKeyName(2, "produto.png")
        Me.ImageList1.Images.SetKeyName(3, "client.png")
        Me.ImageList1.Images.SetKeyName(4, "pedido.png")
        Me.ImageList1.Images.SetKeyName(5, "Invoice.jpg")
        Me.ImageList1.Images.SetKeyName(6, "user_comment.png")
        Me.ImageList1.Images.SetKeyName(7, "config.png")
        Me.ImageList1.Images.SetKeyName(8, "usuarios.jpg")
        Me.ImageList1.Images.SetKeyName(9, "Perfil.jpg")
        Me.ImageList1.Images.SetKeyName(10, "cross.png")
        Me.ImageList1.Images.SetKeyName(11, "building.png")
        Me.ImageList1.Images.SetKeyName(12, "dashboard.png")
        '
        'mnsMenu
        '
        Me.mnsMenu.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.mnsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClientesToolStripMenuItem, Me.ProdutosToolStripMenuItem, Me.PedidosToolStripMenuItem, Me.FaturamentoToolStripMenuItem, Me.FinanceiroToolStripMenuItem, Me.LicençasToolStripMenuItem, Me.SuporteToolStripMenuItem, Me.AdministraçãoToolStripMenuItem, Me.PainelConferenciaToolStripMenuItem, Me.PendênciasToolStripMenuItem, Me.QlikViewToolStripMenuItem, Me.MasterToolStripMenuItem})
        Me.mnsMenu.Location = New System.Drawing.Point(0, 0)
        Me.mnsMenu.Name = "mnsMenu"
        Me.mnsMenu.Size = New System.Drawing.Size(1208, 24)
        Me.mnsMenu.TabIndex = 2
        Me.mnsMenu.Text = "MenuStrip1"
        '
        'ClientesToolStripMenuItem
        '
        Me.ClientesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AtualizarReceitaToolStripMenuItem, Me.ClassificaçõesToolStripMenuItem, Me.ConsultaAtualizaClassificaçõesToolStripMenuItem, Me.ClientesExportaçãoToolStripMenuItem, Me.GruposDeLojaToolStripMenuItem, Me.ConsultaToolStripMenuItem, Me.ClassificarGrandeMercadoToolStripMenuItem, Me.ClassaficarCanadaEPIToolStripMenuItem, Me.FranquiasToolStripMenuItem, Me.VendasExclusivasToolStripMenuItem})
        Me.ClientesToolStripMenuItem.Image = CType(resources.GetObject("ClientesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ClientesToolStripMenuItem.Name = "ClientesToolStripMenuItem"
        Me.ClientesToolStripMenuItem.Size = New System.Drawing.Size(77, 20)
        Me.ClientesToolStripMenuItem.Text = "Clientes"
        '
        'AtualizarReceitaToolStripMenuItem
        '
        Me.AtualizarReceitaToolStripMenuItem.Name = "AtualizarReceitaToolStripMenuItem"
        Me.AtualizarReceitaToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.AtualizarReceitaToolStripMenuItem.Tag = "client_edit"
        Me.AtualizarReceitaToolStripMenuItem.Text = "Atualizar Receita"
        '
        'ClassificaçõesToolStripMenuItem
        '
        Me.ClassificaçõesToolStripMenuItem.Name = "ClassificaçõesToolStripMenuItem"
        Me.ClassificaçõesToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.ClassificaçõesToolStripMenuItem.Tag = "classification_view"
        Me.ClassificaçõesToolStripMenuItem.Text = "Classificações"
        '
        'ConsultaAtualizaClassificaçõesToolStripMenuItem
        '
        Me.ConsultaAtualizaClassificaçõesToolStripMenuItem.Name = "ConsultaAtualizaClassificaçõesToolStripMenuItem"
        Me.ConsultaAtualizaClassificaçõesToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.ConsultaAtualizaClassificaçõesToolStripMenuItem.Tag = "classification_edit"
        Me.ConsultaAtualizaClassificaçõesToolStripMenuItem.Text = "Consulta/Atualiza Classificações"
        '
        'ClientesExportaçãoToolStripMenuItem
        '
        Me.ClientesExportaçãoToolStripMenuItem.Name = "ClientesExportaçãoToolStripMenuItem"
        Me.ClientesExportaçãoToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.ClientesExportaçãoToolStripMenuItem.Tag = "client_edit"
        Me.ClientesExportaçãoToolStripMenuItem.Text = "Clientes Exportação"
        '
        'GruposDeLojaToolStripMenuItem
        '
        Me.GruposDeLojaToolStripMenuItem.Name = "GruposDeLojaToolStripMenuItem"
        Me.GruposDeLojaToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.GruposDeLojaToolStripMenuItem.Tag = "storeGroup_view"
        Me.GruposDeLojaToolStripMenuItem.Text = "Grupos de Lojas"
        '
        'ConsultaToolStripMenuItem
        '
        Me.ConsultaToolStripMenuItem.Name = "ConsultaToolStripMenuItem"
        Me.ConsultaToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.ConsultaToolStripMenuItem.Tag = "client_view"
        Me.ConsultaToolStripMenuItem.Text = "Consulta"
        '
        'ClassificarGrandeMercadoToolStripMenuItem
        '
        Me.ClassificarGrandeMercadoToolStripMenuItem.Name = "ClassificarGrandeMercadoToolStripMenuItem"
        Me.ClassificarGrandeMercadoToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.ClassificarGrandeMercadoToolStripMenuItem.Tag = "client_edit"
        Me.ClassificarGrandeMercadoToolStripMenuItem.Text = "Classificar Grande Mercado"
        '
        'ClassaficarCanadaEPIToolStripMenuItem
        '
        Me.ClassaficarCanadaEPIToolStripMenuItem.Name = "ClassaficarCanadaEPIToolStripMenuItem"
        Me.ClassaficarCanadaEPIToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.ClassaficarCanadaEPIToolStripMenuItem.Tag = "client_edit"
        Me.ClassaficarCanadaEPIToolStripMenuItem.Text = "Classificação Canada EPI"
        '
        'FranquiasToolStripMenuItem
        '
        Me.FranquiasToolStripMenuItem.Name = "FranquiasToolStripMenuItem"
        Me.FranquiasToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.FranquiasToolStripMenuItem.Tag = "franquia_view"
        Me.FranquiasToolStripMenuItem.Text = "Franquias"
        '
        'VendasExclusivasToolStripMenuItem
        '
        Me.VendasExclusivasToolStripMenuItem.Name = "VendasExclusivasToolStripMenuItem"
        Me.VendasExclusivasToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.VendasExclusivasToolStripMenuItem.Tag = "client_view"
        Me.VendasExclusivasToolStripMenuItem.Text = "Vendas Exclusivas"
        '
        'ProdutosToolStripMenuItem
        '
        Me.ProdutosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportaçãoMileniumToolStripMenuItem, Me.CadastrosToolStripMenuItem, Me.VitrineToolStripMenuItem, Me.FAPToolStripMenuItem})
        Me.ProdutosToolStripMenuItem.Image = CType(resources.GetObject("ProdutosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ProdutosToolStripMenuItem.Name = "ProdutosToolStripMenuItem"
        Me.ProdutosToolStripMenuItem.Size = New System.Drawing.Size(83, 20)
        Me.ProdutosToolStripMenuItem.Text = "Produtos"
        '
        'ExportaçãoMileniumToolStripMenuItem
        '
        Me.ExportaçãoMileniumToolStripMenuItem.Name = "ExportaçãoMileniumToolStripMenuItem"
        Me.ExportaçãoMileniumToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.ExportaçãoMileniumToolStripMenuItem.Tag = "product_add"
        Me.ExportaçãoMileniumToolStripMenuItem.Text = "Exportação Milenium"
        '
        'CadastrosToolStripMenuItem
        '
        Me.CadastrosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AtributosPorCategoriaToolStripMenuItem, Me.SubcategoriaToolStripMenuItem, Me.ColeçõesToolStripMenuItem1, Me.CoresToolStripMenuItem1, Me.DimensõesToolStripMenuItem, Me.DepartamentosToolStripMenuItem1, Me.DivisõesToolStripMenuItem, Me.ExclusividadeToolStripMenuItem, Me.FuncionalidadeToolStripMenuItem, Me.GarantiasToolStripMenuItem, Me.LinhasToolStripMenuItem, Me.MarcasToolStripMenuItem1, Me.NúcleosToolStripMenuItem1, Me.PalavrasChaveToolStripMenuItem, Me.ProdutosToolStripMenuItem1, Me.TamanhosToolStripMenuItem1, Me.TiposToolStripMenuItem1, Me.UnidadesDeMedidaToolStripMenuItem1})
        Me.CadastrosToolStripMenuItem.Name = "CadastrosToolStripMenuItem"
        Me.CadastrosToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.CadastrosToolStripMenuItem.Tag = "product_view"
        Me.CadastrosToolStripMenuItem.Text = "Cadastros"
        '
        'AtributosPorCategoriaToolStripMenuItem
        '
        Me.AtributosPorCategoriaToolStripMenuItem.Name = "AtributosPorCategoriaToolStripMenuItem"
        Me.AtributosPorCategoriaToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.AtributosPorCategoriaToolStripMenuItem.Tag = "category_edit"
        Me.AtributosPorCategoriaToolStripMenuItem.Text = "Atributos Por Categoria"
        '
        'SubcategoriaToolStripMenuItem
        '
        Me.SubcategoriaToolStripMenuItem.Name = "SubcategoriaToolStripMenuItem"
        Me.SubcategoriaToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.SubcategoriaToolStripMenuItem.Tag = "subcategory_view"
        Me.SubcategoriaToolStripMenuItem.Text = "Categorias"
        '
        'ColeçõesToolStripMenuItem1
        '
        Me.ColeçõesToolStripMenuItem1.Name = "ColeçõesToolStripMenuItem1"
        Me.ColeçõesToolStripMenuItem1.Size = New System.Drawing.Size(198, 22)
        Me.ColeçõesToolStripMenuItem1.Text = "Coleções"
        '
        'CoresToolStripMenuItem1
        '
        Me.CoresToolStripMenuItem1.Name = "CoresToolStripMenuItem1"
        Me.CoresToolStripMenuItem1.Size = New System.Drawing.Size(198, 22)
        Me.CoresToolStripMenuItem1.Text = "Cores"
        '
        'DimensõesToolStripMenuItem
        '
        Me.DimensõesToolStripMenuItem.Name = "DimensõesToolStripMenuItem"
        Me.DimensõesToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.DimensõesToolStripMenuItem.Text = "Dimensões"
        '
        'DepartamentosToolStripMenuItem1
        '
        Me.DepartamentosToolStripMenuItem1.Name = "DepartamentosToolStripMenuItem1"
        Me.DepartamentosToolStripMenuItem1.Size = New System.Drawing.Size(198, 22)
        Me.DepartamentosToolStripMenuItem1.Text = "Departamentos"
        '
        'DivisõesToolStripMenuItem
        '
        Me.DivisõesToolStripMenuItem.Name = "DivisõesToolStripMenuItem"
        Me.DivisõesToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.DivisõesToolStripMenuItem.Tag = "division_view"
        Me.DivisõesToolStripMenuItem.Text = "Divisões"
        '
        'ExclusividadeToolStripMenuItem
        '
        Me.ExclusividadeToolStripMenuItem.Name = "ExclusividadeToolStripMenuItem"
        Me.ExclusividadeToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.ExclusividadeToolStripMenuItem.Text = "Exclusividade"
        '
        'FuncionalidadeToolStripMenuItem
        '
        Me.FuncionalidadeToolStripMenuItem.Name = "FuncionalidadeToolStripMenuItem"
        Me.FuncionalidadeToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.FuncionalidadeToolStripMenuItem.Text = "Funcionalidade"
        '
        'GarantiasToolStripMenuItem
        '
        Me.GarantiasToolStripMenuItem.Name = "GarantiasToolStripMenuItem"
        Me.GarantiasToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.GarantiasToolStripMenuItem.Tag = "garantia_view"
        Me.GarantiasToolStripMenuItem.Text = "Garantias"
        '
        'LinhasToolStripMenuItem
        '
        Me.LinhasToolStripMenuItem.Name = "LinhasToolStripMenuItem"
        Me.LinhasToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.LinhasToolStripMenuItem.Tag = "linha_view"
        Me.LinhasToolStripMenuItem.Text = "Linhas"
        '
        'MarcasToolStripMenuItem1
        '
        Me.MarcasToolStripMenuItem1.Name = "MarcasToolStripMenuItem1"
        Me.MarcasToolStripMenuItem1.Size = New System.Drawing.Size(198, 22)
        Me.MarcasToolStripMenuItem1.Text = "Marcas"
        '
        'NúcleosToolStripMenuItem1
        '
        Me.NúcleosToolStripMenuItem1.Name = "NúcleosToolStripMenuItem1"
        Me.NúcleosToolStripMenuItem1.Size = New System.Drawing.Size(198, 22)
        Me.NúcleosToolStripMenuItem1.Text = "Núcleos"
        '
        'PalavrasChaveToolStripMenuItem
        '
        Me.PalavrasChaveToolStripMenuItem.Name = "PalavrasChaveToolStripMenuItem"
        Me.PalavrasChaveToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.PalavrasChaveToolStripMenuItem.Tag = "palavraschave_view"
        Me.PalavrasChaveToolStripMenuItem.Text = "Palavras Chave"
        '
        'ProdutosToolStripMenuItem1
        '
        Me.ProdutosToolStripMenuItem1.Name = "ProdutosToolStripMenuItem1"
        Me.ProdutosToolStripMenuItem1.Size = New System.Drawing.Size(198, 22)
        Me.ProdutosToolStripMenuItem1.Tag = "productweb_view"
        Me.ProdutosToolStripMenuItem1.Text = "Produtos"
        '
        'TamanhosToolStripMenuItem1
        '
        Me.TamanhosToolStripMenuItem1.Name = "TamanhosToolStripMenuItem1"
        Me.TamanhosToolStripMenuItem1.Size = New System.Drawing.Size(198, 22)
        Me.TamanhosToolStripMenuItem1.Text = "Tamanhos"
        '
        'TiposToolStripMenuItem1
        '
        Me.TiposToolStripMenuItem1.Name = "TiposToolStripMenuItem1"
        Me.TiposToolStripMenuItem1.Size = New System.Drawing.Size(198, 22)
        Me.TiposToolStripMenuItem1.Text = "Tipos"
        '
        'UnidadesDeMedidaToolStripMenuItem1
        '
        Me.UnidadesDeMedidaToolStripMenuItem1.Name = "UnidadesDeMedidaToolStripMenuItem1"
        Me.UnidadesDeMedidaToolStripMenuItem1.Size = New System.Drawing.Size(198, 22)
        Me.UnidadesDeMedidaToolStripMenuItem1.Text = "Unidades de Medida"
        '
        'VitrineToolStripMenuItem
        '
        Me.VitrineToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AnáliseEstoquePlataformasToolStripMenuItem, Me.BloqueadosComEstoqueToolStripMenuItem, Me.ItensDisponíveisToolStripMenuItem, Me.ItensVitrinadosEstoqueEmLojasToolStripMenuItem, Me.SKUsAprovadosUltimos30DiasToolStripMenuItem})
        Me.VitrineToolStripMenuItem.Name = "VitrineToolStripMenuItem"
        Me.VitrineToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.VitrineToolStripMenuItem.Tag = "vitrine_view"
        Me.VitrineToolStripMenuItem.Text = "Vitrine"
        '
        'AnáliseEstoquePlataformasToolStripMenuItem
        '
        Me.AnáliseEstoquePlataformasToolStripMenuItem.Name = "AnáliseEstoquePlataformasToolStripMenuItem"
        Me.AnáliseEstoquePlataformasToolStripMenuItem.Size = New System.Drawing.Size(243, 22)
        Me.AnáliseEstoquePlataformasToolStripMenuItem.Text = "Análise Estoque Plataformas"
        '
        'BloqueadosComEstoqueToolStripMenuItem
        '
        Me.BloqueadosComEstoqueToolStripMenuItem.Name = "BloqueadosComEstoqueToolStripMenuItem"
        Me.BloqueadosComEstoqueToolStripMenuItem.Size = New System.Drawing.Size(243, 22)
        Me.BloqueadosComEstoqueToolStripMenuItem.Text = "Bloqueados com Estoque"
        '
        'ItensDisponíveisToolStripMenuItem
        '
        Me.ItensDisponíveisToolStripMenuItem.Name = "ItensDisponíveisToolStripMenuItem"
        Me.ItensDisponíveisToolStripMenuItem.Size = New System.Drawing.Size(243, 22)
        Me.ItensDisponíveisToolStripMenuItem.Tag = "vitrine_view"
        Me.ItensDisponíveisToolStripMenuItem.Text = "Itens Disponíveis"
        '
        'ItensVitrinadosEstoqueEmLojasToolStripMenuItem
        '
        Me.ItensVitrinadosEstoqueEmLojasToolStripMenuItem.Name = "ItensVitrinadosEstoqueEmLojasToolStripMenuItem"
        Me.ItensVitrinadosEstoqueEmLojasToolStripMenuItem.Size = New System.Drawing.Size(243, 22)
        Me.ItensVitrinadosEstoqueEmLojasToolStripMenuItem.Text = "Vitrinados x Estoque Lojas"
        '
        'SKUsAprovadosUltimos30DiasToolStripMenuItem
        '
        Me.SKUsAprovadosUltimos30DiasToolStripMenuItem.Name = "SKUsAprovadosUltimos30DiasToolStripMenuItem"
        Me.SKUsAprovadosUltimos30DiasToolStripMenuItem.Size = New System.Drawing.Size(243, 22)
        Me.SKUsAprovadosUltimos30DiasToolStripMenuItem.Tag = "vitrine_view"
        Me.SKUsAprovadosUltimos30DiasToolStripMenuItem.Text = "SKUs Aprovados Ultimos 30 dias"
        '
        'FAPToolStripMenuItem
        '
        Me.FAPToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConfiguraçãoDeLicenciadosToolStripMenuItem, Me.ConfiguraçãoDeInfAdicionaisToolStripMenuItem, Me.InfAdicionaisPorCategoriasToolStripMenuItem, Me.CorreçõesToolStripMenuItem, Me.PalavrasProibidasToolStripMenuItem})
        Me.FAPToolStripMenuItem.Name = "FAPToolStripMenuItem"
        Me.FAPToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.FAPToolStripMenuItem.Tag = "fap02_view"
        Me.FAPToolStripMenuItem.Text = "FAP"
        '
        'ConfiguraçãoDeLicenciadosToolStripMenuItem
        '
        Me.ConfiguraçãoDeLicenciadosToolStripMenuItem.Name = "ConfiguraçãoDeLicenciadosToolStripMenuItem"
        Me.ConfiguraçãoDeLicenciadosToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ConfiguraçãoDeLicenciadosToolStripMenuItem.Text = "Configuração de Licenciados"
        '
        'ConfiguraçãoDeInfAdicionaisToolStripMenuItem
        '
        Me.ConfiguraçãoDeInfAdicionaisToolStripMenuItem.Name = "ConfiguraçãoDeInfAdicionaisToolStripMenuItem"
        Me.ConfiguraçãoDeInfAdicionaisToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ConfiguraçãoDeInfAdicionaisToolStripMenuItem.Text = "Informações Adicionais"
        '
        'InfAdicionaisPorCategoriasToolStripMenuItem
        '
        Me.InfAdicionaisPorCategoriasToolStripMenuItem.Name = "InfAdicionaisPorCategoriasToolStripMenuItem"
        Me.InfAdicionaisPorCategoriasToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.InfAdicionaisPorCategoriasToolStripMenuItem.Text = "Inf. Adicionais por Categorias"
        '
        'CorreçõesToolStripMenuItem
        '
        Me.CorreçõesToolStripMenuItem.Name = "CorreçõesToolStripMenuItem"
        Me.CorreçõesToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.CorreçõesToolStripMenuItem.Text = "Correções"
        '
        'PalavrasProibidasToolStripMenuItem
        '
        Me.PalavrasProibidasToolStripMenuItem.Name = "PalavrasProibidasToolStripMenuItem"
        Me.PalavrasProibidasToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.PalavrasProibidasToolStripMenuItem.Text = "Palavras Proibidas"
        '
        'PedidosToolStripMenuItem
        '
        Me.PedidosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlertaSaldoPedidosToolStripMenuItem, Me.TabelasAgrupMenuItem1, Me.TiposDePedidoToolStripMenuItem, Me.ConsultaPedidosToolStripMenuItem, Me.ConsultaSaldoPedidosToolStripMenuItem, Me.ConsultaPedidoTempToolStripMenuItem, Me.RepresentantesToolStripMenuItem, Me.RelatóriosAutomáricosToolStripMenuItem})
        Me.PedidosToolStripMenuItem.Image = CType(resources.GetObject("PedidosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PedidosToolStripMenuItem.Name = "PedidosToolStripMenuItem"
        Me.PedidosToolStripMenuItem.Size = New System.Drawing.Size(77, 20)
        Me.PedidosToolStripMenuItem.Text = "Pedidos"
        '
        'AlertaSaldoPedidosToolStripMenuItem
        '
        Me.AlertaSaldoPedidosToolStripMenuItem.Name = "AlertaSaldoPedidosToolStripMenuItem"
        Me.AlertaSaldoPedidosToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.AlertaSaldoPedidosToolStripMenuItem.Tag = "alertasaldopedidos_edit"
        Me.AlertaSaldoPedidosToolStripMenuItem.Text = "Alerta Saldo Pedidos"
        '
        'TabelasAgrupMenuItem1
        '
        Me.TabelasAgrupMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CadastradasToolStripMenuItem, Me.ImportaçãoEXCELToolStripMenuItem, Me.ImportaçãoSIMToolStripMenuItem, Me.ItensPendentesToolStripMenuItem, Me.ImportaçõesFAPToolStripMenuItem})
        Me.TabelasAgrupMenuItem1.Name = "TabelasAgrupMenuItem1"
        Me.TabelasAgrupMenuItem1.Size = New System.Drawing.Size(204, 22)
        Me.TabelasAgrupMenuItem1.Tag = "priceTable_view"
        Me.TabelasAgrupMenuItem1.Text = "Tabelas de Preço"
        '
        'CadastradasToolStripMenuItem
        '
        Me.CadastradasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EANToolStripMenuItem, Me.ReferênciaToolStripMenuItem})
        Me.CadastradasToolStripMenuItem.Name = "CadastradasToolStripMenuItem"
        Me.CadastradasToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.CadastradasToolStripMenuItem.Text = "Cadastradas"
        '
        'EANToolStripMenuItem
        '
        Me.EANToolStripMenuItem.Name = "EANToolStripMenuItem"
        Me.EANToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.EANToolStripMenuItem.Text = "EAN"
        '
        'ReferênciaToolStripMenuItem
        '
        Me.ReferênciaToolStripMenuItem.Name = "ReferênciaToolStripMenuItem"
        Me.ReferênciaToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.ReferênciaToolStripMenuItem.Text = "Referência"
        '
        'ImportaçãoEXCELToolStripMenuItem
        '
        Me.ImportaçãoEXCELToolStripMenuItem.Name = "ImportaçãoEXCELToolStripMenuItem"
        Me.ImportaçãoEXCELToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.ImportaçãoEXCELToolStripMenuItem.Text = "Importação EXCEL"
        '
        'ImportaçãoSIMToolStripMenuItem
        '
        Me.ImportaçãoSIMToolStripMenuItem.Name = "ImportaçãoSIMToolStripMenuItem"
        Me.ImportaçãoSIMToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.ImportaçãoSIMToolStripMenuItem.Text = "Importação SIM"
        Me.ImportaçãoSIMToolStripMenuItem.Visible = False
        '
        'ItensPendentesToolStripMenuItem
        '
        Me.ItensPendentesToolStripMenuItem.Name = "ItensPendentesToolStripMenuItem"
        Me.ItensPendentesToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.ItensPendentesToolStripMenuItem.Text = "Itens Pendentes"
        '
        'ImportaçõesFAPToolStripMenuItem
        '
        Me.ImportaçõesFAPToolStripMenuItem.Name = "ImportaçõesFAPToolStripMenuItem"
        Me.ImportaçõesFAPToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.ImportaçõesFAPToolStripMenuItem.Text = "Importações FAP"
        '
        'TiposDePedidoToolStripMenuItem
        '
        Me.TiposDePedidoToolStripMenuItem.Name = "TiposDePedidoToolStripMenuItem"
        Me.TiposDePedidoToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.TiposDePedidoToolStripMenuItem.Tag = "orderType_view"
        Me.TiposDePedidoToolStripMenuItem.Text = "Tipos de Pedido"
        '
        'ConsultaPedidosToolStripMenuItem
        '
        Me.ConsultaPedidosToolStripMenuItem.Name = "ConsultaPedidosToolStripMenuItem"
        Me.ConsultaPedidosToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.ConsultaPedidosToolStripMenuItem.Tag = "order_view"
        Me.ConsultaPedidosToolStripMenuItem.Text = "Consulta Pedidos Antiga"
        '
        'ConsultaSaldoPedidosToolStripMenuItem
        '
        Me.ConsultaSaldoPedidosToolStripMenuItem.Name = "ConsultaSaldoPedidosToolStripMenuItem"
        Me.ConsultaSaldoPedidosToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.ConsultaSaldoPedidosToolStripMenuItem.Tag = ""
        Me.ConsultaSaldoPedidosToolStripMenuItem.Text = "Consulta Saldo Pedidos"
        '
        'ConsultaPedidoTempToolStripMenuItem
        '
        Me.ConsultaPedidoTempToolStripMenuItem.Name = "ConsultaPedidoTempToolStripMenuItem"
        Me.ConsultaPedidoTempToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.ConsultaPedidoTempToolStripMenuItem.Tag = "order_temp"
        Me.ConsultaPedidoTempToolStripMenuItem.Text = "Consulta Pedidos"
        '
        'RepresentantesToolStripMenuItem
        '
        Me.RepresentantesToolStripMenuItem.Name = "RepresentantesToolStripMenuItem"
        Me.RepresentantesToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.RepresentantesToolStripMenuItem.Tag = "agent_view"
        Me.RepresentantesToolStripMenuItem.Text = "Representantes"
        '
        'RelatóriosAutomáricosToolStripMenuItem
        '
        Me.RelatóriosAutomáricosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RecuperaçãoDeClientesToolStripMenuItem, Me.OportunidadeLicenciadosToolStripMenuItem})
        Me.RelatóriosAutomáricosToolStripMenuItem.Name = "RelatóriosAutomáricosToolStripMenuItem"
        Me.RelatóriosAutomáricosToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.RelatóriosAutomáricosToolStripMenuItem.Tag = "order_view"
        Me.RelatóriosAutomáricosToolStripMenuItem.Text = "Relatórios Automáricos"
        '
        'RecuperaçãoDeClientesToolStripMenuItem
        '
        Me.RecuperaçãoDeClientesToolStripMenuItem.Name = "RecuperaçãoDeClientesToolStripMenuItem"
        Me.RecuperaçãoDeClientesToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.RecuperaçãoDeClientesToolStripMenuItem.Tag = "order_view"
        Me.RecuperaçãoDeClientesToolStripMenuItem.Text = "Recuperação de Clientes"
        '
        'OportunidadeLicenciadosToolStripMenuItem
        '
        Me.OportunidadeLicenciadosToolStripMenuItem.Name = "OportunidadeLicenciadosToolStripMenuItem"
        Me.OportunidadeLicenciadosToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.OportunidadeLicenciadosToolStripMenuItem.Tag = "order_view"
        Me.OportunidadeLicenciadosToolStripMenuItem.Text = "Oportunidade Licenciados"
        '
        'FaturamentoToolStripMenuItem
        '
        Me.FaturamentoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlterarEANPedidoNotaToolStripMenuItem, Me.AnálisePreçoMínimoToolStripMenuItem, Me.BonificaçõesToolStripMenuItem, Me.CFOPToolStripMenuItem, Me.CFOPDeParaDevClienteToolStripMenuItem, Me.ConsultaItensDeNotaToolStripMenuItem, Me.RelatórioFaturamentoToolStripMenuItem, Me.ConsultaNotasAutorizadasToolStripMenuItem, Me.DivergenciasXMLToolStripMenuItem, Me.ImportarAquivosToolStripMenuItem, Me.ImportarAquivosXMLToolStripMenuItem, Me.RecalcularRoyaltiesToolStripMenuItem, Me.TiposDeNotaToolStripMenuItem, Me.TiposDeNotaFranquiaToolStripMenuItem, Me.ExecutarImportaçãoDeNotasPorXMLToolStripMenuItem, Me.XMLsPendentesToolStripMenuItem})
        Me.FaturamentoToolStripMenuItem.Image = CType(resources.GetObject("FaturamentoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FaturamentoToolStripMenuItem.Name = "FaturamentoToolStripMenuItem"
        Me.FaturamentoToolStripMenuItem.Size = New System.Drawing.Size(103, 20)
        Me.FaturamentoToolStripMenuItem.Text = "Faturamento"
        '
        'AlterarEANPedidoNotaToolStripMenuItem
        '
        Me.AlterarEANPedidoNotaToolStripMenuItem.Name = "AlterarEANPedidoNotaToolStripMenuItem"
        Me.AlterarEANPedidoNotaToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.AlterarEANPedidoNotaToolStripMenuItem.Tag = "alterarean_edit"
        Me.AlterarEANPedidoNotaToolStripMenuItem.Text = "Alterar EAN Pedido/Nota"
        '
        'AnálisePreçoMínimoToolStripMenuItem
        '
        Me.AnálisePreçoMínimoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReferênciaToolStripMenuItem1, Me.ClienteToolStripMenuItem1})
        Me.AnálisePreçoMínimoToolStripMenuItem.Name = "AnálisePreçoMínimoToolStripMenuItem"
        Me.AnálisePreçoMínimoToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.AnálisePreçoMínimoToolStripMenuItem.Tag = "invoice_view"
        Me.AnálisePreçoMínimoToolStripMenuItem.Text = "Análise Preço Mínimo"
        '
        'ReferênciaToolStripMenuItem1
        '
        Me.ReferênciaToolStripMenuItem1.Name = "ReferênciaToolStripMenuItem1"
        Me.ReferênciaToolStripMenuItem1.Size = New System.Drawing.Size(129, 22)
        Me.ReferênciaToolStripMenuItem1.Text = "Referência"
        '
        'ClienteToolStripMenuItem1
        '
        Me.ClienteToolStripMenuItem1.Name = "ClienteToolStripMenuItem1"
        Me.ClienteToolStripMenuItem1.Size = New System.Drawing.Size(129, 22)
        Me.ClienteToolStripMenuItem1.Text = "Cliente"
        '
        'BonificaçõesToolStripMenuItem
        '
        Me.BonificaçõesToolStripMenuItem.Name = "BonificaçõesToolStripMenuItem"
        Me.BonificaçõesToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.BonificaçõesToolStripMenuItem.Tag = "invoice_view"
        Me.BonificaçõesToolStripMenuItem.Text = "Bonificações"
        '
        'CFOPToolStripMenuItem
        '
        Me.CFOPToolStripMenuItem.Name = "CFOPToolStripMenuItem"
        Me.CFOPToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.CFOPToolStripMenuItem.Tag = "cfop_view"
        Me.CFOPToolStripMenuItem.Text = "CFOP"
        '
        'CFOPDeParaDevClienteToolStripMenuItem
        '
        Me.CFOPDeParaDevClienteToolStripMenuItem.Name = "CFOPDeParaDevClienteToolStripMenuItem"
        Me.CFOPDeParaDevClienteToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.CFOPDeParaDevClienteToolStripMenuItem.Tag = "cfop_view"
        Me.CFOPDeParaDevClienteToolStripMenuItem.Text = "CFOP De - Para Dev. Cliente"
        '
        'ConsultaItensDeNotaToolStripMenuItem
        '
        Me.ConsultaItensDeNotaToolStripMenuItem.Name = "ConsultaItensDeNotaToolStripMenuItem"
        Me.ConsultaItensDeNotaToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.ConsultaItensDeNotaToolStripMenuItem.Tag = "invoice_view"
        Me.ConsultaItensDeNotaToolStripMenuItem.Text = "Consulta Itens de Nota"
        Me.ConsultaItensDeNotaToolStripMenuItem.Visible = False
        '
        'RelatórioFaturamentoToolStripMenuItem
        '
        Me.RelatórioFaturamentoToolStripMenuItem.Name = "RelatórioFaturamentoToolStripMenuItem"
        Me.RelatórioFaturamentoToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.RelatórioFaturamentoToolStripMenuItem.Tag = "invoice_view"
        Me.RelatórioFaturamentoToolStripMenuItem.Text = "Consulta Notas"
        '
        'ConsultaNotasAutorizadasToolStripMenuItem
        '
        Me.ConsultaNotasAutorizadasToolStripMenuItem.Name = "ConsultaNotasAutorizadasToolStripMenuItem"
        Me.ConsultaNotasAutorizadasToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.ConsultaNotasAutorizadasToolStripMenuItem.Tag = "invoice_view"
        Me.ConsultaNotasAutorizadasToolStripMenuItem.Text = "Consulta Notas Bonificadas"
        '
        'DivergenciasXMLToolStripMenuItem
        '
        Me.DivergenciasXMLToolStripMenuItem.Name = "DivergenciasXMLToolStripMenuItem"
        Me.DivergenciasXMLToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.DivergenciasXMLToolStripMenuItem.Tag = "invoice_edit"
        Me.DivergenciasXMLToolStripMenuItem.Text = "Divergencias XML"
        '
        'ImportarAquivosToolStripMenuItem
        '
        Me.ImportarAquivosToolStripMenuItem.Name = "ImportarAquivosToolStripMenuItem"
        Me.ImportarAquivosToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.ImportarAquivosToolStripMenuItem.Tag = "invoice_view"
        Me.ImportarAquivosToolStripMenuItem.Text = "Importar Aquivos DANFE"
        Me.ImportarAquivosToolStripMenuItem.Visible = False
        '
        'ImportarAquivosXMLToolStripMenuItem
        '
        Me.ImportarAquivosXMLToolStripMenuItem.Name = "ImportarAquivosXMLToolStripMenuItem"
        Me.ImportarAquivosXMLToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.ImportarAquivosXMLToolStripMenuItem.Tag = "invoice_view"
        Me.ImportarAquivosXMLToolStripMenuItem.Text = "Importar Arquivos XML DANFE"
        Me.ImportarAquivosXMLToolStripMenuItem.Visible = False
        '
        'RecalcularRoyaltiesToolStripMenuItem
        '
        Me.RecalcularRoyaltiesToolStripMenuItem.Name = "RecalcularRoyaltiesToolStripMenuItem"
        Me.RecalcularRoyaltiesToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.RecalcularRoyaltiesToolStripMenuItem.Tag = "recalcularoyalties_edit"
        Me.RecalcularRoyaltiesToolStripMenuItem.Text = "Recalcular Royalties"
        '
        'TiposDeNotaToolStripMenuItem
        '
        Me.TiposDeNotaToolStripMenuItem.Name = "TiposDeNotaToolStripMenuItem"
        Me.TiposDeNotaToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.TiposDeNotaToolStripMenuItem.Tag = "invoiceType_view"
        Me.TiposDeNotaToolStripMenuItem.Text = "Tipos de Nota"
        '
        'TiposDeNotaFranquiaToolStripMenuItem
        '
        Me.TiposDeNotaFranquiaToolStripMenuItem.Name = "TiposDeNotaFranquiaToolStripMenuItem"
        Me.TiposDeNotaFranquiaToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.TiposDeNotaFranquiaToolStripMenuItem.Tag = "invoiceType_view"
        Me.TiposDeNotaFranquiaToolStripMenuItem.Text = "Tipos de Nota Franquia"
        '
        'ExecutarImportaçãoDeNotasPorXMLToolStripMenuItem
        '
        Me.ExecutarImportaçãoDeNotasPorXMLToolStripMenuItem.Name = "ExecutarImportaçãoDeNotasPorXMLToolStripMenuItem"
        Me.ExecutarImportaçãoDeNotasPorXMLToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.ExecutarImportaçãoDeNotasPorXMLToolStripMenuItem.Tag = "importarxml"
        Me.ExecutarImportaçãoDeNotasPorXMLToolStripMenuItem.Text = "Executar Importação de Notas por XML"
        '
        'XMLsPendentesToolStripMenuItem
        '
        Me.XMLsPendentesToolStripMenuItem.Name = "XMLsPendentesToolStripMenuItem"
        Me.XMLsPendentesToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.XMLsPendentesToolStripMenuItem.Tag = "importarxml"
        Me.XMLsPendentesToolStripMenuItem.Text = "XMLs Pendentes"
        '
        'FinanceiroToolStripMenuItem
        '
        Me.FinanceiroToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FechamentoFranquiasToolStripMenuItem, Me.FechamentoLicenciadosToolStripMenuItem, Me.FechamentoEcommerceToolStripMenuItem, Me.NotasEmitidasToolStripMenuItem})
        Me.FinanceiroToolStripMenuItem.Image = CType(resources.GetObject("FinanceiroToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FinanceiroToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FinanceiroToolStripMenuItem.Name = "FinanceiroToolStripMenuItem"
        Me.FinanceiroToolStripMenuItem.Size = New System.Drawing.Size(82, 20)
        Me.FinanceiroToolStripMenuItem.Tag = ""
        Me.FinanceiroToolStripMenuItem.Text = "Financeiro"
        '
        'FechamentoFranquiasToolStripMenuItem
        '
        Me.FechamentoFranquiasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConsultaFechadosToolStripMenuItem, Me.tsiConsultaComissoesFranquia, Me.ComissõesToolStripMenuItem1, Me.RepresentaçãoToolStripMenuItem1, Me.RepresentaçãoProjeçãoToolStripMenuItem, Me.EmitirNotaMarketingFranquiaToolStripMenuItem, Me.EmitirNotaRoyaltiesFranquiaToolStripMenuItem, Me.EmitirNotaEcommerceToolStripMenuItem})
        Me.FechamentoFranquiasToolStripMenuItem.Name = "FechamentoFranquiasToolStripMenuItem"
        Me.FechamentoFranquiasToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.FechamentoFranquiasToolStripMenuItem.Tag = "fechamento_view"
        Me.FechamentoFranquiasToolStripMenuItem.Text = "Fechamento Franquias"
        '
        'ConsultaFechadosToolStripMenuItem
        '
        Me.ConsultaFechadosToolStripMenuItem.Name = "ConsultaFechadosToolStripMenuItem"
        Me.ConsultaFechadosToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.ConsultaFechadosToolStripMenuItem.Text = "Consulta Fechamentos"
        '
        'tsiConsultaComissoesFranquia
        '
        Me.tsiConsultaComissoesFranquia.Name = "tsiConsultaComissoesFranquia"
        Me.tsiConsultaComissoesFranquia.Size = New System.Drawing.Size(240, 22)
        Me.tsiConsultaComissoesFranquia.Text = "Consulta Comissões"
        '
        'ComissõesToolStripMenuItem1
        '
        Me.ComissõesToolStripMenuItem1.Name = "ComissõesToolStripMenuItem1"
        Me.ComissõesToolStripMenuItem1.Size = New System.Drawing.Size(240, 22)
        Me.ComissõesToolStripMenuItem1.Tag = "comissionados_view"
        Me.ComissõesToolStripMenuItem1.Text = "Cadastro Comissões"
        '
        'RepresentaçãoToolStripMenuItem1
        '
        Me.RepresentaçãoToolStripMenuItem1.Name = "RepresentaçãoToolStripMenuItem1"
        Me.RepresentaçãoToolStripMenuItem1.Size = New System.Drawing.Size(240, 22)
        Me.RepresentaçãoToolStripMenuItem1.Text = "Representação"
        '
        'RepresentaçãoProjeçãoToolStripMenuItem
        '
        Me.RepresentaçãoProjeçãoToolStripMenuItem.Name = "RepresentaçãoProjeçãoToolStripMenuItem"
        Me.RepresentaçãoProjeçãoToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.RepresentaçãoProjeçãoToolStripMenuItem.Text = "Representação Projeção"
        '
        'EmitirNotaMarketingFranquiaToolStripMenuItem
        '
        Me.EmitirNotaMarketingFranquiaToolStripMenuItem.Name = "EmitirNotaMarketingFranquiaToolStripMenuItem"
        Me.EmitirNotaMarketingFranquiaToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.EmitirNotaMarketingFranquiaToolStripMenuItem.Tag = "fechamento_edit"
        Me.EmitirNotaMarketingFranquiaToolStripMenuItem.Text = "Emitir Nota Marketing Franquia"
        '
        'EmitirNotaRoyaltiesFranquiaToolStripMenuItem
        '
        Me.EmitirNotaRoyaltiesFranquiaToolStripMenuItem.Name = "EmitirNotaRoyaltiesFranquiaToolStripMenuItem"
        Me.EmitirNotaRoyaltiesFranquiaToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.EmitirNotaRoyaltiesFranquiaToolStripMenuItem.Tag = "fechamento_edit"
        Me.EmitirNotaRoyaltiesFranquiaToolStripMenuItem.Text = "Emitir Nota Royalties Franquia"
        '
        'EmitirNotaEcommerceToolStripMenuItem
        '
        Me.EmitirNotaEcommerceToolStripMenuItem.Name = "EmitirNotaEcommerceToolStripMenuItem"
        Me.EmitirNotaEcommerceToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.EmitirNotaEcommerceToolStripMenuItem.Text = "Emitir Nota Ecommerce"
        '
        'FechamentoLicenciadosToolStripMenuItem
        '
        Me.FechamentoLicenciadosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PendentesToolStripMenuItem1, Me.ConsultaFechamentosToolStripMenuItem, Me.ConsultaComissõesToolStripMenuItem, Me.ComissõesToolStripMenuItem2, Me.ConsultaContaCorrenteToolStripMenuItem2, Me.ConsutaPrevisãoFechamentossToolStripMenuItem, Me.ConsultaRateioMktToolStripMenuItem, Me.ConsultaResumoOrigemToolStripMenuItem, Me.ConsultaSaldosToolStripMenuItem2, Me.EmitirNotasMarketingToolStripMenuItem, Me.EmitirNotasPiratariaToolStripMenuItem, Me.EmitirNotasRoyaltiesToolStripMenuItem, Me.FechamentoCOBToolStripMenuItem, Me.NotasEmitidasToolStripMenuItem1})
        Me.FechamentoLicenciadosToolStripMenuItem.Name = "FechamentoLicenciadosToolStripMenuItem"
        Me.FechamentoLicenciadosToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.FechamentoLicenciadosToolStripMenuItem.Tag = "fechamento_view"
        Me.FechamentoLicenciadosToolStripMenuItem.Text = "Fechamento Licenciados"
        '
        'PendentesToolStripMenuItem1
        '
        Me.PendentesToolStripMenuItem1.Name = "PendentesToolStripMenuItem1"
        Me.PendentesToolStripMenuItem1.Size = New System.Drawing.Size(244, 22)
        Me.PendentesToolStripMenuItem1.Text = "Pendentes"
        '
        'ConsultaFechamentosToolStripMenuItem
        '
        Me.ConsultaFechamentosToolStripMenuItem.Name = "ConsultaFechamentosToolStripMenuItem"
        Me.ConsultaFechamentosToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.ConsultaFechamentosToolStripMenuItem.Text = "Consulta Fechamentos"
        '
        'ConsultaComissõesToolStripMenuItem
        '
        Me.ConsultaComissõesToolStripMenuItem.Name = "ConsultaComissõesToolStripMenuItem"
        Me.ConsultaComissõesToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.ConsultaComissõesToolStripMenuItem.Text = "Consulta Comissões"
        '
        'ComissõesToolStripMenuItem2
        '
        Me.ComissõesToolStripMenuItem2.Name = "ComissõesToolStripMenuItem2"
        Me.ComissõesToolStripMenuItem2.Size = New System.Drawing.Size(244, 22)
        Me.ComissõesToolStripMenuItem2.Tag = "comissionados_view"
        Me.ComissõesToolStripMenuItem2.Text = "Cadastro Comissões"
        '
        'ConsultaContaCorrenteToolStripMenuItem2
        '
        Me.ConsultaContaCorrenteToolStripMenuItem2.Name = "ConsultaContaCorrenteToolStripMenuItem2"
        Me.ConsultaContaCorrenteToolStripMenuItem2.Size = New System.Drawing.Size(244, 22)
        Me.ConsultaContaCorrenteToolStripMenuItem2.Text = "Consulta Conta Corrente"
        '
        'ConsutaPrevisãoFechamentossToolStripMenuItem
        '
        Me.ConsutaPrevisãoFechamentossToolStripMenuItem.Name = "ConsutaPrevisãoFechamentossToolStripMenuItem"
        Me.ConsutaPrevisãoFechamentossToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.ConsutaPrevisãoFechamentossToolStripMenuItem.Tag = "fechamento_view"
        Me.ConsutaPrevisãoFechamentossToolStripMenuItem.Text = "Consuta Previsão Fechamentoss"
        '
        'ConsultaRateioMktToolStripMenuItem
        '
        Me.ConsultaRateioMktToolStripMenuItem.Name = "ConsultaRateioMktToolStripMenuItem"
        Me.ConsultaRateioMktToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.ConsultaRateioMktToolStripMenuItem.Text = "Consulta Rateio Mkt"
        '
        'ConsultaResumoOrigemToolStripMenuItem
        '
        Me.ConsultaResumoOrigemToolStripMenuItem.Name = "ConsultaResumoOrigemToolStripMenuItem"
        Me.ConsultaResumoOrigemToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.ConsultaResumoOrigemToolStripMenuItem.Tag = "fechamento_view"
        Me.ConsultaResumoOrigemToolStripMenuItem.Text = "Consulta Resumo Origem"
        '
        'ConsultaSaldosToolStripMenuItem2
        '
        Me.ConsultaSaldosToolStripMenuItem2.Name = "ConsultaSaldosToolStripMenuItem2"
        Me.ConsultaSaldosToolStripMenuItem2.Size = New System.Drawing.Size(244, 22)
        Me.ConsultaSaldosToolStripMenuItem2.Text = "Consulta Saldos"
        '
        'EmitirNotasMarketingToolStripMenuItem
        '
        Me.EmitirNotasMarketingToolStripMenuItem.Name = "EmitirNotasMarketingToolStripMenuItem"
        Me.EmitirNotasMarketingToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.EmitirNotasMarketingToolStripMenuItem.Tag = "fechamento_edit"
        Me.EmitirNotasMarketingToolStripMenuItem.Text = "Emitir Notas Marketing"
        '
        'EmitirNotasPiratariaToolStripMenuItem
        '
        Me.EmitirNotasPiratariaToolStripMenuItem.Name = "EmitirNotasPiratariaToolStripMenuItem"
        Me.EmitirNotasPiratariaToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.EmitirNotasPiratariaToolStripMenuItem.Tag = "fechamento_edit"
        Me.EmitirNotasPiratariaToolStripMenuItem.Text = "Emitir Notas Pirataria"
        '
        'EmitirNotasRoyaltiesToolStripMenuItem
        '
        Me.EmitirNotasRoyaltiesToolStripMenuItem.Name = "EmitirNotasRoyaltiesToolStripMenuItem"
        Me.EmitirNotasRoyaltiesToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.EmitirNotasRoyaltiesToolStripMenuItem.Tag = "fechamento_edit"
        Me.EmitirNotasRoyaltiesToolStripMenuItem.Text = "Emitir Notas Royalties"
        '
        'FechamentoCOBToolStripMenuItem
        '
        Me.FechamentoCOBToolStripMenuItem.Name = "FechamentoCOBToolStripMenuItem"
        Me.FechamentoCOBToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.FechamentoCOBToolStripMenuItem.Tag = "fechamento_edit"
        Me.FechamentoCOBToolStripMenuItem.Text = "Fechamento COB"
        '
        'NotasEmitidasToolStripMenuItem1
        '
        Me.NotasEmitidasToolStripMenuItem1.Name = "NotasEmitidasToolStripMenuItem1"
        Me.NotasEmitidasToolStripMenuItem1.Size = New System.Drawing.Size(244, 22)
        Me.NotasEmitidasToolStripMenuItem1.Tag = "fechamento_edit"
        Me.NotasEmitidasToolStripMenuItem1.Text = "Notas Emitidas"
        '
        'FechamentoEcommerceToolStripMenuItem
        '
        Me.FechamentoEcommerceToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FechamentosPendentesToolStripMenuItem, Me.FechamentosRealizadosToolStripMenuItem, Me.CadastrarDocaToolStripMenuItem, Me.CadastrarMarketplaceToolStripMenuItem, Me.CadastrrarRelaçãoDocaXMarketplaceToolStripMenuItem})
        Me.FechamentoEcommerceToolStripMenuItem.Name = "FechamentoEcommerceToolStripMenuItem"
        Me.FechamentoEcommerceToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.FechamentoEcommerceToolStripMenuItem.Tag = "fechamento_view"
        Me.FechamentoEcommerceToolStripMenuItem.Text = "Fechamento Ecommerce"
        '
        'FechamentosPendentesToolStripMenuItem
        '
        Me.FechamentosPendentesToolStripMenuItem.Name = "FechamentosPendentesToolStripMenuItem"
        Me.FechamentosPendentesToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.FechamentosPendentesToolStripMenuItem.Tag = "fechamentoecommerce_edit"
        Me.FechamentosPendentesToolStripMenuItem.Text = "Fechamentos Pendentes"
        '
        'FechamentosRealizadosToolStripMenuItem
        '
        Me.FechamentosRealizadosToolStripMenuItem.Name = "FechamentosRealizadosToolStripMenuItem"
        Me.FechamentosRealizadosToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.FechamentosRealizadosToolStripMenuItem.Tag = "fechamentoecommerce_edit"
        Me.FechamentosRealizadosToolStripMenuItem.Text = "Fechamentos Realizados"
        '
        'CadastrarDocaToolStripMenuItem
        '
        Me.CadastrarDocaToolStripMenuItem.Name = "CadastrarDocaToolStripMenuItem"
        Me.CadastrarDocaToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.CadastrarDocaToolStripMenuItem.Tag = "fechamentoecommerce_edit"
        Me.CadastrarDocaToolStripMenuItem.Text = "Cadastrar Doca"
        '
        'CadastrarMarketplaceToolStripMenuItem
        '
        Me.CadastrarMarketplaceToolStripMenuItem.Name = "CadastrarMarketplaceToolStripMenuItem"
        Me.CadastrarMarketplaceToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.CadastrarMarketplaceToolStripMenuItem.Tag = "fechamentoecommerce_edit"
        Me.CadastrarMarketplaceToolStripMenuItem.Text = "Cadastrar Marketplace"
        '
        'CadastrrarRelaçãoDocaXMarketplaceToolStripMenuItem
        '
        Me.CadastrrarRelaçãoDocaXMarketplaceToolStripMenuItem.Name = "CadastrrarRelaçãoDocaXMarketplaceToolStripMenuItem"
        Me.CadastrrarRelaçãoDocaXMarketplaceToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.CadastrrarRelaçãoDocaXMarketplaceToolStripMenuItem.Tag = "fechamentoecommerce_edit"
        Me.CadastrrarRelaçãoDocaXMarketplaceToolStripMenuItem.Text = "Cadastrrar Relação Doca x Marketplace"
        '
        'NotasEmitidasToolStripMenuItem
        '
        Me.NotasEmitidasToolStripMenuItem.Name = "NotasEmitidasToolStripMenuItem"
        Me.NotasEmitidasToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.NotasEmitidasToolStripMenuItem.Tag = "fechamento_edit"
        Me.NotasEmitidasToolStripMenuItem.Text = "Notas Emitidas"
        '
        'LicençasToolStripMenuItem
        '
        Me.LicençasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FiliaisToolStripMenuItem, Me.LicenciadosToolStripMenuItem, Me.LicenciadosEmAprovaçãoToolStripMenuItem, Me.MínimosGaraantidosToolStripMenuItem, Me.MinimosXFechamentosToolStripMenuItem, Me.TaxaDeAdesãoToolStripMenuItem, Me.RegraDeRoyaltiesToolStripMenuItem, Me.RegrasDeROyaltiesMarketingToolStripMenuItem, Me.PlanejamentosToolStripMenuItem, Me.ExclusividadeDeVendasToolStripMenuItem})
        Me.LicençasToolStripMenuItem.Image = CType(resources.GetObject("LicençasToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LicençasToolStripMenuItem.Name = "LicençasToolStripMenuItem"
        Me.LicençasToolStripMenuItem.Size = New System.Drawing.Size(80, 20)
        Me.LicençasToolStripMenuItem.Text = "Licenças"
        '
        'FiliaisToolStripMenuItem
        '
        Me.FiliaisToolStripMenuItem.Name = "FiliaisToolStripMenuItem"
        Me.FiliaisToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.FiliaisToolStripMenuItem.Tag = "licensed_edit"
        Me.FiliaisToolStripMenuItem.Text = "Filiais"
        '
        'LicenciadosToolStripMenuItem
        '
        Me.LicenciadosToolStripMenuItem.Name = "LicenciadosToolStripMenuItem"
        Me.LicenciadosToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.LicenciadosToolStripMenuItem.Tag = "licensed_view"
        Me.LicenciadosToolStripMenuItem.Text = "Licenciados"
        '
        'LicenciadosEmAprovaçãoToolStripMenuItem
        '
        Me.LicenciadosEmAprovaçãoToolStripMenuItem.Name = "LicenciadosEmAprovaçãoToolStripMenuItem"
        Me.LicenciadosEmAprovaçãoToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.LicenciadosEmAprovaçãoToolStripMenuItem.Tag = "licensed_view"
        Me.LicenciadosEmAprovaçãoToolStripMenuItem.Text = "Licenciados em Aprovação"
        '
        'MínimosGaraantidosToolStripMenuItem
        '
        Me.MínimosGaraantidosToolStripMenuItem.Name = "MínimosGaraantidosToolStripMenuItem"
        Me.MínimosGaraantidosToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.MínimosGaraantidosToolStripMenuItem.Tag = "planejamento_view"
        Me.MínimosGaraantidosToolStripMenuItem.Text = "Mínimos Garantidos"
        '
        'MinimosXFechamentosToolStripMenuItem
        '
        Me.MinimosXFechamentosToolStripMenuItem.Name = "MinimosXFechamentosToolStripMenuItem"
        Me.MinimosXFechamentosToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.MinimosXFechamentosToolStripMenuItem.Tag = "planejamento_view"
        Me.MinimosXFechamentosToolStripMenuItem.Text = "Mínimos x Fechamentos"
        '
        'TaxaDeAdesãoToolStripMenuItem
        '
        Me.TaxaDeAdesãoToolStripMenuItem.Name = "TaxaDeAdesãoToolStripMenuItem"
        Me.TaxaDeAdesãoToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.TaxaDeAdesãoToolStripMenuItem.Tag = "taxaadesao_edit"
        Me.TaxaDeAdesãoToolStripMenuItem.Text = "Taxa de Adesão (Financeiro)"
        '
        'RegraDeRoyaltiesToolStripMenuItem
        '
        Me.RegraDeRoyaltiesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AnaliseSaldoToolStripMenuItem, Me.ClienteToolStripMenuItem, Me.ProdutoToolStripMenuItem, Me.ProdutoXClienteToolStripMenuItem, Me.ProdutoXPreçoToolStripMenuItem, Me.TipoNotaToolStripMenuItem, Me.RoyaltiesAdicionalPorProdutoToolStripMenuItem})
        Me.RegraDeRoyaltiesToolStripMenuItem.Name = "RegraDeRoyaltiesToolStripMenuItem"
        Me.RegraDeRoyaltiesToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.RegraDeRoyaltiesToolStripMenuItem.Tag = "royaltyClientRule_view"
        Me.RegraDeRoyaltiesToolStripMenuItem.Text = "Regras de Royalties"
        '
        'ClienteToolStripMenuItem
        '
        Me.ClienteToolStripMenuItem.Name = "ClienteToolStripMenuItem"
        Me.ClienteToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.ClienteToolStripMenuItem.Text = "Cliente"
        '
        'ProdutoToolStripMenuItem
        '
        Me.ProdutoToolStripMenuItem.Name = "ProdutoToolStripMenuItem"
        Me.ProdutoToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.ProdutoToolStripMenuItem.Text = "Produto"
        '
        'ProdutoXClienteToolStripMenuItem
        '
        Me.ProdutoXClienteToolStripMenuItem.Name = "ProdutoXClienteToolStripMenuItem"
        Me.ProdutoXClienteToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.ProdutoXClienteToolStripMenuItem.Text = "ProdutoXCliente"
        '
        'ProdutoXPreçoToolStripMenuItem
        '
        Me.ProdutoXPreçoToolStripMenuItem.Name = "ProdutoXPreçoToolStripMenuItem"
        Me.ProdutoXPreçoToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.ProdutoXPreçoToolStripMenuItem.Text = "ProdutoXPreço"
        '
        'TipoNotaToolStripMenuItem
        '
        Me.TipoNotaToolStripMenuItem.Name = "TipoNotaToolStripMenuItem"
        Me.TipoNotaToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.TipoNotaToolStripMenuItem.Text = "Tipo Nota"
        '
        'RoyaltiesAdicionalPorProdutoToolStripMenuItem
        '
        Me.RoyaltiesAdicionalPorProdutoToolStripMenuItem.Name = "RoyaltiesAdicionalPorProdutoToolStripMenuItem"
        Me.RoyaltiesAdicionalPorProdutoToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.RoyaltiesAdicionalPorProdutoToolStripMenuItem.Text = "Royalties Adicional Por Produto"
        '
        'RegrasDeROyaltiesMarketingToolStripMenuItem
        '
        Me.RegrasDeROyaltiesMarketingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClienteToolStripMenuItem2, Me.ProdutoToolStripMenuItem1, Me.ProdutoXClienteToolStripMenuItem1, Me.ProdutoXPreçoToolStripMenuItem1, Me.TipoNotaToolStripMenuItem1})
        Me.RegrasDeROyaltiesMarketingToolStripMenuItem.Name = "RegrasDeROyaltiesMarketingToolStripMenuItem"
        Me.RegrasDeROyaltiesMarketingToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.RegrasDeROyaltiesMarketingToolStripMenuItem.Tag = "royaltyMktClientRule_view"
        Me.RegrasDeROyaltiesMarketingToolStripMenuItem.Text = "Regras de Marketing"
        '
        'ClienteToolStripMenuItem2
        '
        Me.ClienteToolStripMenuItem2.Name = "ClienteToolStripMenuItem2"
        Me.ClienteToolStripMenuItem2.Size = New System.Drawing.Size(161, 22)
        Me.ClienteToolStripMenuItem2.Text = "Cliente"
        '
        'ProdutoToolStripMenuItem1
        '
        Me.ProdutoToolStripMenuItem1.Name = "ProdutoToolStripMenuItem1"
        Me.ProdutoToolStripMenuItem1.Size = New System.Drawing.Size(161, 22)
        Me.ProdutoToolStripMenuItem1.Text = "Produto"
        '
        'ProdutoXClienteToolStripMenuItem1
        '
        Me.ProdutoXClienteToolStripMenuItem1.Name = "ProdutoXClienteToolStripMenuItem1"
        Me.ProdutoXClienteToolStripMenuItem1.Size = New System.Drawing.Size(161, 22)
        Me.ProdutoXClienteToolStripMenuItem1.Text = "ProdutoXCliente"
        '
        'ProdutoXPreçoToolStripMenuItem1
        '
        Me.ProdutoXPreçoToolStripMenuItem1.Name = "ProdutoXPreçoToolStripMenuItem1"
        Me.ProdutoXPreçoToolStripMenuItem1.Size = New System.Drawing.Size(161, 22)
        Me.ProdutoXPreçoToolStripMenuItem1.Text = "ProdutoXPreço"
        '
        'TipoNotaToolStripMenuItem1
        '
        Me.TipoNotaToolStripMenuItem1.Name = "TipoNotaToolStripMenuItem1"
        Me.TipoNotaToolStripMenuItem1.Size = New System.Drawing.Size(161, 22)
        Me.TipoNotaToolStripMenuItem1.Text = "Tipo Nota"
        '
        'PlanejamentosToolStripMenuItem
        '
        Me.PlanejamentosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PlanejamentoToolStripMenuItem1, Me.PlanejamentoRoyaltiesToolStripMenuItem1, Me.PlanejamentoExportacaoToolStripMenuItem, Me.PlanejamentoRoyaltiesExportacaoToolStripMenuItem})
        Me.PlanejamentosToolStripMenuItem.Name = "PlanejamentosToolStripMenuItem"
        Me.PlanejamentosToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.PlanejamentosToolStripMenuItem.Tag = "planejamento_view"
        Me.PlanejamentosToolStripMenuItem.Text = "Planejamentos"
        '
        'PlanejamentoToolStripMenuItem1
        '
        Me.PlanejamentoToolStripMenuItem1.Name = "PlanejamentoToolStripMenuItem1"
        Me.PlanejamentoToolStripMenuItem1.Size = New System.Drawing.Size(259, 22)
        Me.PlanejamentoToolStripMenuItem1.Text = "Planejamento"
        '
        'PlanejamentoRoyaltiesToolStripMenuItem1
        '
        Me.PlanejamentoRoyaltiesToolStripMenuItem1.Name = "PlanejamentoRoyaltiesToolStripMenuItem1"
        Me.PlanejamentoRoyaltiesToolStripMenuItem1.Size = New System.Drawing.Size(259, 22)
        Me.PlanejamentoRoyaltiesToolStripMenuItem1.Text = "Planejamento Royalties"
        '
        'PlanejamentoExportacaoToolStripMenuItem
        '
        Me.PlanejamentoExportacaoToolStripMenuItem.Name = "PlanejamentoExportacaoToolStripMenuItem"
        Me.PlanejamentoExportacaoToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.PlanejamentoExportacaoToolStripMenuItem.Text = "Planejamento Exportação"
        '
        'PlanejamentoRoyaltiesExportacaoToolStripMenuItem
        '
        Me.PlanejamentoRoyaltiesExportacaoToolStripMenuItem.Name = "PlanejamentoRoyaltiesExportacaoToolStripMenuItem"
        Me.PlanejamentoRoyaltiesExportacaoToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.PlanejamentoRoyaltiesExportacaoToolStripMenuItem.Text = "Planejamento Royalties Exportação"
        '
        'ExclusividadeDeVendasToolStripMenuItem
        '
        Me.ExclusividadeDeVendasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CadastrarExclusividadeToolStripMenuItem, Me.ConsultarLogEnvioToolStripMenuItem})
        Me.ExclusividadeDeVendasToolStripMenuItem.Name = "ExclusividadeDeVendasToolStripMenuItem"
        Me.ExclusividadeDeVendasToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.ExclusividadeDeVendasToolStripMenuItem.Tag = "exclusividadeVenda_view"
        Me.ExclusividadeDeVendasToolStripMenuItem.Text = "Exclusividade de Vendas"
        '
        'CadastrarExclusividadeToolStripMenuItem
        '
        Me.CadastrarExclusividadeToolStripMenuItem.Name = "CadastrarExclusividadeToolStripMenuItem"
        Me.CadastrarExclusividadeToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.CadastrarExclusividadeToolStripMenuItem.Tag = "exclusividadeVenda_view"
        Me.CadastrarExclusividadeToolStripMenuItem.Text = "Cadastrar Exclusividade"
        '
        'ConsultarLogEnvioToolStripMenuItem
        '
        Me.ConsultarLogEnvioToolStripMenuItem.Name = "ConsultarLogEnvioToolStripMenuItem"
        Me.ConsultarLogEnvioToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.ConsultarLogEnvioToolStripMenuItem.Tag = "exclusividadeVenda_view"
        Me.ConsultarLogEnvioToolStripMenuItem.Text = "Consultar Log Envio"
        '
        'SuporteToolStripMenuItem
        '
        Me.SuporteToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlterarSenhaToolStripMenuItem1, Me.ChamadosToolStripMenuItem})
        Me.SuporteToolStripMenuItem.Image = CType(resources.GetObject("SuporteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SuporteToolStripMenuItem.Name = "SuporteToolStripMenuItem"
        Me.SuporteToolStripMenuItem.Size = New System.Drawing.Size(76, 20)
        Me.SuporteToolStripMenuItem.Text = "Suporte"
        '
        'AlterarSenhaToolStripMenuItem1
        '
        Me.AlterarSenhaToolStripMenuItem1.Name = "AlterarSenhaToolStripMenuItem1"
        Me.AlterarSenhaToolStripMenuItem1.Size = New System.Drawing.Size(144, 22)
        Me.AlterarSenhaToolStripMenuItem1.Text = "Alterar Senha"
        '
        'ChamadosToolStripMenuItem
        '
        Me.ChamadosToolStripMenuItem.Name = "ChamadosToolStripMenuItem"
        Me.ChamadosToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.ChamadosToolStripMenuItem.Text = "Chamados"
        '
        'AdministraçãoToolStripMenuItem
        '
        Me.AdministraçãoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CfgEmailsDeRelatóriosToolStripMenuItem, Me.ComplementoFechamentosToolStripMenuItem, Me.ComplementoFranquiasToolStripMenuItem, Me.ProdutoFechamentoToolStripMenuItem, Me.PerfisToolStripMenuItem, Me.UsuáriosToolStripMenuItem})
        Me.AdministraçãoToolStripMenuItem.Image = CType(resources.GetObject("AdministraçãoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AdministraçãoToolStripMenuItem.Name = "AdministraçãoToolStripMenuItem"
        Me.AdministraçãoToolStripMenuItem.Size = New System.Drawing.Size(112, 20)
        Me.AdministraçãoToolStripMenuItem.Text = "Administração"
        '
        'CfgEmailsDeRelatóriosToolStripMenuItem
        '
        Me.CfgEmailsDeRelatóriosToolStripMenuItem.Name = "CfgEmailsDeRelatóriosToolStripMenuItem"
        Me.CfgEmailsDeRelatóriosToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.CfgEmailsDeRelatóriosToolStripMenuItem.Tag = "cfg_relatorios_emails_edit"
        Me.CfgEmailsDeRelatóriosToolStripMenuItem.Text = "Cfg Emails de Relatórios"
        '
        'ComplementoFechamentosToolStripMenuItem
        '
        Me.ComplementoFechamentosToolStripMenuItem.Name = "ComplementoFechamentosToolStripMenuItem"
        Me.ComplementoFechamentosToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.ComplementoFechamentosToolStripMenuItem.Tag = "complementoFechamento_view"
        Me.ComplementoFechamentosToolStripMenuItem.Text = "Complemento Financeiro"
        '
        'ComplementoFranquiasToolStripMenuItem
        '
        Me.ComplementoFranquiasToolStripMenuItem.Name = "ComplementoFranquiasToolStripMenuItem"
        Me.ComplementoFranquiasToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.ComplementoFranquiasToolStripMenuItem.Tag = "complementoFranquia_view"
        Me.ComplementoFranquiasToolStripMenuItem.Text = "Complemento Franquias"
        '
        'ProdutoFechamentoToolStripMenuItem
        '
        Me.ProdutoFechamentoToolStripMenuItem.Name = "ProdutoFechamentoToolStripMenuItem"
        Me.ProdutoFechamentoToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.ProdutoFechamentoToolStripMenuItem.Tag = "produtoFechamento_view"
        Me.ProdutoFechamentoToolStripMenuItem.Text = "Produto Fechamento"
        '
        'PerfisToolStripMenuItem
        '
        Me.PerfisToolStripMenuItem.Name = "PerfisToolStripMenuItem"
        Me.PerfisToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.PerfisToolStripMenuItem.Tag = "profile_view"
        Me.PerfisToolStripMenuItem.Text = "Perfis"
        '
        'UsuáriosToolStripMenuItem
        '
        Me.UsuáriosToolStripMenuItem.Name = "UsuáriosToolStripMenuItem"
        Me.UsuáriosToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.UsuáriosToolStripMenuItem.Tag = "user_view"
        Me.UsuáriosToolStripMenuItem.Text = "Usuários"
        '
        'PainelConferenciaToolStripMenuItem
        '
        Me.PainelConferenciaToolStripMenuItem.Image = CType(resources.GetObject("PainelConferenciaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PainelConferenciaToolStripMenuItem.Name = "PainelConferenciaToolStripMenuItem"
        Me.PainelConferenciaToolStripMenuItem.Size = New System.Drawing.Size(131, 20)
        Me.PainelConferenciaToolStripMenuItem.Text = "PainelConferencia"
        '
        'PendênciasToolStripMenuItem
        '
        Me.PendênciasToolStripMenuItem.Image = CType(resources.GetObject("PendênciasToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PendênciasToolStripMenuItem.Name = "PendênciasToolStripMenuItem"
        Me.PendênciasToolStripMenuItem.Size = New System.Drawing.Size(95, 20)
        Me.PendênciasToolStripMenuItem.Text = "Pendências"
        '
        'QlikViewToolStripMenuItem
        '
        Me.QlikViewToolStripMenuItem.Image = CType(resources.GetObject("QlikViewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.QlikViewToolStripMenuItem.Name = "QlikViewToolStripMenuItem"
        Me.QlikViewToolStripMenuItem.Size = New System.Drawing.Size(81, 20)
        Me.QlikViewToolStripMenuItem.Text = "QlikView"
        '
        'MasterToolStripMenuItem
        '
        Me.MasterToolStripMenuItem.Image = CType(resources.GetObject("MasterToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MasterToolStripMenuItem.Name = "MasterToolStripMenuItem"
        Me.MasterToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.MasterToolStripMenuItem.Text = "Master"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Snow
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblUsuario)
        Me.Panel1.Location = New System.Drawing.Point(0, 791)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1208, 24)
        Me.Panel1.TabIndex = 5
        '
        'lblUsuario
        '
        Me.lblUsuario.AutoSize = True
        Me.lblUsuario.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUsuario.Location = New System.Drawing.Point(11, 3)
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.Size = New System.Drawing.Size(47, 16)
        Me.lblUsuario.TabIndex = 0
        Me.lblUsuario.Text = "usuario"
        '
        'lblChamadoPendente
        '
        Me.lblChamadoPendente.AutoSize = True
        Me.lblChamadoPendente.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lblChamadoPendente.ForeColor = System.Drawing.Color.Red
        Me.lblChamadoPendente.Image = CType(resources.GetObject("lblChamadoPendente.Image"), System.Drawing.Image)
        Me.lblChamadoPendente.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblChamadoPendente.Location = New System.Drawing.Point(1072, 4)
        Me.lblChamadoPendente.Name = "lblChamadoPendente"
        Me.lblChamadoPendente.Size = New System.Drawing.Size(124, 16)
        Me.lblChamadoPendente.TabIndex = 7
        Me.lblChamadoPendente.Text = "      Chamado Atualizado"
        Me.lblChamadoPendente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tmrAvisaChamado
        '
        Me.tmrAvisaChamado.Interval = 60000
        '
        'tmrPiscaChamado
        '
        Me.tmrPiscaChamado.Interval = 1000
        '
        'tbcGuias
        '
        Me.tbcGuias.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbcGuias.ImageList = Me.ImageList1
        Me.tbcGuias.ItemSize = New System.Drawing.Size(150, 21)
        Me.tbcGuias.Location = New System.Drawing.Point(0, 23)
        Me.tbcGuias.Name = "tbcGuias"
        Me.tbcGuias.SelectedIndex = 0
        Me.tbcGuias.Size = New System.Drawing.Size(1208, 769)
        Me.tbcGuias.TabIndex = 3
        '
        'AnaliseSaldoToolStripMenuItem
        '
        Me.AnaliseSaldoToolStripMenuItem.Name = "AnaliseSaldoToolStripMenuItem"
        Me.AnaliseSaldoToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.AnaliseSaldoToolStripMenuItem.Text = "Analise Saldo"
        '
        'frmMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(1208, 734)
        Me.Controls.Add(Me.lblChamadoPendente)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.tbcGuias)
        Me.Controls.Add(Me.mnsMenu)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mnsMenu
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmMenu"
        Me.Text = "SIM - CONTROLE"
        Me.TransparencyKey = System.Drawing.Color.White
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.mnsMenu.ResumeLayout(False)
        Me.mnsMenu.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout

End Sub

End Class
