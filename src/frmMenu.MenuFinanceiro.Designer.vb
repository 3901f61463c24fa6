Partial Class frmMenu
    Inherits System.Windows.Forms.Form

    Friend WithEvents ProdutosToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RepresentantesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CadastradasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportaçãoEXCELToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportaçãoSIMToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItensPendentesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClienteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProdutoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProdutoXClienteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EANToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReferênciaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportarAquivosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportarAquivosXMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TipoNotaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FinanceiroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DivergenciasXMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DimensõesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VitrineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItensDisponíveisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FAPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfiguraçãoDeLicenciadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PainelConferenciaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfiguraçãoDeInfAdicionaisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExclusividadeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BonificaçõesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnálisePreçoMínimoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReferênciaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClienteToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RelatóriosAutomáricosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecuperaçãoDeClientesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OportunidadeLicenciadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItensVitrinadosEstoqueEmLojasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnáliseEstoquePlataformasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbcGuias As System.Windows.Forms.TabControl
    Friend WithEvents FechamentoLicenciadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PendentesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConsultaFechamentosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FechamentoFranquiasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConsultaFechadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConsultaSaldosToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
End Class
