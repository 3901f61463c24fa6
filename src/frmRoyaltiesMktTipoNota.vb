''' <summary>Marketing rules by invoice type: frmRoyaltiesTipoNota on sim_regra_mkt_royalties_tipo_nota, opening frmCadastrarRoyaltiesMktTipoNota.</summary>
Public Class frmRoyaltiesMktTipoNota
    Inherits frmRoyaltiesTipoNota

    Public Sub New()
        MyBase.New()
        tabela = "sim_regra_mkt_royalties_tipo_nota"
        Text = "Regras de Marketing por Tipo Nota"
    End Sub

    Protected Overrides Sub abrirEditor(id As Integer, acao As String)
        ' Disposing the default instance first makes the next reference create a fresh editor, so
        ' Show opens it with the regraID and acao set here instead of any earlier state.
        frmCadastrarRoyaltiesMktTipoNota.Dispose()
        frmCadastrarRoyaltiesMktTipoNota.regraID = id
        frmCadastrarRoyaltiesMktTipoNota.acao = acao
        frmCadastrarRoyaltiesMktTipoNota.Show()
    End Sub
End Class
