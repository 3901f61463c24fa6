' Loads every row of cfg_relatorios_emails into the grid on load, one per report with its
' recipients and sender, and saves each edited address cell back to that table when editing ends.
' The report column stays read-only and is the WHERE key of each UPDATE, so edits only change
' address fields.
Imports Npgsql

Public Class frmCfgEmailsRelaatorios
    Dim strSQL As String
    Private Sub frmCfgEmailsRelaatorios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With no new-row line, the row just added is always the last, which the RowCount - 1
        ' indexing below relies on.
        dtgDados.AllowUserToAddRows = False
        dtgDados.Columns(cRelatorio.Index).ReadOnly = True
        dtgDados.Columns(cDe.Index).ReadOnly = False
        dtgDados.Columns(cEmailsPara.Index).ReadOnly = False
        dtgDados.AllowUserToResizeRows = False
        dtgDados.RowHeadersVisible = False
        strSQL = "SELECT relatorio, emails_para, email_de " &
                  "FROM cfg_relatorios_emails"
        Using conCon = GetConnection("")
            conCon.Open()
            Using dr = getReader(conCon, strSQL)
                Do While dr.Read
                    dtgDados.Rows.Add()
                    ' Concatenating with an empty string turns a database null into empty text.
                    dtgDados.Item(cRelatorio.Index, (dtgDados.RowCount - 1)).Value = dr("relatorio") & ""
                    dtgDados.Item(cEmailsPara.Index, (dtgDados.RowCount - 1)).Value = dr("emails_para") & ""
                    dtgDados.Item(cDe.Index, (dtgDados.RowCount - 1)).Value = dr("email_de") & ""
                Loop
                dr.Close()
            End Using
        End Using
        dtgDados.AutoResizeColumns()
        dtgDados.AutoResizeColumnHeadersHeight()
    End Sub

    Private Sub dtgDados_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellEndEdit
        If e.RowIndex >= 0 Then
            If e.ColumnIndex = cEmailsPara.Index Then
                Dim arrEmailsPara As String() = Split(dtgDados.Item(cEmailsPara.Index, e.RowIndex).Value, ";")
                For Each StrEmail As String In arrEmailsPara
                    If IsValidEmailFormat(StrEmail) = False Then
                        MsgBox(StrEmail & " não é um email válido.", vbCritical)
                        ' Returning here skips the save, so the grid keeps the invalid text while
                        ' the table keeps its old value.
                        Exit Sub
                    End If
                Next
                executaSqlNonQuery("UPDATE cfg_relatorios_emails set " &
                                   "emails_para=" & cSQLString(dtgDados.Item(cEmailsPara.Index, e.RowIndex).Value) &
                                   " WHERE relatorio=" & cSQLString(dtgDados.Item(cRelatorio.Index, e.RowIndex).Value))
            End If
            If e.ColumnIndex = cDe.Index Then
                If IsValidEmailFormat(dtgDados.Item(cDe.Index, e.RowIndex).Value) = False Then
                    MsgBox(dtgDados.Item(cDe.Index, e.RowIndex).Value & " não é um email válido.", vbCritical)
                    Exit Sub
                End If
                executaSqlNonQuery("UPDATE cfg_relatorios_emails set " &
                                   "email_de=" & cSQLString(dtgDados.Item(cDe.Index, e.RowIndex).Value) &
                                   " WHERE relatorio=" & cSQLString(dtgDados.Item(cRelatorio.Index, e.RowIndex).Value))
            End If
        End If
    End Sub
End Class
