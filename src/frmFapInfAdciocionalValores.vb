''' <summary>
''' The option values of one additional-information field (seqInf, 1 to 8) of
''' frmInformacaoAdicionalFAP, one per line of txtValores. Confirmar puts them back in the
''' dicValores of that screen's default instance, which saves them with its own Salvar.
''' </summary>
Public Class frmFapInfAdciocionalValores
    Public seqInf As Integer

    Public Sub New(somenteLeitura As Boolean)
        InitializeComponent()
        txtValores.ReadOnly = somenteLeitura
        btnConfirmar.Visible = Not somenteLeitura
    End Sub

    Private Sub btnConfirmar_Click(sender As Object, e As EventArgs) Handles btnConfirmar.Click
        frmInformacaoAdicionalFAP.dicValores(seqInf) = txtValores.Lines.Select(Function(l) Trim(l)).Where(Function(l) l <> "").ToList()
        Me.Close()
    End Sub
End Class
