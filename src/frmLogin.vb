Imports Npgsql

''' <summary>
''' Checks the user of table users (by name or e-mail) and the MD5 of the password, then hands the
''' logged user to frmMenu.
''' </summary>
Public Class frmLogin
    Private Sub btnEntrar_Click(sender As Object, e As EventArgs) Handles btnEntrar.Click
        ' A blank user stops before any query; a blank password is still hashed and checked.
        If txtUsuario.Text.Trim = "" Then
            MsgBox("Informe o usuário.", MsgBoxStyle.Exclamation, "SIM Galrovio")
            Exit Sub
        End If
        ' Only the MD5 hash is compared against senha, so the plain password never goes into the
        ' query.
        Dim senhaMd5 As String = GetMd5Hash(txtSenha.Text)
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            ' One parameter matches either name or e-mail, and inactive users are excluded.
            Using cmd As New NpgsqlCommand("SELECT id, name FROM users WHERE (name=@usuario OR email=@usuario) AND senha=@senha AND active", conn)
                cmd.Parameters.AddWithValue("@usuario", txtUsuario.Text.Trim)
                cmd.Parameters.AddWithValue("@senha", senhaMd5)
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    ' No matching row gives the same message whether the user or the password was
                    ' wrong.
                    If Not dr.Read Then
                        MsgBox("Usuário ou senha inválidos.", MsgBoxStyle.Exclamation, "SIM Galrovio")
                        Exit Sub
                    End If
                    ' If several rows match, the first one read becomes the logged user.
                    frmMenu.usuarioLogadoID = mCInt(dr("id"))
                    frmMenu.usuarioLogado = dr("name") & ""
                End Using
            End Using
        End Using
        ' The hash and the environment from GetAmbiente are stored on frmMenu with the user id and
        ' name before it is shown.
        frmMenu.usuarioLogadoSenhaMd5 = senhaMd5
        frmMenu.tipoConexao = GetAmbiente()
        ' The login form is hidden rather than closed.
        Me.Hide()
        frmMenu.Show()
    End Sub
End Class
