''' <summary>
''' Export royalties planning: frmplanejamentoRoyalties on planejamento_royalties_exportacao, a form
''' of its own so that its tab and the Planejamento Royalties tab each keep their screen.
''' </summary>
Public Class frmplanejamentoRoyaltiesExportacao
    Inherits frmplanejamentoRoyalties

    Public Sub New()
        MyBase.New()
        exportacao = True
    End Sub
End Class
