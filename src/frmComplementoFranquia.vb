Imports Npgsql

''' <summary>
''' Franchisees' financial complements (licensed_franquia: invoice name, e-mails and due days per
''' closing type). Novo and Editar open frmCadastrarComplementoFranquia, which calls
''' CarregarFranquias on the default instance (My.Forms) after saving.
''' </summary>
Public Class frmComplementoFranquia
    Private Sub frmComplementoFranquia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CarregarFranquias()
    End Sub

    ''' <summary>
    ''' franquia_id joins client.id, so each franchise's name comes from its client record.
    ''' Complements without a client stay in the list with an empty name.
    ''' </summary>
    Public Sub CarregarFranquias()
        dtgDados.Rows.Clear()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using dr As IDataReader = getReader(conn, "SELECT f.franquia_id, c.corporatename, f.nome_nota, f.email_roy, f.venc_roy " &
                                                      "FROM licensed_franquia f LEFT JOIN client c ON c.id=f.franquia_id ORDER BY c.corporatename")
                While dr.Read
                    dtgDados.Rows.Add(dr("franquia_id"), dr("corporatename") & "", dr("nome_nota") & "", dr("email_roy") & "", dr("venc_roy") & "")
                End While
            End Using
        End Using
    End Sub

    Private Sub btnNovo_Click(sender As Object, e As EventArgs) Handles btnNovo.Click
        ' Novo opens a separate new instance with no id. Editing passes franquia_id to the
        ' constructor instead.
        Dim frm As New frmCadastrarComplementoFranquia()
        frm.Show()
    End Sub

    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click
        If dtgDados.CurrentRow IsNot Nothing Then editar(dtgDados.CurrentRow.Index)
    End Sub

    Private Sub dtgDados_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellDoubleClick
        ' Double-clicks on the header row (index -1) are ignored.
        If e.RowIndex >= 0 Then editar(e.RowIndex)
    End Sub

    Private Sub editar(linha As Integer)
        ' The franquia_id cell identifies the record to edit.
        Dim frm As New frmCadastrarComplementoFranquia(mCInt(dtgDados.Rows(linha).Cells("franquia_id").Value))
        frm.Show()
    End Sub
End Class
