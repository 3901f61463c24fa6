Imports System.IO
Imports SIM_Galrovio.ConexaoDB
Imports Npgsql



''' <summary>
''' Lists, adds, removes and previews the JPG or PDF attachments of one rule, stored as byte blobs
''' in sim_regra_royalties_pxc_anexo and keyed by regraID plus a sequence number. The caller must
''' set regraID before the form loads, because every query filters on it. Each grid row keeps its
''' database sequence in the Tag of its "sequencia" cell and its extension in "extensao". Load, add
''' and remove all rely on that Tag. The bytes field is shared: the add handler fills it from disk
''' and the cell-click handler refills it from the database. After loading, the form previews the
''' first row by calling the click handler directly.
''' </summary>
Public Class frmAnexosRegraProdutoCliente
    Public regraID As Integer
    Dim strSQL As String
    ''' <summary>
    ''' Holds the content of the last attachment read or fetched; each add or click overwrites it.
    ''' </summary>
    Private bytes() As Byte

    Private Sub frmAnexos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dataReader As IDataReader

        dtgAnexos.Rows.Clear()
        dtgAnexos.ReadOnly = True
        dtgAnexos.AllowUserToAddRows = False
        dtgAnexos.AllowUserToResizeRows = False
        dtgAnexos.RowHeadersVisible = False

        Using conSQL As NpgsqlConnection = GetConnection("")
            conSQL.Open()

            strSQL = "SELECT sim_sequencia, sim_extensao " _
                    & "FROM sim_regra_royalties_pxc_anexo " _
                    & "WHERE sim_regra_id=" & regraID & " AND sim_anexo IS NOT NULL"
            dataReader = getReader(conSQL, strSQL)

            ' Labels come from grid position, not from the stored sequence. For example, stored
            ' sequences 2 and 5 show as "ANEXO 1" and "ANEXO 2", with Tags 2 and 5.
            While dataReader.Read
                dtgAnexos.Rows.Add()
                ' Right after Rows.Add, RowCount - 1 is the new row's index and RowCount is its
                ' 1-based position.
                dtgAnexos.Item("sequencia", dtgAnexos.RowCount - 1).Value = "ANEXO " & dtgAnexos.RowCount
                dtgAnexos.Item("sequencia", dtgAnexos.RowCount - 1).Tag = mCInt(dataReader("sim_sequencia"))
                dtgAnexos.Item("extensao", dtgAnexos.RowCount - 1).Value = "" & dataReader("sim_extensao")
            End While

            dataReader.Close()
        End Using

        ' Without edit permission, only the add and remove buttons are disabled; clicking rows
        ' still previews and opens attachments.
        If Not validaPermissao("royaltyProductClientRule_edit") Then
            btnAdicionar.Enabled = False
            btnRemover.Enabled = False
        End If

        pbxPreview.Visible = True
        pdfPreview.Visible = False

        ' Simulates a click on column 0 of row 0. That column takes the inline-preview branch
        ' unless the grid has only one column.
        If dtgAnexos.RowCount > 0 Then
            dtgAnexos_CellClick(Nothing, New DataGridViewCellEventArgs(0, 0))
        End If
    End Sub

    Private Sub btnAdicionar_Click(sender As Object, e As EventArgs) Handles btnAdicionar.Click
        Dim extensao As String
        Dim caminho As String


        ' The limit counts grid rows, which were loaded only from rows whose blob is not null.
        If dtgAnexos.RowCount >= 3 Then
            MsgBox("São permitidos apenas 3 anexos por regra.", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If

        caminho = RetornaCaminhoArquivo()

        If caminho = "" Then
            Exit Sub
        End If

        Dim arquivo As New FileInfo(caminho)

        ' The size check is in bytes: anything over 1,000,000 is rejected before the file is read.
        If arquivo.Length > 1000000 Then
            MsgBox("O tamanho do arquivo não pode ser superior a 200kb.", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If

        ' Normalises the extension; for example "Foto.JPEG" gives "jpeg", then "jpg".
        extensao = Path.GetExtension(caminho).TrimStart("."c).ToLowerInvariant()
        If extensao = "jpeg" Then extensao = "jpg"

        ' A JPG is decoded and re-saved as JPEG into memory. The stored bytes are therefore the
        ' re-encoded output, not the original file. The previous preview image is disposed only
        ' after it has been replaced.
        If extensao = "jpg" Then
            Dim imagemAnterior As Image = pbxPreview.Image
            pbxPreview.Image = Image.FromStream(New MemoryStream(System.IO.File.ReadAllBytes(caminho)))
            If imagemAnterior IsNot Nothing Then imagemAnterior.Dispose()
            Dim stream As New MemoryStream
            pbxPreview.Image.Save(stream, System.Drawing.Imaging.ImageFormat.Jpeg)

            bytes = stream.ToArray()
            pbxPreview.Visible = True
            pdfPreview.Visible = False
        ElseIf extensao = "pdf" Then
            Dim fInfo As New FileInfo(caminho)
            Dim numBytes As Long = fInfo.Length
            Dim fStream As New FileStream(caminho, FileMode.Open, FileAccess.Read)
            Dim br As New BinaryReader(fStream)
            bytes = br.ReadBytes(CInt(numBytes))
            br.Close()
            fStream.Close()

            pdfPreview.LoadFile(caminho)
            pbxPreview.Visible = False
            pdfPreview.Visible = True
        Else
            MsgBox("O arquivo deve estar no formato jpg ou pdf.", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If


        Dim sequencia As Integer
        Using conSQL As NpgsqlConnection = GetConnection("")
            Dim dataReader As IDataReader
            Dim com As NpgsqlCommand


            conSQL.Open()
            ' The next sequence is the current maximum plus one, so numbers freed by removal are
            ' not reused. For example, existing 1 and 3 give 4.
            strSQL = "SELECT MAX(sim_sequencia) FROM sim_regra_royalties_pxc_anexo WHERE sim_regra_id=" & regraID
            dataReader = getReader(conSQL, strSQL)
            sequencia = 0
            While dataReader.Read
                sequencia = mCInt(dataReader(0))
            End While
            dataReader.Close()

            sequencia += 1

            com = New NpgsqlCommand("INSERT INTO  sim_regra_royalties_pxc_anexo " _
                & "(sim_regra_id, sim_sequencia, sim_anexo, sim_extensao) " _
                & "VALUES (" & regraID & ", " & sequencia & ", @anexo, " & cSQLString(extensao) & ")", conSQL)
            ' The blob goes in as a parameter; the IDs and the extension are concatenated into the
            ' SQL text.
            com.Parameters.AddWithValue("@anexo", bytes)
            com.ExecuteNonQuery()
        End Using

        ' The new row is appended only after the insert has run, so a failed insert leaves the
        ' grid unchanged.
        dtgAnexos.Rows.Add()
        dtgAnexos.Item("sequencia", dtgAnexos.RowCount - 1).Tag = sequencia
        dtgAnexos.Item("sequencia", dtgAnexos.RowCount - 1).Value = "ANEXO " & dtgAnexos.RowCount

        dtgAnexos.Item("extensao", dtgAnexos.RowCount - 1).Value = extensao

        MsgBox("Anexo incluído com sucesso.")
    End Sub

    Private Sub btnRemover_Click(sender As Object, e As EventArgs) Handles btnRemover.Click
        If dtgAnexos.CurrentCell Is Nothing Then
            Exit Sub
        End If
        If MsgBox("Deseja remover este anexo?", MsgBoxStyle.YesNo, "Confirma") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        Using conSQL As NpgsqlConnection = GetConnection("")
            conSQL.Open()

            ' Deletes by the Tag of the current row, which is the stored sequence, not the "ANEXO
            ' n" label.
            strSQL = "DELETE FROM sim_regra_royalties_pxc_anexo " &
                     "WHERE sim_regra_id= " & regraID &
                     " AND sim_sequencia=" & dtgAnexos.Item("sequencia", dtgAnexos.CurrentCell.RowIndex).Tag
            Dim command As New NpgsqlCommand()
            command.CommandText = strSQL
            command.Connection = conSQL
            command.ExecuteNonQuery()
        End Using

        ' The remaining labels are not renumbered until the form reloads. Deleting "ANEXO 1" of
        ' two leaves a lone "ANEXO 2".
        dtgAnexos.Rows.RemoveAt(dtgAnexos.CurrentCell.RowIndex)
        pbxPreview.Visible = False
        pdfPreview.Visible = False

        MsgBox("Anexo excluído com sucesso.")
    End Sub

    ''' <summary>
    ''' Header clicks (RowIndex -1) are ignored. Any column except the last shows the attachment
    ''' inside the form. The last column writes it to a temp file and opens it with the program
    ''' associated with its extension.
    ''' </summary>
    Private Sub dtgAnexos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgAnexos.CellClick
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        If e.ColumnIndex < dtgAnexos.ColumnCount - 1 Then

            Dim tempath As String = Path.GetTempPath
            Dim local As String
            Dim stream As Stream
            ' The later "anexo." suffix makes the path "<temp>anexoanexo.<ext>". Every PDF preview
            ' and every external open reuses and overwrites that one file.
            local = tempath & "anexo"

            Using conSQL As NpgsqlConnection = GetConnection("")
                conSQL.Open()
                Dim com As New NpgsqlCommand("SELECT sim_anexo " _
                                             & "FROM sim_regra_royalties_pxc_anexo " _
                                             & "WHERE sim_regra_id=" & regraID &
                                             " AND sim_sequencia=" & dtgAnexos.Item("sequencia", e.RowIndex).Tag, conSQL)

                ' TryCast yields Nothing when the value is not a byte array.
                bytes = TryCast(com.ExecuteScalar(), Byte())
            End Using

            ' Compares with lowercase names, which matches what the add handler stores.
            If dtgAnexos.Item("extensao", e.RowIndex).Value = "jpg" Then
                stream = New MemoryStream(bytes)
                Me.pbxPreview.Image = Image.FromStream(stream)
                pbxPreview.Visible = True
                pdfPreview.Visible = False
            ElseIf dtgAnexos.Item("extensao", e.RowIndex).Value = "pdf" Then
                File.WriteAllBytes(local & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value, bytes)
                Dim fInfo As New FileInfo(local & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value)
                Dim numBytes As Long = fInfo.Length
                Dim fStream As New FileStream(local & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value, FileMode.Open, FileAccess.Read)
                Dim br As New BinaryReader(fStream)
                br.Close()
                fStream.Close()
                ' The PDF viewer loads from a file path, so the fetched bytes are first written to
                ' the temp file.
                pdfPreview.LoadFile(local & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value)
                pdfPreview.Visible = True
                pbxPreview.Visible = False
            End If
        Else
            Dim tempath As String = Path.GetTempPath
            Dim local As String
            local = tempath & "anexo"
            Using conSQL As NpgsqlConnection = GetConnection("")
                conSQL.Open()
                Dim com As New NpgsqlCommand("SELECT sim_anexo " _
                                             & "FROM sim_regra_royalties_pxc_anexo " _
                                             & "WHERE sim_regra_id=" & regraID &
                                             " AND sim_sequencia=" & dtgAnexos.Item("sequencia", e.RowIndex).Tag, conSQL)

                bytes = TryCast(com.ExecuteScalar(), Byte())
            End Using
            ' Process.Start on a document path opens it with the shell's registered application
            ' for that extension.
            File.WriteAllBytes(local & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value, bytes)
            Process.Start(local & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value)
        End If
    End Sub
End Class
