Partial Class frmMenu
    Inherits System.Windows.Forms.Form

    Friend WithEvents ConsultaContaCorrenteToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConsultaComissõesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BloqueadosComEstoqueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClassificarGrandeMercadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProdutoXPreçoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DivisõesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LinhasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GarantiasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FranquiasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportaçõesFAPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegrasDeROyaltiesMarketingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClienteToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProdutoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProdutoXClienteToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProdutoXPreçoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TipoNotaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PalavrasChaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FuncionalidadeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CorreçõesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecalcularRoyaltiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExecutarImportaçãoDeNotasPorXMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlterarEANPedidoNotaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PalavrasProibidasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConsultaPedidoTempToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClassaficarCanadaEPIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MínimosGaraantidosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlertaSaldoPedidosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FiliaisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CfgEmailsDeRelatóriosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClientesExportaçãoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AtributosPorCategoriaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MinimosXFechamentosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TiposDeNotaFranquiaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VendasExclusivasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComissõesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsiConsultaComissoesFranquia As ToolStripMenuItem
    Friend WithEvents ComissõesToolStripMenuItem2 As ToolStripMenuItem
End Class
