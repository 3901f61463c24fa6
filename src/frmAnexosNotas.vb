' Manages the attachments of one invoice, which are stored in the invoice_attach table. The Load
' handler lists them in a grid, the add and remove buttons insert or delete table rows, and a cell
' click fetches the stored bytes to preview or open them. Every invoice_attach query filters on
' licenciado, nota, serie and inscription, so the caller must set these fields before the form
' loads. The form-level bytes array is shared: adding and clicking both overwrite it, and
' DanfeAnexo inserts whatever it last held. On close, the grid's row count goes back to
' frmConsultaNotas.
Imports System.Data
Imports Npgsql
Imports System.IO
Imports System
Public Class frmAnexosNotas

    ''' <summary>
    ''' Together with nota, serie and inscription, identifies the invoice; every select, insert and
    ''' delete on invoice_attach filters on all four.
    ''' </summary>
    Public licenciado As Integer
    Public nota As String
    Public serie As String
    Public cnpj As String
    Public chaveEletronica As String
    ''' <summary>
    ''' When this equals "B", the Load handler leaves the grid empty and reads nothing; any other
    ''' value, including Nothing, lists the stored attachments.
    ''' </summary>
    Public acao As String
    ''' <summary>
    ''' Row index handed back to frmConsultaNotas when the form closes.
    ''' </summary>
    Public linhaSelecionado As Integer
    Public inscription As String
    ''' <summary>
    ''' Files that DanfeAnexo lists and inserts; it must be set before that call.
    ''' </summary>
    Public oFileInfoCollection As FileInfo()
    ''' <summary>
    ''' When True, gz attachments are rendered with the cancelled-invoice spreadsheet template.
    ''' </summary>
    Public cancelada As Boolean

#Region "Variaveis"
    Dim strSQL As String
    ''' <summary>
    ''' Last attachment content read or prepared; adding, clicking and DanfeAnexo all share it, so
    ''' each overwrites the previous value.
    ''' </summary>
    Dim bytes() As Byte
#End Region

#Region "Metodos"
    Private Sub frmAnexos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If acao <> "B" Then
            dtgAnexos.Rows.Clear()
            dtgAnexos.ReadOnly = True
            dtgAnexos.AllowUserToAddRows = False
            dtgAnexos.AllowUserToResizeRows = False
            dtgAnexos.RowHeadersVisible = False

            Using connection As NpgsqlConnection = ConexaoDB.GetConnection("")
                connection.Open()
                ' Only rows with non-null content are listed, sorted by extension descending, so
                ' pdf rows come before jpg rows, which come before gz rows.
                strSQL = "SELECT sequence, extension " & _
                     "FROM invoice_attach " & _
                     "WHERE licensed_id=" & licenciado & " AND " & _
                           "number=" & cSQLString(nota) & " AND " & _
                           "serie=" & cSQLString(serie) & " AND " & _
                           "inscription=" & cSQLString(inscription) & "  AND " & _
                           "attach IS NOT NULL " & _
                     "ORDER BY extension DESC"
                Dim rsc As IDataReader = getReader(connection, strSQL)
                While rsc.Read
                    dtgAnexos.Rows.Add()
                    ' After Rows.Add the new row is RowCount-1, so the label numbers rows by
                    ' position (the third row reads "ANEXO 3"), while the Tag holds the database
                    ' sequence that later queries use.
                    dtgAnexos.Item("sequencia", dtgAnexos.RowCount - 1).Value = "ANEXO " & dtgAnexos.RowCount
                    dtgAnexos.Item("sequencia", dtgAnexos.RowCount - 1).Tag = mCInt(rsc("sequence"))
                    dtgAnexos.Item("extensao", dtgAnexos.RowCount - 1).Value = "" & rsc("extension")
                End While
                rsc.Close()
            End Using

            ' Without the edit permission the list stays viewable, but adding and removing are
            ' disabled.
            If Not (validaPermissao("invoiceattach_edit")) Then
                btnAdicionar.Enabled = False
                btnRemover.Enabled = False
            End If


            '------------------------EXIBIR ARQUIVO MESMO SEM CLICAR----------------------------'
            If dtgAnexos.RowCount > 0 Then
                ' Column 0 is below the last column index, so this takes the preview branch for
                ' the first row rather than opening an external viewer.
                dtgAnexos_CellClick(Nothing, New DataGridViewCellEventArgs(0, 0))
            End If
            '-----------------------------------------------------------------------------------'
        End If
    End Sub

    Private Sub btnAdicionar_Click(sender As Object, e As EventArgs) Handles btnAdicionar.Click
        '----------------------VALIDAR QUANTIDADE DE ANEXOS-----------------------------------
        If dtgAnexos.RowCount >= 3 Then
            MsgBox("São permitidos apenas 3 anexos por nota fiscal.", MsgBoxStyle.Critical, "Erro")
            Exit Sub

        End If
        ' An empty path ends the add before any checks or database work.
        Dim y As String = RetornaCaminhoArquivo()
        If y = "" Then
            Exit Sub
        End If

        '----------------------VALIDAR TAMANHO DO ARQUIVO------------------------------------'
        Dim first As New System.IO.FileInfo(y)
        ' The limit is in bytes: a 409,999-byte file passes, while one of 410,001 bytes is refused
        ' before its content is read.
        If first.Length > 410000 Then
            MsgBox("O tamanho do arquivo não pode ser superior a 400kb.", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If

        Dim tipo As String
        ' The type is the file's extension. Only jpg (or jpeg, stored as "jpg") or pdf, in any
        ' case, pass.
        tipo = Path.GetExtension(y).TrimStart("."c)
        If UCase(tipo) = "JPEG" Then tipo = "jpg"
        '----------------------VALIDAR FORMATO------------------------------------------------'
        If UCase(tipo) = "JPG" Then
            ' The old image is disposed only after the new one is assigned, so the picture box
            ' never holds a disposed image.
            Dim imagemAnterior As Image = pbxPreview.Image
            pbxPreview.Image = Image.FromStream(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(y)))
            If imagemAnterior IsNot Nothing Then imagemAnterior.Dispose()
            Dim ms As New System.IO.MemoryStream()
            ' The stored bytes are the preview image re-encoded as JPEG, not the file's original
            ' bytes.
            pbxPreview.Image.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
            bytes = ms.ToArray()
            pbxPreview.Visible = True


        ElseIf UCase(tipo) = "PDF" Then
            Dim fi As System.IO.FileInfo
            fi = New System.IO.FileInfo(y)
            Dim size As Long
            size = fi.Length
            Dim fs As New FileStream(y, FileMode.Open, FileAccess.Read)
            Dim br As New BinaryReader(fs)
            ' The size check above keeps the length well inside Integer range for CInt.
            bytes = br.ReadBytes(CInt(size))
            br.Close()
            fs.Close()
            pbxPreview.Visible = False

        Else
            MsgBox("O arquivo deve estar no formato jpg ou pdf.", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If

        '--------------------ADICIONAR NO BANCO-----------------------------------------------'
        Dim fileID As Integer
        Using connection As NpgsqlConnection = ConexaoDB.GetConnection("")
            connection.Open()
            ' The next sequence is the largest stored for this invoice plus one. With sequences 1
            ' and 3 present, the new attachment gets 4, so a freed number is reused only if it was
            ' the highest.
            strSQL = "SELECT MAX(sequence) " & _
                     "FROM invoice_attach " & _
                     "WHERE licensed_id=" & licenciado & " AND " & _
                           "number=" & cSQLString(nota) & " AND " & _
                           "serie=" & cSQLString(serie) & " AND " & _
                           "inscription=" & cSQLString(inscription)
            Dim rs As IDataReader = getReader(connection, strSQL)
            fileID = 0
            While rs.Read
                fileID = mCInt(rs.Item(0))
            End While
            rs.Close()
            fileID += 1
            Dim commandInsertFile As New NpgsqlCommand("INSERT INTO  invoice_attach (licensed_id, number, serie, sequence, attach, extension,inscription) " & _
                                                       "VALUES (" & licenciado & ", " & cSQLString(nota) & ", " & cSQLString(serie) & ", " & fileID & _
                                                       ", @anexo, " & cSQLString(tipo) & ", " & cSQLString(inscription) & ")", connection)

            ' Only the content is passed as a parameter; the key values and extension are built
            ' into the command text through cSQLString.
            commandInsertFile.Parameters.AddWithValue("@anexo", bytes)
            commandInsertFile.ExecuteNonQuery()
        End Using

        dtgAnexos.Rows.Add()
        ' The Tag gets the same fileID that was inserted, so later clicks and removals address
        ' this row in the table.
        dtgAnexos.Item("sequencia", dtgAnexos.RowCount - 1).Tag = fileID
        dtgAnexos.Item("sequencia", dtgAnexos.RowCount - 1).Value = "ANEXO " & dtgAnexos.RowCount
        dtgAnexos.Item("extensao", dtgAnexos.RowCount - 1).Value = tipo

        MsgBox("Anexo incluído com sucesso.")


        ' With no electronic key yet, frmConsultaNotas is given licenciado through LicenciadoAnexo
        ' and then incluirChave is called on it.
        If chaveEletronica = "" Then
            Dim webServer As Object = New SimMasterIntegration.IntegrationClient
            frmConsultaNotas.LicenciadoAnexo = licenciado
            Call frmConsultaNotas.incluirChave()
        End If
    End Sub

    Private Sub btnRemover_Click(sender As Object, e As EventArgs) Handles btnRemover.Click

        ' An empty grid has no current row to delete.
        If dtgAnexos.RowCount <= 0 Then
            Exit Sub
        End If

        Dim resposta As Integer

        resposta = MsgBox("Deseja remover este anexo?", MsgBoxStyle.YesNo, "Confirma")

        If resposta = MsgBoxResult.Yes Then
            Using connection As NpgsqlConnection = ConexaoDB.GetConnection("")
                connection.Open()
                ' The sequence comes from the Tag of the current cell's row, so the selected row
                ' decides which record is deleted.
                strSQL = "DELETE FROM invoice_attach " & _
                         "WHERE licensed_id=" & licenciado & " AND " & _
                               "number=" & cSQLString(nota) & " AND " & _
                               "serie=" & cSQLString(serie) & " AND " & _
                               "sequence=" & dtgAnexos.Item("sequencia", dtgAnexos.CurrentCell.RowIndex).Tag & " AND " & _
                               "inscription=" & cSQLString(inscription)
                Dim command As New NpgsqlCommand
                command.CommandText = strSQL
                command.Connection = connection
                command.ExecuteNonQuery()
            End Using

            ' The remaining labels are not renumbered; their Tags still match the stored
            ' sequences.
            dtgAnexos.Rows.RemoveAt(dtgAnexos.CurrentCell.RowIndex)
            pbxPreview.Visible = False
            MsgBox("Anexo excluído com sucesso.")
        End If
    End Sub

    ''' <summary>
    ''' Fetches the clicked row's stored content by its Tag sequence and dispatches on extension. A
    ''' click in any column but the last previews it: jpg goes to the picture box, pdf is written to
    ''' a temp file, and gz is decompressed and passed to gerarDanfe with False. A click in the last
    ''' column hands pdf to Process.Start and renders gz through gerarDanfe with True.
    ''' </summary>
    Private Sub dtgAnexos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgAnexos.CellClick
        ' Header clicks give RowIndex -1 and are ignored.
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        ' Base temp name; with "anexo." and the extension appended below, the file becomes, for
        ' example, <temp>\anexoanexo.pdf, and every click reuses and overwrites that file.
        Dim arquivo As String = Path.GetTempPath() & "anexo"
        If e.ColumnIndex < dtgAnexos.ColumnCount - 1 Then
            Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
                conn.Open()
                Dim comm As New NpgsqlCommand("SELECT attach " &
                                              "FROM invoice_attach " &
                                              "WHERE licensed_id=" & licenciado & " AND " &
                                                    "number=" & cSQLString(nota) & " AND " &
                                                    "inscription=" & cSQLString(inscription) & " AND " &
                                                    "serie=" & cSQLString(serie) & " AND " &
                                                    "sequence=" & dtgAnexos.Item("sequencia", e.RowIndex).Tag, conn)
                ' TryCast leaves bytes as Nothing when the scalar is not a byte array.
                bytes = TryCast(comm.ExecuteScalar(), Byte())
            End Using

            ' Extensions are compared ignoring case, so "JPG" previews like "jpg".
            If LCase(dtgAnexos.Item("extensao", e.RowIndex).Value) = "jpg" Then
                Dim stream As New MemoryStream(bytes)
                pbxPreview.Image = Image.FromStream(stream)
                pbxPreview.Visible = True
                Exit Sub
            End If


            If LCase(dtgAnexos.Item("extensao", e.RowIndex).Value) = "pdf" Then
                File.WriteAllBytes(arquivo & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value, bytes)
                Dim fi As System.IO.FileInfo
                fi = New System.IO.FileInfo(arquivo & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value)
                Dim size As Long
                size = fi.Length
                Dim fs As New FileStream(arquivo & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value, FileMode.Open, FileAccess.Read)
                Dim br As New BinaryReader(fs)
                br.Close()
                fs.Close()
                pbxPreview.Visible = False
                Exit Sub
            End If
            If LCase(dtgAnexos.Item("extensao", e.RowIndex).Value) = "gz" Then
                File.WriteAllBytes(arquivo & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value, bytes)
                Dim base As New FileInfo(arquivo & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value)
                ' The .gz file is decompressed beside itself, and base now points at the result
                ' without the .gz suffix.
                base = New FileInfo(extrairArquivo(base))

                Dim template As String = "Modelo Danfe.xlsx"
                ' The cancelled template is chosen only when the caller set cancelada.
                If cancelada = True Then template = "Modelo Danfe Cancelada.xlsx"
                gerarDanfe(base.FullName, False, template)

                Dim size As Long
                size = base.Length
                Dim fs As New FileStream(arquivo & "anexo" & ".pdf", FileMode.Open, FileAccess.Read)
                Dim br As New BinaryReader(fs)
                br.Close()
                fs.Close()
                pbxPreview.Visible = False
            End If

        Else

            Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
                conn.Open()
                Dim comm As New NpgsqlCommand("SELECT attach " &
                                              "FROM invoice_attach " &
                                              "WHERE licensed_id=" & licenciado & " AND " &
                                                    "number=" & cSQLString(nota) & " AND " &
                                                    "serie=" & cSQLString(serie) & " AND " &
                                                    "inscription=" & cSQLString(inscription) & " AND " &
                                                    "sequence=" & dtgAnexos.Item("sequencia", e.RowIndex).Tag, conn)
                bytes = TryCast(comm.ExecuteScalar(), Byte())
            End Using

            If LCase(dtgAnexos.Item("extensao", e.RowIndex).Value) = "pdf" Then
                File.WriteAllBytes(arquivo & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value, bytes)
                ' Process.Start on a document path opens it with the program associated with its
                ' extension.
                Process.Start(arquivo & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value)
                Exit Sub
            End If

            If LCase(dtgAnexos.Item("extensao", e.RowIndex).Value) = "gz" Then
                File.WriteAllBytes(arquivo & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value, bytes)
                Dim base As New FileInfo(arquivo & "anexo." & dtgAnexos.Item("extensao", e.RowIndex).Value)
                base = New FileInfo(extrairArquivo(base))
                Dim template As String = "Modelo Danfe.xlsx"
                If cancelada = True Then template = "Modelo Danfe Cancelada.xlsx"
                ' The True argument is the only difference from the preview branch's gz handling.
                gerarDanfe(base.FullName, True, template)
                Exit Sub
            End If
        End If
    End Sub

    'valida se existe anexos e atualiza o botao de imprimir anexos
    Private Sub frmAnexosNotas_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The count comes from the grid, so it includes rows added or removed while the form was
        ' open.
        frmConsultaNotas.AtualizaGridSalvarOuCloseFrmAnexos(linhaSelecionado, dtgAnexos.RowCount)
    End Sub

    'Danfe Rapido
    Public Sub DanfeAnexo()
        ' Lists each file from oFileInfoCollection, using its 1-based position as the Tag, and
        ' inserts one invoice_directory row per file before showing the form.
        dtgAnexos.Rows.Clear()
        dtgAnexos.ReadOnly = True
        dtgAnexos.AllowUserToAddRows = False
        dtgAnexos.AllowUserToResizeRows = False
        dtgAnexos.RowHeadersVisible = False
        Dim file As FileInfo
        Dim fileID As Integer
        Dim fileName As String
        ' An empty collection adds no rows but still shows the form.
        For x As Integer = 0 To oFileInfoCollection.Length - 1
            fileID += 1
            dtgAnexos.Rows.Add()
            file = oFileInfoCollection.GetValue(x)
            dtgAnexos.Item("sequencia", dtgAnexos.RowCount - 1).Tag = fileID
            ' The Replace is case-sensitive: "Nfe 1.pdf" becomes "Nfe 1", but "X.PDF" keeps its
            ' name.
            fileName = Replace(file.Name, ".pdf", "")
            dtgAnexos.Item("sequencia", dtgAnexos.RowCount - 1).Value = fileName
            dtgAnexos.Item("extensao", dtgAnexos.RowCount - 1).Value = file.Extension

            Using connection As NpgsqlConnection = ConexaoDB.GetConnection("")
                connection.Open()
                Dim commandInsertFile As New NpgsqlCommand("INSERT INTO  invoice_directory " &
                                                           "VALUES (" & 1 & ", " & cSQLString(fileName) & ", " & cSQLString(serie) & ", " & fileID & ", @anexo, " & cSQLString(file.Extension) & ", lo_import('c:\danfe\Nfe 1.pdf'))", connection)
                ' @anexo takes the shared bytes field, which is whatever was last read or prepared
                ' on this form.
                commandInsertFile.Parameters.AddWithValue("@anexo", bytes)
                commandInsertFile.ExecuteNonQuery()
            End Using
        Next
        MyBase.Show()
    End Sub

    'Extrair GZ
    Function extrairArquivo(ByVal fi As IO.FileInfo) As String
        ' Decompresses a .gz file into a sibling file named by dropping its extension
        ' (anexoanexo.gz becomes anexoanexo) and returns that path; File.Create overwrites any
        ' existing file of that name.
        Using inFile As IO.FileStream = fi.OpenRead()
            Dim curFile As String = fi.FullName
            Dim origName As String = curFile.Remove(curFile.Length - fi.Extension.Length)
            Using outFile As IO.FileStream = IO.File.Create(origName)
                Using decompress As IO.Compression.GZipStream = New IO.Compression.GZipStream(inFile, IO.Compression.CompressionMode.Decompress)
                    decompress.CopyTo(outFile)
                    ' Returning inside the Using blocks still disposes all three streams, so the
                    ' output is closed before the caller opens it.
                    Return outFile.Name
                End Using
            End Using
        End Using
    End Function
#End Region

End Class
