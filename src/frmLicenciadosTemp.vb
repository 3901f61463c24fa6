Imports Npgsql

''' <summary>
''' Licensees awaiting approval (licensed_temp). Novo, Editar or a double click open
''' frmCadastrarLicenciadoTemp, which reloads this list when it closes.
''' </summary>
Public Class frmLicenciadosTemp
    Private Sub frmLicenciadosTemp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carregarLicenciados()
    End Sub

    Public Sub carregarLicenciados()
        ' Clearing first keeps the reload done on closing the edit form from duplicating rows.
        dtgDados.Rows.Clear()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using cmd As New NpgsqlCommand("SELECT id, name, cnpj, sim_numerocontrato, bloqueado FROM licensed_temp ORDER BY name", conn)
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    While dr.Read
                        ' Comparing the text of bloqueado with "True" yields a Boolean for the
                        ' check column; NULL shows as not blocked.
                        dtgDados.Rows.Add(dr("id"), dr("name") & "", FormatarCnpjCpf(dr("cnpj") & ""), dr("sim_numerocontrato") & "", dr("bloqueado") & "" = "True")
                    End While
                End Using
            End Using
        End Using
    End Sub

    Private Sub btnNovo_Click(sender As Object, e As EventArgs) Handles btnNovo.Click
        ' Zero is the id for a licensee not yet saved.
        abrir(0)
    End Sub

    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click
        ' Editing needs a selected row; otherwise the click is ignored.
        If dtgDados.CurrentRow IsNot Nothing Then abrir(dtgDados.CurrentRow.Cells("id").Value)
    End Sub

    Private Sub dtgDados_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellDoubleClick
        ' Header double clicks, with RowIndex -1, are skipped.
        If e.RowIndex >= 0 Then abrir(dtgDados.Rows(e.RowIndex).Cells("id").Value)
    End Sub

    Private Sub abrir(id As Integer)
        ' Each call builds its own form, so editing one pending licensee does not replace another
        ' already open.
        Dim frm As New frmCadastrarLicenciadoTemp
        frm.licenciadoId = id
        frm.Show()
    End Sub
End Class
