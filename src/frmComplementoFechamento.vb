Imports Npgsql

''' <summary>
''' Licensees' financial complements (licensed_fina: billing address, invoice name, e-mails and due
''' days per closing type). Novo and Editar open frmCadastrarComplementoFechamento, which calls
''' CarregarLicenciados on the default instance after saving.
''' </summary>
Public Class frmComplementoFechamento
    Private Sub frmComplementoFechamento_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CarregarLicenciados()
    End Sub

    ''' <summary>
    ''' The LEFT JOIN keeps complements whose licensee row is missing; they show an empty name. In
    ''' PostgreSQL's ascending order, null names sort last.
    ''' </summary>
    Public Sub CarregarLicenciados()
        dtgDados.Rows.Clear()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using dr As IDataReader = getReader(conn, "SELECT f.licensed_id, l.name, f.nome_nota, f.city, f.state, f.phone, f.email_roy, f.venc_roy " &
                                                      "FROM licensed_fina f LEFT JOIN licensed l ON l.id=f.licensed_id ORDER BY l.name")
                While dr.Read
                    dtgDados.Rows.Add(dr("licensed_id"), dr("name") & "", dr("nome_nota") & "", dr("city") & "", dr("state") & "",
                                      dr("phone") & "", dr("email_roy") & "", dr("venc_roy") & "")
                End While
            End Using
        End Using
    End Sub

    Private Sub btnNovo_Click(sender As Object, e As EventArgs) Handles btnNovo.Click
        ' Novo opens a separate new instance with no id. Editar passes the licensed_id of the
        ' chosen row to the constructor instead.
        Dim frm As New frmCadastrarComplementoFechamento()
        frm.Show()
    End Sub

    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click
        If dtgDados.CurrentRow IsNot Nothing Then editar(dtgDados.CurrentRow.Index)
    End Sub

    ''' <summary>
    ''' Double-clicks on the header row (index -1) are ignored.
    ''' </summary>
    Private Sub dtgDados_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellDoubleClick
        If e.RowIndex >= 0 Then editar(e.RowIndex)
    End Sub

    Private Sub editar(linha As Integer)
        ' The licensed_id cell identifies the record. The row index comes either from the current
        ' row or from the row that was double-clicked.
        Dim frm As New frmCadastrarComplementoFechamento(mCInt(dtgDados.Rows(linha).Cells("licensed_id").Value))
        frm.Show()
    End Sub
End Class
