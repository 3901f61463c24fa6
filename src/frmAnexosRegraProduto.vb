' Manages up to three JPG or PDF attachments, stored as binary rows, for the royalty product rule
' given by regraID. Load lists the stored attachments and previews the first one. Adding reads a
' file, inserts its bytes and appends a grid row. Removing deletes the database row behind the
' selected grid row. Clicking a row fetches the bytes again and either previews them or opens them
' externally. Each row's database sequence lives in the Tag of its "sequencia" cell, and the bytes
' field carries the attachment content most recently loaded.
Imports SIM_Galrovio.GalrovioMod
Imports System.IO
Imports Npgsql
Imports System.ComponentModel
Public Class frmAnexosRegraProduto

    ''' <summary>
    ''' The caller must set this before the form loads, because every query filters on it.
    ''' </summary>
    Public regraID As Integer

    Private strSQL As String
    ''' <summary>
    ''' Holds the content last read from disk or from the database, and the insert in
    ''' btnAdicionar_Click sends it as the binary parameter.
    ''' </summary>
    Private bytes As Byte()

    Private Sub frmAnexos_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        dtgAnexos.Rows.Clear()
        dtgAnexos.ReadOnly = True
        dtgAnexos.AllowUserToAddRows = False
        dtgAnexos.AllowUserToResizeRows = False
        dtgAnexos.RowHeadersVisible = False


        Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
            cn.Open()

            ' Rows with a null sim_anexo are never listed.
            strSQL = "SELECT sim_sequencia, sim_extensao FROM sim_regra_royalties_produto_anexo WHERE sim_regra_id=" & regraID & " AND sim_anexo IS NOT NULL"
            Dim Reader As IDataReader = getReader(cn, strSQL)

            Do While Reader.Read
                dtgAnexos.Rows.Add()
                ' The label counts grid rows, so the first row is "ANEXO 1". The Tag keeps the
                ' stored sequence, which can differ from the label after removals, and every query
                ' uses the Tag.
                dtgAnexos.Item("sequencia", dtgAnexos.RowCount - 1).Value = "ANEXO " & dtgAnexos.RowCount
                dtgAnexos.Item("sequencia", dtgAnexos.RowCount - 1).Tag = Ultis.mCInt(Reader("sim_sequencia"))
                dtgAnexos.Item("extensao", dtgAnexos.RowCount - 1).Value = "" & Reader("sim_extensao")
            Loop
            Reader.Close()
        End Using

        ' Without edit permission the form is view-only: previews still work, but add and remove
        ' are disabled.
        If Not validaPermissao("royaltyProductRule_edit") Then
            btnAdicionar.Enabled = False
            btnRemover.Enabled = False
        End If

        pbxPreview.Visible = True
        pdfPreview.Visible = False

        ' Simulates a click on row 0, column 0 to preview the first attachment. Column 0 takes the
        ' preview branch when the grid has more than one column.
        If dtgAnexos.RowCount > 0 Then
            dtgAnexos_CellClick(Nothing, New DataGridViewCellEventArgs(0, 0))
        End If
    End Sub

    Private Sub btnAdicionar_Click(sender As System.Object, e As System.EventArgs) Handles btnAdicionar.Click
        If dtgAnexos.RowCount >= 3 Then
            MsgBox("São permitidos apenas 3 anexos por regra.", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If


        Dim strArquivo As String = RetornaCaminhoArquivo()

        If strArquivo = "" Then Exit Sub


        Dim info = New FileInfo(strArquivo)

        ' Checks the byte length of the file on disk before its format is known.
        If info.Length > 1000000 Then
            MsgBox("O tamanho do arquivo não pode ser superior a 200kb.", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If

        ' A name such as "Foto.JPEG" yields "jpeg" and then "jpg", so new rows store only "jpg" or
        ' "pdf".
        Dim extensaoArquivo As String = Path.GetExtension(strArquivo).TrimStart("."c).ToLowerInvariant()
        If extensaoArquivo = "jpeg" Then extensaoArquivo = "jpg"

        If extensaoArquivo = "jpg" Then
            ' The image is decoded and then saved again as JPEG. The stored bytes are therefore
            ' the re-encoded image, not the original file.
            Me.pbxPreview.Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(strArquivo)))
            Dim MS As New MemoryStream()
            Me.pbxPreview.Image.Save(MS, System.Drawing.Imaging.ImageFormat.Jpeg)
            Me.bytes = MS.ToArray
            Me.pbxPreview.Visible = True
            Me.pdfPreview.Visible = False
        ElseIf extensaoArquivo = "pdf" Then
            Dim pdf_info = New FileInfo(strArquivo)
            Dim numBytes As Long = pdf_info.Length
            Dim FS As New FileStream(strArquivo, FileMode.Open, FileAccess.Read)
            Dim br As New BinaryReader(FS)
            ' The whole PDF is read unchanged, and numBytes fits CInt because the size check above
            ' caps it.
            Me.bytes = br.ReadBytes(CInt(numBytes))
            br.Close()
            FS.Close()
            Me.pdfPreview.LoadFile(strArquivo)
            Me.pbxPreview.Visible = False
            Me.pdfPreview.Visible = True
        Else
            MsgBox("O arquivo deve estar no formato jpg ou pdf.", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If

        Dim sequencia As Integer

        Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
            cn.Open()

            Dim Reader As IDataReader

            ' The new sequence is one above the highest stored for the rule, counting rows without
            ' content too. With sequences 1 and 3 present, MAX gives 3 and the new row gets 4.
            strSQL = "SELECT MAX(sim_sequencia) FROM sim_regra_royalties_produto_anexo WHERE sim_regra_id=" & regraID

            Reader = getReader(cn, strSQL)
            sequencia = 0
            Do While Reader.Read
                sequencia = Ultis.mCInt(Reader(0))
            Loop
            Reader.Close()

            sequencia += 1

            ' The content goes in as a parameter so the binary data is sent as-is, while the rule
            ' id, sequence and quoted extension are built into the command text.
            Dim cmd As New NpgsqlCommand("INSERT INTO  sim_regra_royalties_produto_anexo (sim_regra_id, sim_sequencia, sim_anexo, sim_extensao) VALUES (" & regraID & ", " & sequencia & ", @anexo, " & cSQLString(extensaoArquivo) & ")", cn)
            cmd.Parameters.AddWithValue("@anexo", Me.bytes)
            cmd.ExecuteNonQuery()

        End Using

        ' The grid row is added only after the insert succeeds. If the insert throws, the grid is
        ' left unchanged.
        dtgAnexos.Rows.Add()
        dtgAnexos.Item("sequencia", dtgAnexos.RowCount - 1).Tag = sequencia
        dtgAnexos.Item("sequencia", dtgAnexos.RowCount - 1).Value = "ANEXO " & dtgAnexos.RowCount
        dtgAnexos.Item("extensao", dtgAnexos.RowCount - 1).Value = extensaoArquivo

        MsgBox("Anexo incluído com sucesso.")
    End Sub

    Private Sub btnRemover_Click(sender As System.Object, e As System.EventArgs) Handles btnRemover.Click

        If dtgAnexos.CurrentCell Is Nothing Then Exit Sub

        If MsgBox("Deseja remover este anexo?", MsgBoxStyle.YesNo, "Confirma") = MsgBoxResult.Yes Then
            Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
                cn.Open()
                ' The database row is found by the sequence held in the Tag, not by the "ANEXO n"
                ' label.
                strSQL = "DELETE FROM sim_regra_royalties_produto_anexo WHERE sim_regra_id= " & regraID _
                        & " AND sim_sequencia=" & dtgAnexos.Item("sequencia", dtgAnexos.CurrentCell.RowIndex).Tag

                Dim cmd As New NpgsqlCommand
                cmd.CommandText = strSQL
                cmd.Connection = cn

                cmd.ExecuteNonQuery()
            End Using
            ' Remaining rows keep their labels and Tags. Both previews are hidden because the one
            ' shown may belong to the removed attachment.
            dtgAnexos.Rows.RemoveAt(dtgAnexos.CurrentCell.RowIndex)
            Me.pbxPreview.Visible = False
            Me.pdfPreview.Visible = False
            MsgBox("Anexo excluído com sucesso.")

        End If


    End Sub


    Private Sub dtgAnexos_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgAnexos.CellClick
        If e.RowIndex < 0 Then Exit Sub

        ' Every column except the last shows an inline preview, and the last column opens the file
        ' in an external program.
        If e.ColumnIndex < dtgAnexos.ColumnCount - 1 Then

            ' Together with the name appended later, this builds paths such as
            ' C:\Temp\anexoanexo.pdf. The same file is overwritten on every click with the same
            ' extension.
            Dim caminhoSaveTemp As String = System.IO.Path.GetTempPath & "anexo"
            Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
                cn.Open()

                Dim cmd As New NpgsqlCommand("SELECT sim_anexo FROM sim_regra_royalties_produto_anexo WHERE sim_regra_id=" & regraID _
                                             & " AND sim_sequencia=" & dtgAnexos.Item("sequencia", e.RowIndex).Tag, cn)
                ' TryCast yields Nothing when the scalar is not a byte array, for example when no
                ' row matches.
                Me.bytes = TryCast(cmd.ExecuteScalar, Byte())
            End Using

            If dtgAnexos.Item("extensao", e.RowIndex).Value = "jpg" Then
                Dim strm As New System.IO.MemoryStream(Me.bytes)
                Me.pbxPreview.Image = System.Drawing.Image.FromStream(strm)
                Me.pbxPreview.Visible = True
                Me.pdfPreview.Visible = False
            ElseIf dtgAnexos.Item("extensao", e.RowIndex).Value = "pdf" Then
                ' The PDF viewer loads from a file path, so the bytes are written to the temp file
                ' first.
                File.WriteAllBytes(caminhoSaveTemp & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value, Me.bytes)
                Dim pdfinfo = New System.IO.FileInfo(caminhoSaveTemp & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value)
                Dim numBytes As Long = pdfinfo.Length
                Dim FS As New FileStream(caminhoSaveTemp & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value, FileMode.Open, FileAccess.Read)
                Dim br As New BinaryReader(FS)
                br.Close()
                FS.Close()
                Me.pdfPreview.LoadFile(caminhoSaveTemp & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value)
                Me.pdfPreview.Visible = True
                Me.pbxPreview.Visible = False
            End If
        Else
            Dim caminhoSaveTemp As String = System.IO.Path.GetTempPath & "anexo"
            Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
                cn.Open()

                Dim cmd As New NpgsqlCommand("SELECT sim_anexo FROM sim_regra_royalties_produto_anexo WHERE sim_regra_id=" & regraID _
                                             & " AND sim_sequencia=" & dtgAnexos.Item("sequencia", e.RowIndex).Tag, cn)
                Me.bytes = TryCast(cmd.ExecuteScalar, Byte())
            End Using

            File.WriteAllBytes(caminhoSaveTemp & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value, Me.bytes)
            ' Opens the temp file with whatever program the system associates with its extension.
            Process.Start(caminhoSaveTemp & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value)
        End If
    End Sub
End Class
