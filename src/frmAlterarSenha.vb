Imports Npgsql

''' <summary>The logged user changes their own password (Suporte > Alterar Senha).</summary>
Public Class frmAlterarSenha
    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        ' The typed password is checked against the hash held in frmMenu from login, not against
        ' the database.
        If GetMd5Hash(txtSenhaAtual.Text) <> frmMenu.usuarioLogadoSenhaMd5 Then
            MsgBox("A senha atual não confere.", MsgBoxStyle.Exclamation, "SIM Galrovio")
            Exit Sub
        End If
        If txtNovaSenha.Text = "" Then
            MsgBox("Informe a nova senha.", MsgBoxStyle.Exclamation, "SIM Galrovio")
            Exit Sub
        End If
        If txtNovaSenha.Text <> txtConfirmacao.Text Then
            MsgBox("A confirmação não confere com a nova senha.", MsgBoxStyle.Exclamation, "SIM Galrovio")
            Exit Sub
        End If
        Dim novaMd5 As String = GetMd5Hash(txtNovaSenha.Text)
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using cmd As New NpgsqlCommand("UPDATE users SET senha=@senha WHERE id=@id", conn)
                cmd.Parameters.AddWithValue("@senha", novaMd5)
                cmd.Parameters.AddWithValue("@id", frmMenu.usuarioLogadoID)
                ' The number of rows updated is not checked.
                cmd.ExecuteNonQuery()
            End Using
        End Using
        ' The in-memory hash is updated too, so a second change in the same session must confirm
        ' against the new password.
        frmMenu.usuarioLogadoSenhaMd5 = novaMd5
        MsgBox("Senha alterada.", MsgBoxStyle.Information, "SIM Galrovio")
        Me.Close()
    End Sub
End Class
