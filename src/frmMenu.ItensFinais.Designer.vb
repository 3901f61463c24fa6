Partial Class frmMenu
    Inherits System.Windows.Forms.Form

    Friend WithEvents ConsultarLogEnvioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RoyaltiesAdicionalPorProdutoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FechamentoCOBToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConsultaRateioMktToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConsultaResumoOrigemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnaliseSaldoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
