' Keeps the palavras_proibidas_fap word list in step with a grid. Loading the form fills the grid,
' the save button inserts the typed word, and clicking the remove column deletes that row's word.
' Each action opens its own connection. An insert reloads the whole grid, while a delete removes
' only the clicked row.
Imports Npgsql

Public Class frmCadastrarPalavrasProibidasFAP
    ''' <summary>
    ''' Shared by every method and overwritten before each query, so it only ever holds the latest
    ''' statement.
    ''' </summary>
    Private strSQL As String = ""

    Private Sub frmCadastrarPalavrasProibidasFAP_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        dtgDados.AllowUserToAddRows = False
        dtgDados.AutoResizeColumns()

        carregaDados()
    End Sub

    Sub carregaDados()
        dtgDados.Rows.Clear()
        strSQL = "SELECT palavra FROM palavras_proibidas_fap ORDER BY palavra"
        Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
            cn.Open()
            Using dr As IDataReader = GalrovioMod.getReader(cn, strSQL)
                While dr.Read
                    dtgDados.Rows.Add()
                    ' RowCount - 1 is the row just added only because the Load handler turns off
                    ' the placeholder new row. Appending "" turns a null value into an empty
                    ' string.
                    dtgDados.Item("cPalavra", dtgDados.RowCount - 1).Value = dr("palavra") & ""
                End While
            End Using
        End Using
        dtgDados.AutoResizeColumns()
    End Sub

    Private Sub dtgDados_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellClick
        ' Clicks on the header row arrive with RowIndex -1 and are ignored.
        If e.RowIndex < 0 Then Exit Sub

        If e.ColumnIndex = cRemover.Index Then
            If MsgBox("Deseja remover esta palavra?", vbYesNo) = MsgBoxResult.Yes Then
                strSQL = "DELETE FROM palavras_proibidas_fap WHERE palavra=@palavra"
                Dim cmd As New NpgsqlCommand
                Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
                    cn.Open()
                    cmd.Connection = cn
                    cmd.CommandText = strSQL
                    cmd.Parameters.AddWithValue("@palavra", CStr(dtgDados.Item(cPalavra.Index, e.RowIndex).Value))
                    cmd.ExecuteNonQuery()
                    ' The row leaves the grid only after the delete returns, so if the delete
                    ' throws, the row stays.
                    dtgDados.Rows.RemoveAt(e.RowIndex)
                End Using
            End If
        End If
    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        ' Concatenating "" treats Nothing as empty, but text made only of spaces still passes.
        If txtName.Text & "" = "" Then Exit Sub
        strSQL = "INSERT INTO palavras_proibidas_fap (palavra) VALUES (@palavra)"
        Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
            cn.Open()
            Dim cmd As New NpgsqlCommand
            cmd.Connection = cn
            cmd.CommandText = strSQL
            cmd.Parameters.AddWithValue("@palavra", txtName.Text)
            Try
                cmd.ExecuteNonQuery()
                MsgBox("Palavra cadastrada com sucesso.", vbInformation)
            Catch ex As Exception
                ' Any error whose upper-cased message contains DUPLICA is reported as an
                ' already-registered word.
                If UCase(ex.Message) Like "*DUPLICA*" Then
                    MsgBox("Palavra já cadastrada.", vbCritical)
                Else
                    MsgBox("Erro ao cadastrar palavra." & vbCrLf & vbCrLf & ex.Message)
                End If
            End Try
            ' This runs after both success and failure, so the grid is reloaded and the box is
            ' cleared even when the insert failed.
            carregaDados()
            txtName.Text = ""
        End Using
    End Sub

End Class
