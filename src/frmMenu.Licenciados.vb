''' <summary>Licenças menu: the licensee lists, each opened on its default instance as a tab titled with the item's text.</summary>
Partial Public Class frmMenu

    ''' <summary>
    ''' Approved licensees, on the default instance of frmLicenciados.
    ''' </summary>
    Private Sub LicenciadosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LicenciadosToolStripMenuItem.Click
        abrirGuia(frmLicenciados, LicenciadosToolStripMenuItem.Text)
    End Sub

    ''' <summary>
    ''' Licensees still awaiting approval, on the default instance of frmLicenciadosTemp.
    ''' </summary>
    Private Sub LicenciadosEmAprovaçãoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LicenciadosEmAprovaçãoToolStripMenuItem.Click
        abrirGuia(frmLicenciadosTemp, LicenciadosEmAprovaçãoToolStripMenuItem.Text)
    End Sub


    ''' <summary>
    ''' licensed_filiais is edited by licensed_id and codigo_filial, plus descricao. The choices for
    ''' licensed_id come from licensed as id and name, sorted by name.
    ''' </summary>
    Private Sub FiliaisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FiliaisToolStripMenuItem.Click
        abrirGuia(New frmCadastroTabela(New TabelaCadastro("licensed_filiais", {"licensed_id", "codigo_filial"}, {"licensed_id", "codigo_filial", "descricao"},
                                                           {{"licensed_id", "SELECT id, name FROM licensed ORDER BY name"}})), FiliaisToolStripMenuItem.Text)
    End Sub
End Class
