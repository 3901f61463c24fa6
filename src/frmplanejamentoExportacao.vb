''' <summary>Export planning per licensee and year: frmplanejamentoRoyalties on planejamento_exportacao, opening frmCadastrarplanejamentoexportacao.</summary>
Public Class frmplanejamentoExportacao
    Inherits frmplanejamentoRoyalties

    Public Sub New()
        MyBase.New()
        Text = "Planejamento Exportação"
    End Sub

    ''' <summary>
    ''' This replaces the base property, so the exportacao flag has no effect on this form's list.
    ''' </summary>
    Protected Overrides ReadOnly Property tabela As String
        Get
            Return "planejamento_exportacao"
        End Get
    End Property

    ''' <summary>Called by frmCadastrarplanejamentoexportacao after saving.</summary>
    Public Sub carregarplanejamento_exportacao()
        carregarPlanejamento()
    End Sub

    Protected Overrides Sub abrirEditor(licensedId As Integer, ano As String, acao As String)
        ' The licensee id goes in as planejamento_exportacaoID. Disposing the default instance
        ' first makes Show build a fresh editor that holds these values.
        frmCadastrarplanejamentoexportacao.Dispose()
        frmCadastrarplanejamentoexportacao.planejamento_exportacaoID = licensedId
        frmCadastrarplanejamentoexportacao.anoSelecao = ano
        frmCadastrarplanejamentoexportacao.acao = acao
        frmCadastrarplanejamentoexportacao.Show()
    End Sub
End Class
