' Manages one client's attachments, stored as files in a single FTP folder; a file belongs to the
' client when the first dash-separated part of its name equals cnpj. carregaAnexos lists the
' folder and puts matching names in the grid's first column. It runs on load and after each
' upload. Adding lists the folder again to find the next order number before uploading, removing
' deletes the selected file and drops its row, and clicking a row downloads and opens the file.
Option Explicit On
Imports System.IO
Imports System.Net

Public Class frmAnexosCliente
    ''' <summary>
    ''' Gives every method the server address, attachment folder, login and local download path.
    ''' </summary>
    Dim cFTP As New CfgFTP
    ''' <summary>
    ''' Must be set before the form loads, because Load lists attachments at once.
    ''' </summary>
    Public cnpj As String
    Dim strSQL As String
    Dim bytes() As Byte

    Private Sub frmAnexosCliente_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Listing runs before the permission check, so users without "client_edit" can still view
        ' and open files.
        Call carregaAnexos()

        If Not validaPermissao("client_edit") Then
            btnAdicionar.Enabled = False
            btnRemover.Enabled = False
        End If
    End Sub

    Public Sub carregaAnexos()
        ' Clearing first keeps a reload after an upload from duplicating rows.
        dtgAnexos.Rows.Clear()
        dtgAnexos.MultiSelect = False
        dtgAnexos.ReadOnly = True
        dtgAnexos.AllowUserToAddRows = False
        dtgAnexos.AllowUserToResizeRows = False
        dtgAnexos.RowHeadersVisible = False

        Dim ftp As FtpWebRequest = DirectCast(WebRequest.Create(cFTP.ftp + cFTP.ftpFolderClienteAttach), FtpWebRequest)
        ftp.Credentials = New NetworkCredential(cFTP.ftpLogin, cFTP.ftpPass)
        ' ListDirectory returns bare names, one per line, so each line can be compared directly.
        ftp.Method = WebRequestMethods.Ftp.ListDirectory
        Try
            Using resp As WebResponse = ftp.GetResponse(), sr As New StreamReader(resp.GetResponseStream())

            Dim line As String = sr.ReadLine()
            Dim arr As New ArrayList()
            While line IsNot Nothing
                arr.Add(line)
                line = sr.ReadLine()
            End While

            For Each itm In arr
                ' "X-2-a.pdf" splits into X, 2 and a.pdf, and only an exact match of the first
                ' part is shown, so "X1-2-a.pdf" is not listed for X.
                If Split(itm, "-")(0) = cnpj Then
                    dtgAnexos.Rows.Add()
                    dtgAnexos(0, dtgAnexos.RowCount - 1).Value = itm.ToString
                End If
            Next
            End Using
        Catch ex As Exception
            ' Any failure, including a server answering an empty folder with an error, leaves the
            ' grid empty after the message.
            Call MsgBox("Erro ao carregar anexos: " & ex.Message)
        End Try

        dtgAnexos.AutoResizeColumns()
    End Sub

    Private Sub btnAdicionar_Click(sender As System.Object, e As System.EventArgs) Handles btnAdicionar.Click
        ' An empty path ends the click before the server is contacted.
        Dim arquivo As String = RetornaCaminhoArquivo()

        If arquivo = "" Then
            Exit Sub
        End If

        ' Used only for the local file's name without its directory.
        Dim f As New System.IO.FileInfo(arquivo)
        Dim maiorOrdem As Integer = 0

        Dim ftp As FtpWebRequest = DirectCast(WebRequest.Create(cFTP.ftp + cFTP.ftpFolderClienteAttach), FtpWebRequest)
        ftp.Credentials = New NetworkCredential(cFTP.ftpLogin, cFTP.ftpPass)
        ftp.Method = WebRequestMethods.Ftp.ListDirectory
        Try
            Using resp As WebResponse = ftp.GetResponse(), sr As New StreamReader(resp.GetResponseStream())

            Dim line As String = sr.ReadLine()
            Dim arr As New ArrayList()
            While line IsNot Nothing
                arr.Add(line)
                line = sr.ReadLine()
            End While

            For Each itm In arr
                If Split(itm, "-")(0) = cnpj Then
                    ' Names follow "cnpj-order-name". If the listing holds "X-1-a.pdf" and
                    ' "X-3-b.pdf", the highest order is 3, so the new file is uploaded as
                    ' "X-4-c.pdf". If the listing fails (other than that answer), nothing is
                    ' uploaded.
                    If mCInt(Split(itm, "-")(1)) > maiorOrdem Then
                        maiorOrdem = mCInt(Split(itm, "-")(1))
                    End If
                End If
            Next
            End Using
        Catch ex As WebException When TypeOf ex.Response Is FtpWebResponse AndAlso
                (DirectCast(ex.Response, FtpWebResponse).StatusCode = FtpStatusCode.ActionNotTakenFileUnavailable OrElse
                 DirectCast(ex.Response, FtpWebResponse).StatusCode = FtpStatusCode.ActionNotTakenFileUnavailableOrBusy)
            ' Some servers answer an empty folder's listing with 450/550: the order stays 0.
        Catch ex As Exception
            Call MsgBox("Erro ao listar anexos: " & ex.Message)
            Exit Sub
        End Try

        ' A dash inside the local name only adds parts after the second, so the order is still
        ' read from part 1 next time.
        My.Computer.Network.UploadFile(arquivo, cFTP.ftp + cFTP.ftpFolderClienteAttach + cnpj + "-" + CStr(maiorOrdem + 1) + "-" + f.Name, cFTP.ftpLogin, cFTP.ftpPass)

        Call carregaAnexos()

        Call MsgBox("Anexo incluído com sucesso.")
    End Sub

    Private Sub btnRemover_Click(sender As System.Object, e As System.EventArgs) Handles btnRemover.Click
        If dtgAnexos.RowCount > 0 Then
            If MsgBox("Deseja remover este anexo?", vbYesNo, "Confirma") = vbYes Then
                ' MultiSelect is off, so the first selected cell gives the single chosen row, and
                ' column 0 holds the remote file name.
                Dim ftp As FtpWebRequest = DirectCast(WebRequest.Create(cFTP.ftp + cFTP.ftpFolderClienteAttach & dtgAnexos(0, dtgAnexos.SelectedCells(0).RowIndex).Value), FtpWebRequest)

                ftp.Method = WebRequestMethods.Ftp.DeleteFile
                ftp.Credentials = New System.Net.NetworkCredential(cFTP.ftpLogin, cFTP.ftpPass)


                Try
                ' The response is opened only to send the delete, so a failed delete throws before
                ' the row is removed and the grid stays in step with the folder.
                Using ftpResponse As FtpWebResponse = DirectCast(ftp.GetResponse(), FtpWebResponse)
                End Using
                dtgAnexos.Rows.RemoveAt(dtgAnexos.CurrentCell.RowIndex)

                Call MsgBox("Anexo excluído com sucesso.")
                Catch ex As Exception
                    Call MsgBox("Erro ao excluir anexo: " & ex.Message)
                End Try
            End If
        End If
    End Sub

    Private Sub dtgAnexos_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgAnexos.CellClick
        ' Header clicks report row -1.
        If e.RowIndex < 0 Then Exit Sub

        Dim nomeArquivo As String = CStr(dtgAnexos(0, e.RowIndex).Value)
        ' Rejecting "." and "..", empty names and invalid file-name characters keeps the name from
        ' pointing outside the local folder when it is appended.
        If String.IsNullOrEmpty(nomeArquivo) OrElse nomeArquivo = "." OrElse nomeArquivo = ".." OrElse nomeArquivo.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 Then Exit Sub

        ' No progress dialog, a 100000 ms timeout, and overwrite on, so a repeated click replaces
        ' the earlier local copy.
        My.Computer.Network.DownloadFile(cFTP.ftp + cFTP.ftpFolderClienteAttach & nomeArquivo, cFTP.caminhoPadraoAnexos & nomeArquivo, cFTP.ftpLogin, cFTP.ftpPass, False, 100000, True)
        ' Opens the downloaded file with the program associated with its type.
        Process.Start(cFTP.caminhoPadraoAnexos & nomeArquivo)
    End Sub
End Class
