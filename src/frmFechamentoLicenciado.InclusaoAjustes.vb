' Escape closes the form, and clicks on four action columns of the adjustment grid open one of two
' adjustment forms, set to "A" or "D". Each opening disposes the form's default instance, sets the
' month and id, then shows it.
Imports Aspose.Cells

Partial Public Class frmFechamentoLicenciado
    Inherits System.Windows.Forms.Form

    Private Sub frmFechamentoLicenciado_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Close()
        End If
    End Sub

    Private Sub dtgAjusteFinanceiro_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgAjusteFinanceiro.CellClick
        ' Clicks on the header row (RowIndex -1) open nothing.
        If e.RowIndex < 0 Then Exit Sub

        ' Without the "fechamento_edit" permission no adjustment form opens.
        If Not validaPermissao("fechamento_edit") Then Exit Sub

        If e.ColumnIndex = dtgAjusteFinanceiro.Columns("incluirAcrescimo").Index Then
            ' Disposing first makes the next default-instance access create a fresh form, so
            ' earlier input is cleared before the new values are set.
            frmAjusteFinanceiro.Dispose()
            frmAjusteFinanceiro.tipo = "A"
            frmAjusteFinanceiro.dataMes = dataMes
            frmAjusteFinanceiro.licensed_id = idLicenciado
            frmAjusteFinanceiro.Show()
        End If

        If e.ColumnIndex = dtgAjusteFinanceiro.Columns("incluirDesconto").Index Then
            frmAjusteFinanceiro.Dispose()
            frmAjusteFinanceiro.tipo = "D"
            frmAjusteFinanceiro.dataMes = dataMes
            frmAjusteFinanceiro.licensed_id = idLicenciado
            frmAjusteFinanceiro.Show()
        End If

        ' The column is looked up by its own index, which equals comparing with that index
        ' directly.
        If e.ColumnIndex = dtgAjusteFinanceiro.Columns(cMktAcrescimoInlclui.Index).Index Then
            frmAjusteFinanceiroMkt.Dispose()
            frmAjusteFinanceiroMkt.tipo = "A"
            frmAjusteFinanceiroMkt.dataMes = dataMes
            frmAjusteFinanceiroMkt.licensed_id = idLicenciado
            frmAjusteFinanceiroMkt.Show()
        End If
        If e.ColumnIndex = dtgAjusteFinanceiro.Columns(cMktDescInclui.Index).Index Then
            frmAjusteFinanceiroMkt.Dispose()
            frmAjusteFinanceiroMkt.tipo = "D"
            frmAjusteFinanceiroMkt.dataMes = dataMes
            frmAjusteFinanceiroMkt.licensed_id = idLicenciado
            frmAjusteFinanceiroMkt.Show()
        End If

    End Sub

End Class
