' Lists, adds, removes and previews JPG or PDF attachments that are stored as binary data in
' sim_regra_royalties_tipo_nota_anexo for the rule in regraID. The caller must set regraID before
' the form loads. Load fills the grid with each attachment's database sequence, kept in the cell
' Tag, and its extension, then simulates a click on the first row so it is previewed. Adding
' stores a file's bytes under the next sequence number and appends a row. Removing deletes the
' record whose sequence is in the selected row's Tag. Clicks fetch the bytes again from the
' database, and the bytes field is overwritten by each add or click.
Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports Npgsql

Public Class frmAnexosRegraTipoNota

    ''' <summary>
    ''' Every query filters on this rule, so it must be assigned before Load runs.
    ''' </summary>
    Public regraID As Integer
    Dim strSQL As String
    ''' <summary>
    ''' Holds the content of the last attachment read from disk or the database; it is shared by the
    ''' handlers and is not kept per row.
    ''' </summary>
    Dim bytes As Byte()

    Private Sub frmAnexos_Load(sender As Object, e As EventArgs) Handles Me.Load
        dtgAnexos.Rows.Clear()
        dtgAnexos.ReadOnly = True

        dtgAnexos.AllowUserToAddRows = False
        dtgAnexos.AllowUserToResizeRows = False
        dtgAnexos.RowHeadersVisible = False

        'consultar tabela de dados

        strSQL = "SELECT sim_sequencia, sim_extensao FROM sim_regra_royalties_tipo_nota_anexo WHERE sim_regra_id=" & regraID & " AND sim_anexo IS NOT NULL"

        ' The query skips records whose sim_anexo is null, so only attachments with content are
        ' listed.
        Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
            cn.Open()
            Using rs As IDataReader = getReader(cn, strSQL)
                Do While rs.Read
                    dtgAnexos.Rows.Add()
                    ' The label comes from the row's position while the Tag holds the stored
                    ' sequence, so sequences 1 and 3 appear as ANEXO 1 and ANEXO 2.
                    dtgAnexos.Item("sequencia", dtgAnexos.RowCount - 1).Value = "ANEXO " & dtgAnexos.RowCount
                    dtgAnexos.Item("sequencia", dtgAnexos.RowCount - 1).Tag = mCInt(rs!sim_sequencia)
                    dtgAnexos.Item("extensao", dtgAnexos.RowCount - 1).Value = "" & rs!sim_extensao
                Loop
            End Using
        End Using


        ' Without the edit permission the grid can still be viewed, but adding and removing are
        ' disabled.
        If Not validaPermissao("royaltyProductRule_edit") Then
            btnAdicionar.Enabled = False
            btnRemover.Enabled = False
        End If

        'EXIBIR AREA PREVIEW
        pbxPreview.Visible = True
        pdfPreview.Visible = False

        ' Passing column 0 and row 0 takes the in-form preview branch of the click handler; on an
        ' empty grid there is no row 0, so the call is skipped.
        If dtgAnexos.RowCount > 0 Then
            Call dtgAnexos_CellClick(Nothing, New DataGridViewCellEventArgs(0, 0))
        End If

    End Sub

    Private Sub btnAdicionar_Click(sender As Object, e As EventArgs) Handles btnAdicionar.Click

        ' The limit counts grid rows, which stay in step with this rule's records through Load,
        ' add and remove.
        If dtgAnexos.RowCount >= 3 Then
            MsgBox("São permitidos apenas 3 anexos por regra.", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If

        Dim caminhoArquivo As String
        caminhoArquivo = RetornaCaminhoArquivo()
        ' An empty path is treated as the user cancelling the file choice.
        If caminhoArquivo = "" Then Exit Sub

        'VALIDAR TAMANHO ARQUIVO
        Dim fi As New FileInfo(caminhoArquivo)
        ' Files larger than 1,000,000 bytes are rejected before any content is read.
        If fi.Length > 1000000 Then
            MsgBox("O tamanho do arquivo não pode ser superior a 200kb.", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If

        Dim extensao As String
        ' For example, "Foto.JPEG" becomes "jpeg" and then "jpg", so both spellings are stored as
        ' the "jpg" value that the click handler compares against.
        extensao = Path.GetExtension(caminhoArquivo).TrimStart("."c).ToLowerInvariant()
        If extensao = "jpeg" Then extensao = "jpg"

        If extensao = "jpg" Then
            Dim imagemAnterior As Image = pbxPreview.Image
            ' The previous image is disposed only after the replacement is shown. The stored bytes
            ' are the image re-encoded as JPEG, not the original file bytes.
            pbxPreview.Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(caminhoArquivo)))
            If imagemAnterior IsNot Nothing Then imagemAnterior.Dispose()
            Dim MS As New MemoryStream
            pbxPreview.Image.Save(MS, System.Drawing.Imaging.ImageFormat.Jpeg)
            bytes = MS.ToArray

            pbxPreview.Visible = True
            pdfPreview.Visible = False
        ElseIf extensao = "pdf" Then

            Dim fi2 As New FileInfo(caminhoArquivo)
            Dim v_size As Long = fi2.Length

            ' A PDF is stored byte for byte, reading the length given by FileInfo.
            Using fs As New FileStream(caminhoArquivo, FileMode.Open, FileAccess.Read)
                Using br As New BinaryReader(fs)
                    bytes = br.ReadBytes(v_size)
                End Using
            End Using
            'LOAD FILE
            pdfPreview.LoadFile(caminhoArquivo)

            pbxPreview.Visible = False
            pdfPreview.Visible = True
        Else
            MsgBox("O arquivo deve estar no formato jpg ou pdf.", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If

        ' The next sequence is the rule's highest plus one; existing sequences 1 and 3 give 4.
        strSQL = "SELECT MAX(sim_sequencia) FROM sim_regra_royalties_tipo_nota_anexo WHERE sim_regra_id=" & regraID
        Dim sequencia As Integer = 0
        Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
            cn.Open()
            Using rs As IDataReader = getReader(cn, strSQL)
                Do While rs.Read
                    sequencia = mCInt(rs(0))
                Loop
            End Using
        End Using

        sequencia = sequencia + 1

        'SALVAR NO BANCO DE DADOS
        Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
            cn.Open()
            Dim command As NpgsqlCommand = New NpgsqlCommand("INSERT INTO  sim_regra_royalties_tipo_nota_anexo (sim_regra_id, sim_sequencia, sim_anexo, sim_extensao) VALUES (" & regraID & ", " & sequencia & ", @anexo, " & cSQLString(extensao) & ")", cn)
            ' The content is passed as the @anexo parameter, so the binary data is not placed in
            ' the SQL text.
            command.Parameters.AddWithValue("@anexo", bytes)
            command.ExecuteNonQuery()
        End Using

        ' The row is appended only after the insert, with the same sequence in its Tag, so later
        ' clicks and removals address the new record.
        dtgAnexos.Rows.Add()
        dtgAnexos.Item("sequencia", dtgAnexos.RowCount - 1).Tag = sequencia
        dtgAnexos.Item("sequencia", dtgAnexos.RowCount - 1).Value = "ANEXO " & dtgAnexos.RowCount
        dtgAnexos.Item("extensao", dtgAnexos.RowCount - 1).Value = extensao


        MsgBox("Anexo incluído com sucesso.")


    End Sub

    Private Sub btnRemover_Click(sender As Object, e As EventArgs) Handles btnRemover.Click

        ' Without a current cell there is no row to delete.
        If dtgAnexos.CurrentCell Is Nothing Then Exit Sub

        If MsgBox("Deseja remover este anexo?", MsgBoxStyle.YesNo, "Confirma") = MsgBoxResult.Yes Then

            'Remover do Banco de Dados
            strSQL = "DELETE FROM sim_regra_royalties_tipo_nota_anexo WHERE sim_regra_id= " & regraID & " AND sim_sequencia=" & dtgAnexos.Item("sequencia", dtgAnexos.CurrentCell.RowIndex).Tag

            ' The delete targets the record whose sequence is in the Tag of the current cell's
            ' row.
            Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
                conn.Open()
                Dim command As New NpgsqlCommand()
                command.CommandText = strSQL
                command.Connection = conn
                command.ExecuteNonQuery()
            End Using

            'Remover Anexo do Datagridview
            dtgAnexos.Rows.RemoveAt(dtgAnexos.CurrentCell.RowIndex)

            ' Both previews are hidden because the removed attachment may be the one shown, and no
            ' other row is selected for preview.
            pbxPreview.Visible = False
            pdfPreview.Visible = False

            MsgBox("Anexo excluído com sucesso.")
        End If


    End Sub

    Private Sub dtgAnexos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgAnexos.CellClick

        ' Header clicks arrive with RowIndex -1 and are ignored.
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        ' Every column except the last previews inside the form; the last column opens the file
        ' externally.
        If e.ColumnIndex < dtgAnexos.ColumnCount - 1 Then
            ' The final name joins this base with "anexo." plus the extension, giving
            ' "anexoanexo.pdf" in the temp folder, so each PDF preview overwrites the same file.
            Dim path As String = System.IO.Path.GetTempPath & "anexo"

            Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
                cn.Open()
                Dim command As NpgsqlCommand = New NpgsqlCommand("SELECT sim_anexo FROM sim_regra_royalties_tipo_nota_anexo WHERE sim_regra_id=" & regraID & " AND sim_sequencia=" & dtgAnexos.Item("sequencia", e.RowIndex).Tag, cn)

                ' TryCast yields Nothing when the scalar is not a byte array, for example when no
                ' record matches.
                bytes = TryCast(command.ExecuteScalar, Byte())
            End Using

            ' The extension text in the grid chooses the viewer; any other value leaves the
            ' current preview unchanged.
            If dtgAnexos.Item("extensao", e.RowIndex).Value = "jpg" Then
                Dim stream As Stream = New MemoryStream(bytes)
                Dim imagemAnterior As Image = pbxPreview.Image
                pbxPreview.Image = Image.FromStream(stream)
                If imagemAnterior IsNot Nothing Then imagemAnterior.Dispose()

                pbxPreview.Visible = True
                pdfPreview.Visible = False
            ElseIf dtgAnexos.Item("extensao", e.RowIndex).Value = "pdf" Then

                ' The PDF viewer loads from a path, so the bytes are written to the temp file
                ' first.
                File.WriteAllBytes(path & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value, bytes)
                Dim fi2 As New FileInfo(path & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value)
                Dim v_size As Long = fi2.Length
                Dim fs As New FileStream(path & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value, FileMode.Open, FileAccess.Read)
                Dim br As New BinaryReader(fs)
                br.Close()
                fs.Close()
                'LOAD FILE
                pdfPreview.LoadFile(path & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value)

                pdfPreview.Visible = True
                pbxPreview.Visible = False
            End If
        Else
            'ABRIR ANEXO EM APP EXTERNO

            Dim path As String = System.IO.Path.GetTempPath & "anexo"

            'RECUPERAR IMAGEM BANCO
            Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
                cn.Open()
                Dim command As NpgsqlCommand = New NpgsqlCommand("SELECT sim_anexo FROM sim_regra_royalties_tipo_nota_anexo WHERE sim_regra_id=" & regraID & " AND sim_sequencia=" & dtgAnexos.Item("sequencia", e.RowIndex).Tag, cn)

                bytes = TryCast(command.ExecuteScalar, Byte())
            End Using

            ' The extension is kept in the file name so Process.Start opens the file with the
            ' program associated with its type.
            File.WriteAllBytes(path & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value, bytes)

            Process.Start(path & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value)

        End If

    End Sub


End Class
