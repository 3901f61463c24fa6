Imports Npgsql

''' <summary>
''' Bonus (bonificação/brinde) control: the licensees that have bonus invoices waiting for
''' authorization. A bonus invoice has items of CFOP 5910/6910 and belongs to a licensee that
''' controls gifts (licensed.controlabrinde); it waits while no user has authorized or refused it
''' (frmAutorizaBonificacao sets bonificacao_user_id) and it is neither cancelled nor closed.
''' Double-clicking a licensee opens frmBonificacaoNotasLicenciado with its invoices.
''' </summary>
Public Class frmControleBonificacoes
    Friend Const filtroBonificacaoPendente As String =
        "inv.cancelled IS NOT TRUE AND inv.fechamento_id IS NULL AND inv.bonificacao_user_id IS NULL AND inv.bonificacao_autorizada IS NOT TRUE " &
        "AND lic.controlabrinde='True' AND EXISTS (SELECT 1 FROM invoice_item item WHERE item.invoice_id=inv.id AND item.cfopcode IN ('5910','6910'))"

    Private Sub frmControleBonificacoes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carregaLicenciadosComBonificacoes()
    End Sub

    Public Sub carregaLicenciadosComBonificacoes()
        dtgDados.Rows.Clear()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Dim sql As String = "SELECT inv.licensed_id, lic.name, COUNT(*) AS notas, MIN(inv.date) AS primeira " &
                "FROM invoice inv INNER JOIN licensed lic ON lic.id=inv.licensed_id " &
                "WHERE " & filtroBonificacaoPendente & " GROUP BY inv.licensed_id, lic.name ORDER BY lic.name"
            Using cmd As New NpgsqlCommand(sql, conn)
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    While dr.Read
                        dtgDados.Rows.Add(dr("licensed_id"), dr("name") & "", dr("notas"), dr("primeira"))
                    End While
                End Using
            End Using
        End Using
    End Sub

    Private Sub dtgDados_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        frmBonificacaoNotasLicenciado.Dispose()
        frmBonificacaoNotasLicenciado.licensed_id = CInt(dtgDados.Item("licensed_id", e.RowIndex).Value)
        frmBonificacaoNotasLicenciado.Text = "Bonificações - " & dtgDados.Item("licenciado", e.RowIndex).Value
        frmBonificacaoNotasLicenciado.Show()
    End Sub

    Private Sub frmControleBonificacoes_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If Me.Parent IsNot Nothing Then frmMenu.tbcGuias.TabPages.Remove(Me.Parent)
            Me.Close()
        End If
    End Sub
End Class
