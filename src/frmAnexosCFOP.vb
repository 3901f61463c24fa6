' Manages the JPG and PDF attachments stored in table sim_cfop_attach for the single CFOP whose id
' the caller places in idCFOP before the form loads. On load, the existing attachments fill the
' grid, and the grid shows at most three of them. Each row keeps its database sequence in the Tag
' of its "sequencia" cell, and every delete and fetch keys on that Tag. Adding reads a file,
' inserts it under the next sequence and appends a row, while removing deletes the current row's
' record. Clicking a row fetches the stored bytes into the shared bytes field and then shows them
' in the picture box or PDF viewer, or opens them externally.
Imports Npgsql
Imports System
Imports System.Drawing
Imports System.Drawing.Bitmap
Imports System.Drawing.Image
Imports System.Drawing.Drawing2D
Imports System.Drawing.Color
Imports System.Drawing.Imaging
Imports System.ComponentModel
Imports System.Security.Cryptography
Imports System.Data
Imports System.IO

Public Class frmAnexosCFOP
    ''' <summary>
    ''' Read by AdicionaParametroCFOP for every query, so it must be set before the form is shown.
    ''' </summary>
    Public idCFOP As String
    Public acao As String
    Public oFileInfoCollection() As FileInfo
    Dim strSQL As String

    ''' <summary>
    ''' Shared buffer overwritten by both adding and previewing; it holds whichever attachment was
    ''' handled last.
    ''' </summary>
    Dim bytes() As Byte

    Private Sub frmAnexos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' When acao is "B" the grid stays empty and the edit permission check is skipped.
        If acao <> "B" Then

            dtgAnexos.Rows.Clear()

            dtgAnexos.ReadOnly = True
            dtgAnexos.AllowUserToAddRows = False
            dtgAnexos.AllowUserToResizeRows = False
            dtgAnexos.RowHeadersVisible = False

            Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
                cn.Open()
                ' Preenche os anexos já existentes
                strSQL = "SELECT sequence, extension FROM sim_cfop_attach WHERE cfop_id=@cfop_id AND attach IS NOT NULL"

                Dim cmdAnexos As New Npgsql.NpgsqlCommand(strSQL, cn)
                AdicionaParametroCFOP(cmdAnexos)
                Dim dr As IDataReader = cmdAnexos.ExecuteReader()
                Do While dr.Read
                    dtgAnexos.Rows.Add()
                    ' The label counts grid rows at the moment of adding, so it is a position
                    ' rather than the stored sequence; the sequence goes in the Tag below.
                    dtgAnexos.Item("sequencia", dtgAnexos.RowCount - 1).Value = "ANEXO " & dtgAnexos.RowCount
                    dtgAnexos.Item("sequencia", dtgAnexos.RowCount - 1).Tag = mCInt(dr("sequence"))
                    dtgAnexos.Item("extensao", dtgAnexos.RowCount - 1).Value = "" & dr("extension")
                Loop
                dr.Close()
            End Using

            If validaPermissao("cfop_edit") = False Then
                btnAdicionar.Enabled = False
                btnRemover.Enabled = False
            End If

            pbxPreview.Visible = True
            pdfPreview.Visible = False

            ' Column 0 lies before the last column of the two-column grid, so this shows the first
            ' attachment in a preview pane instead of opening it externally.
            If dtgAnexos.RowCount > 0 Then Call dtgAnexos_CellClick(Nothing, New DataGridViewCellEventArgs(0, 0))
        End If
    End Sub

    Private Sub btnAdicionar_Click(sender As Object, e As EventArgs) Handles btnAdicionar.Click
        ' The limit counts grid rows, which mirror the records with a non-null attach for this
        ' CFOP.
        If dtgAnexos.RowCount >= 3 Then
            MsgBox("São permitidos apenas 3 anexos por CFOP.", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If

        ' Escolher um arquivo
        Dim csfile As String = RetornaCaminhoArquivo()
        If csfile = "" Then Exit Sub

        ' Checar limite de 300 kb
        Dim oFileInfo As New FileInfo(csfile)
        ' Only sizes above 310000 bytes are rejected, so a file of exactly 310000 bytes is
        ' accepted.
        If oFileInfo.Length > 310000 Then
            MsgBox("O tamanho do arquivo não pode ser superior a 300kb.", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If


        ' The type is the file's extension and keeps its case, so "foto.JPG" is stored as "JPG"
        ' and "foto.jpeg" as "jpg".
        Dim extensao As String = System.IO.Path.GetExtension(csfile).TrimStart("."c)
        If UCase(extensao) = "JPEG" Then extensao = "jpg"


        If UCase(extensao) = "JPG" Then
            ' Se for jpg, armazena o bitstream dela
            TrocaImagemPreview(System.Drawing.Image.FromStream(New MemoryStream(System.IO.File.ReadAllBytes(csfile))))
            Dim ms As New MemoryStream
            ' salva a image no memory stream
            pbxPreview.Image.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
            bytes = ms.ToArray

            ' exibe a imagem
            pbxPreview.Visible = True
            pdfPreview.Visible = False

        ElseIf UCase(extensao) = "PDF" Then
            ' Se for pdf, chamar a classe do adobe e carrega o bitstream
            Dim oFileInfo2 As New FileInfo(csfile)
            Dim lt As Long = oFileInfo2.Length
            Dim oFileStream As New FileStream(csfile, FileMode.Open, FileAccess.Read)
            Dim oBinaryReader As New BinaryReader(oFileStream)
            ' The 310000-byte limit checked above keeps the length well within Integer range for
            ' CInt.
            bytes = oBinaryReader.ReadBytes(CInt(lt))
            oBinaryReader.Close()
            oFileStream.Close()

            pdfPreview.LoadFile(csfile)
            pbxPreview.Visible = False
            pdfPreview.Visible = True

        Else
            MsgBox("O arquivo deve estar no formato jpg ou pdf.", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If


        ' Grava o registro
        Dim sequencia As Integer = 0
        ' The file has already been read and previewed, so a failure here leaves the preview
        ' changed but the grid untouched.
        Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
            cn.Open()
            strSQL = "SELECT MAX(sequence) FROM sim_cfop_attach WHERE cfop_id=@cfop_id"
            Dim cmdMax As New Npgsql.NpgsqlCommand(strSQL, cn)
            AdicionaParametroCFOP(cmdMax)
            Dim dr As IDataReader = cmdMax.ExecuteReader()
            sequencia = 0
            Do While dr.Read
                sequencia = mCInt(dr(0))
            Loop
            dr.Close()
            ' MAX covers every record of the CFOP, including any with a null attach, so existing
            ' sequences 1 and 3 give 4 even though the grid shows fewer rows.
            sequencia += 1
            ' The sequence and the extension are concatenated into the SQL text, while cfop_id and
            ' the file bytes go in as parameters.
            Dim cmd As New Npgsql.NpgsqlCommand("INSERT INTO  sim_cfop_attach (cfop_id,  sequence, attach, extension) VALUES (@cfop_id, " & sequencia & ", @anexo, " & cSQLString(extensao) & ")", cn)
            AdicionaParametroCFOP(cmd)
            cmd.Parameters.AddWithValue("@anexo", bytes)
            cmd.ExecuteNonQuery()
        End Using
        ' The row is added only after the insert succeeds; with two rows already present, RowCount
        ' becomes 3 and the label reads "ANEXO 3".
        dtgAnexos.Rows.Add()
        dtgAnexos.Item("sequencia", dtgAnexos.RowCount - 1).Tag = sequencia
        dtgAnexos.Item("sequencia", dtgAnexos.RowCount - 1).Value = "ANEXO " & dtgAnexos.RowCount
        dtgAnexos.Item("extensao", dtgAnexos.RowCount - 1).Value = extensao

        MsgBox("Anexo incluído com sucesso.")
    End Sub

    Private Sub btnRemover_Click(sender As Object, e As EventArgs) Handles btnRemover.Click
        If dtgAnexos.RowCount > 0 Then
            If MsgBox("Deseja remover este anexo?", MsgBoxStyle.YesNo, "Confirma") = MsgBoxResult.Yes Then
                Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
                    cn.Open()
                    strSQL = "DELETE FROM sim_cfop_attach WHERE cfop_id=@cfop_id AND sequence=@sequence"
                    Dim cmd As New Npgsql.NpgsqlCommand
                    cmd.CommandText = strSQL
                    cmd.Connection = cn
                    AdicionaParametroCFOP(cmd)
                    ' The Tag of the current row, not its label, picks the record to delete.
                    cmd.Parameters.AddWithValue("@sequence", dtgAnexos.Item("sequencia", dtgAnexos.CurrentCell.RowIndex).Tag)
                    cmd.ExecuteNonQuery()
                End Using
                dtgAnexos.Rows.RemoveAt(dtgAnexos.CurrentCell.RowIndex)
                pbxPreview.Visible = False
                pdfPreview.Visible = False
                MsgBox("Anexo excluído com sucesso.")
            End If
        End If
    End Sub

    Private Sub dtgAnexos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgAnexos.CellClick

        If e.RowIndex < 0 Then Exit Sub

        ' Any column before the last previews inside the form, while a click in the last column
        ' opens the file in the application associated with its extension.
        If e.ColumnIndex < dtgAnexos.ColumnCount - 1 Then

            ' Abre o anexo em uma das telas de preview

            Dim path As String = System.IO.Path.GetTempPath & "anexo"

            Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
                cn.Open()
                Dim cmd As New Npgsql.NpgsqlCommand("SELECT attach FROM sim_cfop_attach WHERE cfop_id=@cfop_id AND sequence=@sequence", cn)
                AdicionaParametroCFOP(cmd)
                cmd.Parameters.AddWithValue("@sequence", dtgAnexos.Item("sequencia", e.RowIndex).Tag)
                ' TryCast yields Nothing when no row matches or the column is not a byte array.
                bytes = TryCast(cmd.ExecuteScalar(), Byte())
            End Using

            ' Both the jpg and the pdf comparisons ignore case.
            If UCase(dtgAnexos.Item("extensao", e.RowIndex).Value) = "JPG" Then
                ' The stream is left open because an image built with Image.FromStream needs its
                ' stream for as long as the image lives.
                Dim ms As Stream = New MemoryStream(bytes)
                TrocaImagemPreview(System.Drawing.Image.FromStream(ms))
                pbxPreview.Visible = True
                pdfPreview.Visible = False
            ElseIf UCase(dtgAnexos.Item("extensao", e.RowIndex).Value) = "PDF" Then
                ' The viewer loads from a path, so the PDF bytes go to the temporary file first.
                System.IO.File.WriteAllBytes(path & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value, bytes)
                Dim oFileInfo2 As New FileInfo(path & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value)
                Dim lt As Long = oFileInfo2.Length
                Dim oFileStream As New FileStream(path & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value, FileMode.Open, FileAccess.Read)
                Dim oBinaryReader As New BinaryReader(oFileStream)
                oBinaryReader.Close()
                oFileStream.Close()


                pdfPreview.LoadFile(path & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value)
                pdfPreview.Visible = True
                pbxPreview.Visible = False
            End If
        Else
            ' Abre o anexo na aplicação default
            Dim path As String = System.IO.Path.GetTempPath & "anexo"
            Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
                cn.Open()
                Dim cmd As New Npgsql.NpgsqlCommand("SELECT attach FROM sim_cfop_attach WHERE cfop_id=@cfop_id AND sequence=@sequence", cn)
                AdicionaParametroCFOP(cmd)
                cmd.Parameters.AddWithValue("@sequence", dtgAnexos.Item("sequencia", e.RowIndex).Tag)
                bytes = TryCast(cmd.ExecuteScalar(), Byte())
            End Using
            System.IO.File.WriteAllBytes(path & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value, bytes)
            ' Process.Start on a file path hands it to the shell, which picks the program
            ' registered for the extension.
            Process.Start(path & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value)

        End If

    End Sub

    ''' <summary>
    ''' Swaps the preview image first and then disposes the old one, so the picture box never holds
    ''' a disposed image and repeated previews release their memory.
    ''' </summary>
    Private Sub TrocaImagemPreview(img As System.Drawing.Image)
        Dim anterior As System.Drawing.Image = pbxPreview.Image
        pbxPreview.Image = img
        If anterior IsNot Nothing Then anterior.Dispose()
    End Sub

    Private Sub AdicionaParametroCFOP(cmd As Npgsql.NpgsqlCommand)
        ' The Unknown type sends the string untyped and lets PostgreSQL infer the cfop_id type
        ' from the column it is compared with or inserted into.
        Dim p As New Npgsql.NpgsqlParameter("@cfop_id", NpgsqlTypes.NpgsqlDbType.Unknown)
        p.Value = idCFOP
        cmd.Parameters.Add(p)
    End Sub
End Class
