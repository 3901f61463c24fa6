' Lists, previews, adds and removes up to three JPG or PDF attachments stored as bytes in a
' PostgreSQL table, keyed by the rule in regraID and a per-rule sequence number. Load fills the
' grid, keeps each row's database sequence in its first cell's Tag, and then fakes a click on the
' first row to preview it. Adding reads the file, previews it, inserts it under the next sequence
' and appends a grid row. Removing deletes by that Tag. Clicking a cell fetches the bytes again
' and either previews them or, in the last column, opens them in an external program. regraID must
' be set before the form loads.
Imports System.IO
Imports Npgsql

Public Class frmAnexosRegraCliente

    ''' <summary>
    ''' Every query filters on this value, so it must be assigned before Load runs; left at its
    ''' default of 0, the form works against rule 0.
    ''' </summary>
    Public regraID As Integer
    Dim strSQL As String
    ''' <summary>
    ''' Holds the most recently read or fetched attachment; adding writes it into the INSERT, and
    ''' each cell click overwrites it with the stored copy.
    ''' </summary>
    Dim bytes() As Byte

    Private Sub frmAnexos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dtgAnexos.Rows.Clear()
        dtgAnexos.ReadOnly = True
        dtgAnexos.AllowUserToAddRows = False
        dtgAnexos.AllowUserToResizeRows = False
        dtgAnexos.RowHeadersVisible = False

        Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
            cn.Open()
            ' Rows with a null attachment are skipped. Labels number rows by position, not by
            ' sequence: with stored sequences 2 and 3, the rows show ANEXO 1 and ANEXO 2, and
            ' their Tags keep 2 and 3.
            strSQL = "SELECT sim_sequencia, sim_extensao FROM sim_regra_royalties_cliente_anexo WHERE sim_regra_id=" & regraID & " AND sim_anexo IS NOT NULL"
            Dim DR As IDataReader = getReader(cn, strSQL)
            Do While DR.Read
                dtgAnexos.Rows.Add()
                dtgAnexos.Item("sequencia", dtgAnexos.RowCount - 1).Value = "ANEXO " & dtgAnexos.RowCount
                ' The Tag, not the label, is what removal and preview use to find the database
                ' row.
                dtgAnexos.Item("sequencia", dtgAnexos.RowCount - 1).Tag = mCInt(DR("sim_sequencia"))
                dtgAnexos.Item("extensao", dtgAnexos.RowCount - 1).Value = "" & DR("sim_extensao")
            Loop
            DR.Close()
        End Using

        If Not validaPermissao("royaltyClientRule_edit") Then
            btnAdicionar.Enabled = False
            btnRemover.Enabled = False
        End If

        pbxPreview.Visible = True
        pdfPreview.Visible = False

        If dtgAnexos.RowCount > 0 Then
            ' The handler reads only e, so Nothing is enough as sender; column 0 is not the last
            ' column, so this previews instead of opening a file.
            dtgAnexos_CellClick(Nothing, New DataGridViewCellEventArgs(0, 0))
        End If
    End Sub

    Private Sub btnAdicionar_Click(sender As Object, e As EventArgs) Handles btnAdicionar.Click
        ' The limit counts grid rows, which mirror the non-null attachments loaded for this rule.
        If dtgAnexos.RowCount >= 3 Then
            MsgBox("São permitidos apenas 3 anexos por regra.", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If

        Dim path As String = RetornaCaminhoArquivo()
        ' An empty path ends the add with nothing changed.
        If path = "" Then Exit Sub

        Dim file As New FileInfo(path)
        If file.Length > 1000000 Then
            MsgBox("O tamanho do arquivo não pode ser superior a 200kb.", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If

        ' For example "Foto.JPEG" gives "jpeg", which becomes "jpg", so both spellings are stored
        ' as one extension.
        Dim extensao As String = System.IO.Path.GetExtension(path).TrimStart("."c).ToLowerInvariant()
        If extensao = "jpeg" Then extensao = "jpg"

        If extensao = "jpg" Then
            ' The old image is disposed only after the new one is assigned, so the picture box
            ' never shows a disposed image.
            Dim imagemAnterior As Image = pbxPreview.Image
            pbxPreview.Image = Image.FromStream(New MemoryStream(System.IO.File.ReadAllBytes(path)))
            If imagemAnterior IsNot Nothing Then imagemAnterior.Dispose()
            ' The stored bytes are the decoded image re-encoded as JPEG, not the file's original
            ' bytes.
            Dim ms As New MemoryStream()
            pbxPreview.Image.Save(ms, Imaging.ImageFormat.Jpeg)
            bytes = ms.ToArray()
            pbxPreview.Visible = True
            pdfPreview.Visible = False
        ElseIf extensao = "pdf" Then
            Dim info As New FileInfo(path)
            Dim numBytes As Long = info.Length
            Dim fStream As New FileStream(path, FileMode.Open, FileAccess.Read)
            Dim br As New BinaryReader(fStream)

            bytes = br.ReadBytes(numBytes)

            br.Close()
            fStream.Close()

            pdfPreview.LoadFile(path)
            pbxPreview.Visible = False
            pdfPreview.Visible = True
        Else
            MsgBox("O arquivo deve estar no formato jpg ou pdf.", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If

        Dim sequencia As Integer = 0
        Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
            cn.Open()

            ' The maximum covers every row of the rule, so gaps are not reused: with sequences 1
            ' and 3 left, the new one is 4.
            strSQL = "SELECT MAX(sim_sequencia) FROM sim_regra_royalties_cliente_anexo WHERE sim_regra_id=" & regraID
            Dim DR As IDataReader = getReader(cn, strSQL)
            Do While DR.Read
                sequencia = mCInt(DR(0))
            Loop
            DR.Close()
            sequencia = sequencia + 1

            ' The attachment goes in as the @anexo parameter, so the binary data is never turned
            ' into text.
            Dim cmd As NpgsqlCommand = New NpgsqlCommand("INSERT INTO  sim_regra_royalties_cliente_anexo (sim_regra_id, sim_sequencia, sim_anexo, sim_extensao) VALUES (" & CStr(regraID) & ", " & CStr(sequencia) & ", @anexo, " & cSQLString(extensao) & ")", cn)
            cmd.Parameters.AddWithValue("@anexo", bytes)
            cmd.ExecuteNonQuery()
        End Using

        dtgAnexos.Rows.Add()
        dtgAnexos.Item("sequencia", dtgAnexos.RowCount - 1).Tag = sequencia
        ' The row is added first, so with two rows already present the new one is labelled ANEXO
        ' 3.
        dtgAnexos.Item("sequencia", dtgAnexos.RowCount - 1).Value = "ANEXO " & dtgAnexos.RowCount
        dtgAnexos.Item("extensao", dtgAnexos.RowCount - 1).Value = extensao
        MsgBox("Anexo incluído com sucesso.")
    End Sub

    Private Sub btnRemover_Click(sender As Object, e As EventArgs) Handles btnRemover.Click
        If dtgAnexos.CurrentCell Is Nothing Then Exit Sub
        If MsgBox("Deseja remover este anexo?", MsgBoxStyle.YesNo, "Confirma") = MsgBoxResult.Yes Then
            Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
                cn.Open()
                strSQL = "DELETE FROM sim_regra_royalties_cliente_anexo WHERE sim_regra_id= " & CStr(regraID) & " AND sim_sequencia=@sequencia"
                Dim cmd As New NpgsqlCommand
                cmd.CommandText = strSQL
                cmd.Connection = cn
                cmd.Parameters.AddWithValue("@sequencia", dtgAnexos.Item("sequencia", dtgAnexos.CurrentCell.RowIndex).Tag)
                cmd.ExecuteNonQuery()
            End Using
            ' The preview is hidden afterwards because it may still be showing the deleted
            ' attachment.
            dtgAnexos.Rows.RemoveAt(dtgAnexos.CurrentCell.RowIndex)
            pbxPreview.Visible = False
            pdfPreview.Visible = False
            MsgBox("Anexo excluído com sucesso.")
        End If
    End Sub

    Private Sub dtgAnexos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgAnexos.CellClick
        ' A header click has row index -1 and has no attachment behind it.
        If e.RowIndex < 0 Then Exit Sub

        ' The last column opens the file in an external program; every other column previews it
        ' inside the form.
        If e.ColumnIndex < dtgAnexos.ColumnCount - 1 Then
            ' The path becomes the temp folder plus "anexo", a unique suffix and "anexo.<ext>", for
            ' example "...\Temp\anexo<suffix>anexo.pdf". Every preview or open writes its own
            ' file.
            Dim filename As String = System.IO.Path.GetTempPath & "anexo" & Guid.NewGuid().ToString("N")

            Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
                cn.Open()
                Dim pgcmd As New NpgsqlCommand("SELECT sim_anexo FROM sim_regra_royalties_cliente_anexo WHERE sim_regra_id=" & CStr(regraID) & " AND sim_sequencia=@sequencia", cn)
                pgcmd.Parameters.AddWithValue("@sequencia", dtgAnexos.Item("sequencia", e.RowIndex).Tag)
                ' TryCast yields Nothing when the result is not a byte array, for example when no
                ' row matches.
                bytes = TryCast(pgcmd.ExecuteScalar(), Byte())
            End Using

            ' The test uses the extension shown in the grid; any value other than "jpg" or "pdf"
            ' leaves the preview as it was.
            If dtgAnexos.Item("extensao", e.RowIndex).Value = "jpg" Then
                Dim ms As Stream = New MemoryStream(bytes)
                pbxPreview.Image = Image.FromStream(ms)
                pbxPreview.Visible = True
                pdfPreview.Visible = False
            ElseIf dtgAnexos.Item("extensao", e.RowIndex).Value = "pdf" Then
                ' The PDF viewer loads from a path, so the bytes are first written to a temporary
                ' file.
                System.IO.File.WriteAllBytes(filename & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value, bytes)

                Dim info As New FileInfo(filename & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value)
                Dim numBytes As Long = info.Length
                Dim fStream As New FileStream(filename & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value, FileMode.Open, FileAccess.Read)
                Dim br As New BinaryReader(fStream)
                br.Close()
                fStream.Close()

                pdfPreview.LoadFile(filename & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value)
                pdfPreview.Visible = True
                pbxPreview.Visible = False
            End If
        Else
            Dim filename As String = System.IO.Path.GetTempPath & "anexo" & Guid.NewGuid().ToString("N")

            Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
                cn.Open()
                Dim pgcmd As New NpgsqlCommand("SELECT sim_anexo FROM sim_regra_royalties_cliente_anexo WHERE sim_regra_id=" & CStr(regraID) & " AND sim_sequencia=@sequencia", cn)
                pgcmd.Parameters.AddWithValue("@sequencia", dtgAnexos.Item("sequencia", e.RowIndex).Tag)
                bytes = TryCast(pgcmd.ExecuteScalar(), Byte())
            End Using

            System.IO.File.WriteAllBytes(filename & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value, bytes)
            ' Starting a file path opens it with the program Windows associates with its
            ' extension.
            Process.Start(filename & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value)
        End If
    End Sub
End Class
