' Lists the validation messages stored for the invoice selected in this form's grid by filling the
' grid of the messages list form and then showing it. The query is keyed by the selected row's
' invoice id and licensee id. The file also declares hotkey modifier flags and a delegate taking a
' hotkey ID.
Imports System.ServiceModel.Security
Imports System.Data.SqlClient
Imports Npgsql
Imports System.Security.Cryptography
Imports System.Math

Partial Public Class frmConsultaNotas
    Inherits System.Windows.Forms.Form

    Private Sub btnMensagens_Click(sender As System.Object, e As System.EventArgs) Handles btnMensagens.Click
        ' The query needs the current row's ids, so nothing happens without a selected cell.
        If dtgDados.CurrentCell Is Nothing Then Exit Sub
        ' Disposing the default instance makes the next reference create a fresh form, so its grid
        ' starts empty instead of accumulating earlier messages.
        frmListaMensagens.Dispose()
        Dim dtg = frmListaMensagens.dtgDados
        Dim dr As IDataReader
        Using con = ConexaoDB.GetConnection("")
            con.Open()
            strSQL = "SELECT iv.fieldname, iv.message" & vbNewLine
            strSQL &= "FROM invoice_validation iv" & vbNewLine
            strSQL &= "INNER JOIN invoice inv ON inv.id=iv.invoice_id" & vbNewLine
            ' Both filters embed the selected row's cell values as literal SQL text, so only
            ' messages of that invoice under that licensee are returned.
            strSQL &= "WHERE inv.id=" & dtgDados.Item(idinvoice.Index, dtgDados.CurrentCell.RowIndex).Value & vbCr & vbLf
            strSQL &= "AND inv.licensed_id =" & dtgDados.Item(licensed_id.Index, dtgDados.CurrentCell.RowIndex).Value & vbCr & vbLf
            dr = getReader(con, strSQL)
            While dr.Read
                dtg.Rows.Add()
                ' Prefixing with "" turns a DBNull column into an empty string.
                dtg("codigo", dtg.RowCount - 1).Value = "" & dr("fieldname")
                dtg("descricao", dtg.RowCount - 1).Value = "" & dr("message")
            End While
            dr.Close()
        End Using
        frmListaMensagens.Show()
    End Sub

    Private Sub chkBonificacao_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkBonificacao.CheckedChanged
    End Sub

    Private Sub chkFiliais_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkFiliais.CheckedChanged
    End Sub

    ''' <summary>
    ''' Values are distinct powers of two, so modifiers combine with Or, e.g. Control Or Shift gives
    ''' 6.
    ''' </summary>
    Public Enum HotKeyModifiers As Integer
        None = 0
        Alt = 1
        Control = 2
        Shift = 4
        Windows = 8
    End Enum

    Public Delegate Sub HotkeyPressedIDEventHandler(ID As Integer)
End Class
