Imports Npgsql

''' <summary>Licensees (licensed). Novo, Editar or a double click open frmCadastrarLicenciado, whose Salvar reloads this list.</summary>
Public Class frmLicenciados
    Private Sub frmLicenciados_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carregarLicenciados()
    End Sub

    Public Sub carregarLicenciados()
        ' Rows are cleared first, so a reload after a save replaces the list instead of appending
        ' to it.
        dtgDados.Rows.Clear()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using cmd As New NpgsqlCommand("SELECT id, name, cnpj, sim_numerocontrato, sim_validadecontrato, active FROM licensed ORDER BY name", conn)
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    While dr.Read
                        ' The CNPJ or CPF is formatted for display. The active value is turned
                        ' into text and compared with "True", so the grid always receives a
                        ' Boolean, and NULL becomes False.
                        dtgDados.Rows.Add(dr("id"), dr("name") & "", FormatarCnpjCpf(dr("cnpj") & ""), dr("sim_numerocontrato") & "",
                                          dr("sim_validadecontrato") & "", dr("active") & "" = "True")
                    End While
                End Using
            End Using
        End Using
    End Sub

    Private Sub btnNovo_Click(sender As Object, e As EventArgs) Handles btnNovo.Click
        ' Id 0 tells frmCadastrarLicenciado to start a new licensee.
        abrir(0)
    End Sub

    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click
        ' With no current row, for example an empty list, nothing opens.
        If dtgDados.CurrentRow IsNot Nothing Then abrir(dtgDados.CurrentRow.Cells("id").Value)
    End Sub

    Private Sub dtgDados_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellDoubleClick
        ' Header double clicks carry RowIndex -1 and are ignored.
        If e.RowIndex >= 0 Then abrir(dtgDados.Rows(e.RowIndex).Cells("id").Value)
    End Sub

    Private Sub abrir(id As Integer)
        ' A new instance per call lets several licensee forms be open at once, each with its own
        ' licenciadoId.
        Dim frm As New frmCadastrarLicenciado
        frm.licenciadoId = id
        frm.Show()
    End Sub
End Class
