Imports Npgsql

''' <summary>frmMenu's Suporte handlers: the tickets list, from the menu or from the pending-ticket alert.</summary>
Partial Public Class frmMenu

    Private Sub ChamadosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChamadosToolStripMenuItem.Click
        abrirGuia(frmChamados, ChamadosToolStripMenuItem.Text)
    End Sub

    ''' <summary>Opens the tickets and clears the user's notice, so the alert stops.</summary>
    Private Sub lblChamadoPendente_Click(sender As Object, e As EventArgs) Handles lblChamadoPendente.Click
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using cmd As New NpgsqlCommand("DELETE FROM chamado_aviso WHERE usuario_id=@usuario", conn)
                cmd.Parameters.AddWithValue("@usuario", usuarioLogadoID)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        tmrPiscaChamado.Stop()
        lblChamadoPendente.Visible = False
        abrirGuia(frmChamados, ChamadosToolStripMenuItem.Text)
    End Sub

    ''' <summary>The logged user changes their own password.</summary>
    Private Sub AlterarSenhaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles AlterarSenhaToolStripMenuItem1.Click
        Using frm As New frmAlterarSenha
            frm.ShowDialog()
        End Using
    End Sub
End Class
