' Lists, adds, removes and previews the attachments in the licensed_attach table for the record
' whose id is in licenciado. Each grid row shows a label and an extension, and keeps the
' attachment's sequence number in the Tag of its "sequencia" cell. Every delete and fetch uses
' that Tag, not the label. The shared bytes field carries file or query content into the insert or
' the preview. jpg content goes to the picture box, while pdf content is written to a temp file
' and loaded into the pdf viewer.
Imports Npgsql
Imports System.IO
Imports System.Drawing.Imaging

Public Class frmAnexosLicenciado
    ''' <summary>
    ''' Set by the caller before the form loads. It is concatenated into every query, so each list,
    ''' insert, delete and fetch is scoped to this id.
    ''' </summary>
    Public licenciado As Integer
    Dim strSQL As String
    ''' <summary>
    ''' Holds whatever content was loaded last, either from a chosen file in btnAdicionar_Click or
    ''' from the database in dtgAnexos_CellClick.
    ''' </summary>
    Dim bytes As Byte()

    Private Sub frmAnexosLicenciado_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dtgAnexos.Rows.Clear()
        dtgAnexos.ReadOnly = True
        dtgAnexos.AllowUserToAddRows = False
        dtgAnexos.AllowUserToResizeRows = False
        dtgAnexos.RowHeadersVisible = False

        Using pgconnection As NpgsqlConnection = ConexaoDB.GetConnection("")
            pgconnection.Open()

            ' Rows whose attach is NULL are skipped, so their sequences never appear in the grid.
            strSQL = "SELECT sequence, extension FROM licensed_attach WHERE licensed_id=" & licenciado & " AND attach IS NOT NULL"
            Dim dr As IDataReader = getReader(pgconnection, strSQL)
            Do While dr.Read()
                dtgAnexos.Rows.Add()
                ' The label comes from the row count after the add, so it is positional: stored
                ' sequences 2 and 5 show as ANEXO 1 and ANEXO 2.
                Me.dtgAnexos.Item("sequencia", Me.dtgAnexos.RowCount - 1).Value = "ANEXO " & dtgAnexos.RowCount
                dtgAnexos.Item("sequencia", dtgAnexos.RowCount - 1).Tag = mCInt(dr("sequence"))
                dtgAnexos.Item("extensao", Me.dtgAnexos.RowCount - 1).Value = "" & dr("extension")
            Loop
            dr.Close()
        End Using

        ' Only editing is gated by the permission. The list and previews stay available either
        ' way.
        If Not validaPermissao("licensed_edit") Then
            btnAdicionar.Enabled = False
            btnRemover.Enabled = False
        End If

        pbxPreview.Visible = True
        pdfPreview.Visible = False

        If dtgAnexos.RowCount > 0 Then
            ' Simulates a click on the first cell of the first row so that attachment is previewed
            ' as soon as the form opens.
            dtgAnexos_CellClick(Nothing, New DataGridViewCellEventArgs(0, 0))
        End If
    End Sub

    Private Sub btnAdicionar_Click(sender As Object, e As EventArgs) Handles btnAdicionar.Click
        Dim arquivo As String = RetornaCaminhoArquivo()

        If arquivo = "" Then Exit Sub

        ' Normalises the extension, for example "Foto.JPEG" gives "jpeg" and then "jpg", so both
        ' spellings are stored as "jpg".
        Dim extension As String = Path.GetExtension(arquivo).TrimStart("."c).ToLowerInvariant()
        If extension = "jpeg" Then extension = "jpg"

        If extension = "jpg" Then
            Dim imagemAnterior As Image = pbxPreview.Image
            ' The image is built from an in-memory copy of the file. The previous image is
            ' disposed only after it has been replaced on the control.
            pbxPreview.Image = Image.FromStream(New MemoryStream(System.IO.File.ReadAllBytes(arquivo)))
            If imagemAnterior IsNot Nothing Then imagemAnterior.Dispose()
            Dim tempStream As New System.IO.MemoryStream()
            ' The stored bytes are the image re-encoded as JPEG, not the original file bytes.
            pbxPreview.Image.Save(tempStream, ImageFormat.Jpeg)
            bytes = tempStream.ToArray

            pbxPreview.Visible = True
            pdfPreview.Visible = False

        ElseIf extension = "pdf" Then
            Dim file As FileInfo = New FileInfo(arquivo)
            Dim FileTamano As Long = file.Length
            Dim _FileStream As New System.IO.FileStream(arquivo, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim _BinaryReader As New System.IO.BinaryReader(_FileStream)

            bytes = _BinaryReader.ReadBytes(FileTamano)
            _BinaryReader.Close()
            _FileStream.Close()

            ' Unlike the jpg branch, the pdf bytes are stored exactly as read from disk.
            pdfPreview.LoadFile(arquivo)

            pbxPreview.Visible = False
            pdfPreview.Visible = True
        Else
            MsgBox("O arquivo deve estar no formato jpg ou pdf.", MsgBoxStyle.Critical, "Erro")
            Exit Sub

        End If

        Dim seq As Integer = 0

        Using pgconnection As NpgsqlConnection = ConexaoDB.GetConnection("")

            pgconnection.Open()

            Dim dr As IDataReader
            ' The new sequence is the highest existing one plus one, so gaps are never reused:
            ' with sequences 1, 2 and 5 the new attachment gets 6.
            strSQL = "SELECT MAX(sequence) FROM licensed_attach WHERE licensed_id=" & licenciado
            dr = getReader(pgconnection, strSQL)

            Do While dr.Read()
                seq = mCInt(dr(0))
            Loop
            dr.Close()
            seq += 1

            ' The binary content goes in as the @anexo parameter, and the extension goes through
            ' cSQLString.
            Dim cmd As New NpgsqlCommand("INSERT INTO  licensed_attach (licensed_id, sequence, attach, extension) VALUES (" & licenciado & ", " & seq & ", @anexo, " & cSQLString(extension) & ")", pgconnection)

            cmd.Parameters.AddWithValue("@anexo", bytes)
            cmd.ExecuteNonQuery()
        End Using

        dtgAnexos.Rows.Add()
        dtgAnexos.Item("sequencia", dtgAnexos.RowCount - 1).Tag = seq
        ' Numbered the same way as in the load, from the row count after the add.
        Me.dtgAnexos.Item("sequencia", Me.dtgAnexos.RowCount - 1).Value = "ANEXO " & dtgAnexos.RowCount
        Me.dtgAnexos.Item("extensao", Me.dtgAnexos.RowCount - 1).Value = extension

        MsgBox("Anexo incluído com sucesso.")

    End Sub

    Private Sub btnRemover_Click(sender As Object, e As EventArgs) Handles btnRemover.Click
        If dtgAnexos.CurrentCell Is Nothing Then Exit Sub
        If MsgBox("Deseja remover este anexo?", MsgBoxStyle.YesNo, "Confirma") = vbYes Then

            Using pgconnection As NpgsqlConnection = ConexaoDB.GetConnection("")
                pgconnection.Open()

                ' Deletes by the sequence kept in the Tag, not by the visible label.
                strSQL = "DELETE FROM licensed_attach WHERE licensed_id= " & licenciado & " AND sequence=" & dtgAnexos.Item("sequencia", dtgAnexos.CurrentCell.RowIndex).Tag
                Dim cmd As New NpgsqlCommand
                cmd.CommandText = strSQL
                cmd.Connection = pgconnection
                cmd.ExecuteNonQuery()
            End Using

            ' The remaining labels are not renumbered until the form reloads, so deleting ANEXO 1
            ' of two leaves a lone ANEXO 2.
            dtgAnexos.Rows.RemoveAt(dtgAnexos.CurrentCell.RowIndex)

            pbxPreview.Visible = False
            pdfPreview.Visible = False

            MsgBox("Anexo excluído com sucesso.")
        End If
    End Sub

    Private Sub dtgAnexos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgAnexos.CellClick
        If e.RowIndex >= 0 Then
            ' Any column except the last one previews the attachment inside the form. The last
            ' column opens it in an external program instead.
            If e.ColumnIndex < dtgAnexos.ColumnCount - 1 Then

                ' Later code appends "anexo." and the extension, so the file is named like
                ' "anexoanexo.pdf" in the temp folder and each preview overwrites it.
                Dim path As String = System.IO.Path.GetTempPath & "anexo"

                Using pgconnection As NpgsqlConnection = ConexaoDB.GetConnection("")
                    pgconnection.Open()

                    Dim cmd As New NpgsqlCommand("SELECT attach FROM licensed_attach WHERE licensed_id=" & licenciado & " AND sequence=" & dtgAnexos.Item("sequencia", e.RowIndex).Tag, pgconnection)
                    bytes = TryCast(cmd.ExecuteScalar, Byte())
                End Using

                ' Only "jpg" and "pdf" are handled. Any other extension leaves both preview
                ' controls as they were.
                If dtgAnexos.Item("extensao", e.RowIndex).Value = "jpg" Then
                    Dim Arquivo_btye As New System.IO.MemoryStream(bytes)
                    pbxPreview.Image = Image.FromStream(Arquivo_btye)

                    pbxPreview.Visible = True
                    pdfPreview.Visible = False

                ElseIf dtgAnexos.Item("extensao", e.RowIndex).Value = "pdf" Then

                    ' The pdf viewer loads from a path, so the fetched bytes are written to disk
                    ' first.
                    System.IO.File.WriteAllBytes(path & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value, bytes)

                    Dim file As FileInfo = New FileInfo(path & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value)
                    Dim FileTamano As Long = file.Length

                    Dim _FileStream As New System.IO.FileStream(path & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                    Dim _BinaryReader As New System.IO.BinaryReader(_FileStream)

                    _BinaryReader.Close()
                    _FileStream.Close()

                    pdfPreview.LoadFile(path & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value)
                    pdfPreview.Visible = True
                    pbxPreview.Visible = False

                End If

            Else

                Dim path As String = System.IO.Path.GetTempPath & "anexo"

                Using pgconnection As NpgsqlConnection = ConexaoDB.GetConnection("")
                    pgconnection.Open()

                    Dim cmd As New NpgsqlCommand("SELECT attach FROM licensed_attach WHERE licensed_id=" & licenciado & " AND sequence=" & dtgAnexos.Item("sequencia", e.RowIndex).Tag, pgconnection)
                    bytes = TryCast(cmd.ExecuteScalar, Byte())
                End Using

                System.IO.File.WriteAllBytes(path & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value, bytes)
                ' Opens the temp file with whatever program the shell associates with its
                ' extension.
                Process.Start(path & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value)
            End If
        End If
    End Sub
End Class
