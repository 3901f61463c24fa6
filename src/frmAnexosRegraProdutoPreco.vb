' Manages up to three JPG or PDF attachments for one royalty product rule, kept as byte arrays in
' a PostgreSQL table keyed by rule ID and sequence. Loading fills the grid from the database.
' Adding a file inserts a row, and removing one deletes it, with the grid kept in step each time.
' Clicking a row reloads that attachment's bytes from the database to preview them or open them.
' The form-level `regraID` must be set before the form loads, since every query filters on it, and
' the field `bytes` is reused as a scratch buffer by the add and click handlers.
Imports System.IO
Imports Npgsql


Public Class frmAnexosRegraProdutoPreco

    ''' <summary>
    ''' Rule whose attachments are listed. It must be assigned before the form is shown, because
    ''' Load queries with it immediately.
    ''' </summary>
    Public regraID As Integer

    Dim strSQL As String
    ''' <summary>
    ''' Shared buffer holding the last attachment read or prepared. Add and CellClick both overwrite
    ''' it.
    ''' </summary>
    Dim bytes() As Byte

    Private Sub frmAnexos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dtgAnexos.Rows.Clear()
        dtgAnexos.ReadOnly = True
        dtgAnexos.AllowUserToAddRows = False
        dtgAnexos.AllowUserToResizeRows = False
        dtgAnexos.RowHeadersVisible = False

        'Carrega os anexos já inclusos
        Using pgcnn As NpgsqlConnection = ConexaoDB.GetConnection("")
            pgcnn.Open()
            Dim reader As IDataReader
            ' Only rows with stored content are listed, so a row with a NULL attachment never
            ' appears in the grid.
            strSQL = "SELECT sim_sequencia, sim_extensao FROM sim_regra_royalties_produto_anexo WHERE sim_regra_id=" & regraID & " AND sim_anexo IS NOT NULL"
            reader = GalrovioMod.getReader(pgcnn, strSQL)
            While reader.Read()
                dtgAnexos.Rows.Add()
                ' The visible label is numbered by grid position, while the Tag keeps the database
                ' sequence. After removals they can differ: sequences 1 and 3 show as ANEXO 1 and
                ' ANEXO 2.
                dtgAnexos.Item("sequencia", dtgAnexos.RowCount - 1).Value = "ANEXO " & dtgAnexos.RowCount
                dtgAnexos.Item("sequencia", dtgAnexos.RowCount - 1).Tag = mCInt(reader("sim_sequencia"))
                dtgAnexos.Item("extensao", dtgAnexos.RowCount - 1).Value = "" & reader("sim_extensao")
            End While
            reader.Close()
        End Using

        'Bloqueio por permissão
        If Not validaPermissao("royaltyProductRule_edit") Then
            btnAdicionar.Enabled = False
            btnRemover.Enabled = False
        End If

        pbxPreview.Visible = True
        pdfPreview.Visible = False
        If dtgAnexos.RowCount > 0 Then
            ' Simulates a click on column 0 of the first row so it is previewed. That column is
            ' below the last column index whenever the grid has more than one column, so it
            ' previews instead of opening externally.
            Me.dtgAnexos_CellClick(Nothing, New System.Windows.Forms.DataGridViewCellEventArgs(0, 0))
        End If
    End Sub

    Private Sub btnAdicionar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdicionar.Click

        ' The three-attachment limit is enforced against the grid's row count, not against the
        ' database.
        If dtgAnexos.RowCount >= 3 Then
            MsgBox("São permitidos apenas 3 anexos por regra.", vbCritical + vbOKOnly, "Erro")
            Exit Sub
        End If

        Dim arquivo As String = RetornaCaminhoArquivo()
        If arquivo = "" Then Exit Sub

        Dim FILE_NAME As System.IO.FileInfo = New IO.FileInfo(arquivo)
        ' Rejects files larger than 1,000,000 bytes before any reading or database work.
        If FILE_NAME.Length > 1000000 Then
            MsgBox("O tamanho do arquivo não pode ser superior a 200kb.", vbCritical + vbOKOnly, "Erro")
            Exit Sub
        End If

        ' Extension is normalised to lowercase without the dot, and "jpeg" is folded into "jpg".
        ' For example, "Foto.JPEG" becomes "jpg". Anything other than jpg or pdf is rejected below
        ' before touching the database.
        Dim extensao As String = Path.GetExtension(arquivo).TrimStart("."c).ToLowerInvariant()
        If extensao = "jpeg" Then extensao = "jpg"
        If extensao = "jpg" Then
            Dim imgAnterior As Image = pbxPreview.Image
            ' The JPG is decoded into the preview and then re-saved as JPEG into `bytes`. The
            ' stored content is therefore the re-encoded image, not the original file bytes. The
            ' previous preview image is disposed only after it is replaced.
            pbxPreview.Image = Image.FromStream(New MemoryStream(System.IO.File.ReadAllBytes(arquivo)))
            If imgAnterior IsNot Nothing Then imgAnterior.Dispose()
            Dim ms As New MemoryStream
            pbxPreview.Image.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
            bytes = ms.ToArray
            pbxPreview.Visible = True
            pdfPreview.Visible = False
        ElseIf extensao = "pdf" Then
            Dim FI As New FileInfo(arquivo)
            Dim SIZE As Long = FI.Length
            Dim fs As New FileStream(arquivo, FileMode.Open, FileAccess.Read)
            Dim br As New BinaryReader(fs)
            ' PDFs are stored byte-for-byte as read from disk.
            bytes = br.ReadBytes(SIZE)
            br.Close()
            fs.Close()
            pdfPreview.LoadFile(arquivo)
            pbxPreview.Visible = False
            pdfPreview.Visible = True
        Else
            MsgBox("O arquivo deve estar no formato jpg ou pdf.", vbCritical + vbOKOnly, "Erro")
            Exit Sub
        End If

        Dim sequencia As Integer = 0
        Using pgcnn As NpgsqlConnection = ConexaoDB.GetConnection("")
            pgcnn.Open()
            Dim reader As IDataReader
            ' The new sequence is one past the current maximum for the rule. With sequences 1 and
            ' 3 present, the next is 4, so gaps left by removals are not reused.
            strSQL = "SELECT MAX(sim_sequencia) FROM sim_regra_royalties_produto_anexo WHERE sim_regra_id=" & regraID
            reader = GalrovioMod.getReader(pgcnn, strSQL)
            sequencia = 0
            While reader.Read()
                sequencia = mCInt(reader(0))
            End While
            reader.Close()

            sequencia = sequencia + 1

            ' The file content goes in as the @anexo parameter, while the extension is passed
            ' through cSQLString before being placed in the SQL text.
            Dim cmd As New NpgsqlCommand("INSERT INTO  sim_regra_royalties_produto_anexo (sim_regra_id, sim_sequencia, sim_anexo, sim_extensao) VALUES (" & regraID & ", " & sequencia & ", @anexo, " & GalrovioMod.cSQLString(extensao) & ")", pgcnn)
            cmd.Parameters.AddWithValue("@anexo", bytes)
            cmd.ExecuteNonQuery()
        End Using

        dtgAnexos.Rows.Add()
        ' The Tag receives the same sequence that was inserted, which is how later clicks and
        ' removals locate this row in the database.
        dtgAnexos.Item("sequencia", dtgAnexos.RowCount - 1).Tag = sequencia
        dtgAnexos.Item("sequencia", dtgAnexos.RowCount - 1).Value = "ANEXO " & dtgAnexos.RowCount
        dtgAnexos.Item("extensao", dtgAnexos.RowCount - 1).Value = extensao
        MsgBox("Anexo incluído com sucesso.")

    End Sub

    Private Sub btnRemover_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemover.Click

        If dtgAnexos.CurrentCell Is Nothing Then Exit Sub
        If MsgBox("Deseja remover este anexo?", vbYesNo, "Confirma") = vbYes Then
            Using pgcnn As NpgsqlConnection = ConexaoDB.GetConnection("")
                pgcnn.Open()
                ' The row to delete is identified by the current cell's row Tag (the database
                ' sequence), not by its displayed label.
                strSQL = "DELETE FROM sim_regra_royalties_produto_anexo WHERE sim_regra_id= " & regraID & " AND sim_sequencia=" & dtgAnexos.Item("sequencia", dtgAnexos.CurrentCell.RowIndex).Tag
                Dim comm As New NpgsqlCommand
                comm.CommandText = strSQL
                comm.Connection = pgcnn
                comm.ExecuteNonQuery()
            End Using
            dtgAnexos.Rows.RemoveAt(dtgAnexos.CurrentCell.RowIndex)
            ' Both previews are hidden because the removed attachment may be the one on screen.
            pbxPreview.Visible = False
            pdfPreview.Visible = False

            MsgBox("Anexo excluído com sucesso.")
        End If

    End Sub

    Private Sub dtgAnexos_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgAnexos.CellClick

        If e.RowIndex < 0 Then Exit Sub

        ' Cells in the last column open the attachment in an external application. Any other
        ' column previews it inside the form.
        If e.ColumnIndex < dtgAnexos.ColumnCount - 1 Then

            Dim TempDir As String = System.IO.Path.GetTempPath() + "anexo"

            Using pgcnn As NpgsqlConnection = ConexaoDB.GetConnection("")
                pgcnn.Open()
                Dim cmmdNpgsql As NpgsqlCommand
                cmmdNpgsql = New NpgsqlCommand("SELECT sim_anexo FROM sim_regra_royalties_produto_anexo WHERE sim_regra_id=" & regraID & " AND sim_sequencia=" & dtgAnexos.Item("sequencia", e.RowIndex).Tag, pgcnn)
                ' Content is always re-read from the database by rule and sequence rather than
                ' cached in the grid.
                bytes = TryCast(cmmdNpgsql.ExecuteScalar, Byte())
            End Using

            If dtgAnexos.Item("extensao", e.RowIndex).Value = "jpg" Then

                Dim s As Stream = New MemoryStream(bytes)
                pbxPreview.Image = Image.FromStream(s)
                pbxPreview.Visible = True
                pdfPreview.Visible = False

            ElseIf dtgAnexos.Item("extensao", e.RowIndex).Value = "pdf" Then

                ' PDFs are written to a fixed temp path, the temp folder plus "anexoanexo.pdf".
                ' That file is overwritten on each PDF preview and then loaded into the PDF
                ' viewer.
                System.IO.File.WriteAllBytes(TempDir + "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value, bytes)
                Dim FI As New FileInfo(TempDir + "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value)
                Dim SIZE As Long = FI.Length
                Dim fs As New FileStream(TempDir + "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value, FileMode.Open, FileAccess.Read)
                Dim br As New BinaryReader(fs)
                br.Close()
                fs.Close()
                pdfPreview.LoadFile(TempDir + "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value)
                pdfPreview.Visible = True
                pbxPreview.Visible = False
            End If

        Else

            Dim TempDir As String = System.IO.Path.GetTempPath() + "anexo"

            Using pgcnn As NpgsqlConnection = ConexaoDB.GetConnection("")
                pgcnn.Open()
                Dim cmmdNpgsql As NpgsqlCommand
                cmmdNpgsql = New NpgsqlCommand("SELECT sim_anexo FROM sim_regra_royalties_produto_anexo WHERE sim_regra_id=" & regraID & " AND sim_sequencia=" & dtgAnexos.Item("sequencia", e.RowIndex).Tag, pgcnn)
                bytes = TryCast(cmmdNpgsql.ExecuteScalar, Byte())
            End Using

            ' The attachment is written to the same fixed temp name with its own extension.
            ' Process.Start then opens it with whatever application the system associates with
            ' that extension.
            System.IO.File.WriteAllBytes(TempDir + "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value, bytes)
            Process.Start(TempDir + "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value)

        End If


    End Sub
End Class
