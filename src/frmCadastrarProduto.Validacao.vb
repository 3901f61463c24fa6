' Fills the subcategory, type and functionality combo boxes from the database and sends a
' product's images to an FTP server. Each combo box gets a blank item with value 0, then the rows
' for the licensed entity, and the row whose id matches the stored id is selected. The subcategory
' list depends on the selected category and the type list on the selected subcategory, so each
' parent needs a selected item before its child is loaded. The Validating handlers uppercase the
' typed text and clear it unless it matches a listed description. getBytes gathers up to five
' images per reference, and enviarImagens replaces the remote files with them and then flags the
' product as integrated; both build their queries in the shared strSQL field.
Imports System.IO
Imports System.Net
Imports Npgsql
Partial Public Class frmCadastrarProduto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists subcategories of the selected category linked to the licensed entity. cbxCategoria
    ''' must hold a MeuItemData selection, because a Nothing selection fails when .Valor is read.
    ''' </summary>
    Sub carregaSubCategorias()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            cbxSubCategoria.Items.Clear()
            ' The blank item with value 0 stays selected at index 0 when no returned id equals
            ' subcategoryid.
            cbxSubCategoria.Items.Add(New MeuItemData(0, ""))
            cbxSubCategoria.SelectedIndex = 0

            ' The product join adds no columns but can repeat rows, so GROUP BY keeps one row per
            ' subcategory. The WHERE on e.id drops rows with no entity link, because e.id is null
            ' for them.
            strSQL = "SELECT  s.id, s.name " & vbCrLf
            strSQL += "FROM subcategory s" & vbCrLf
            strSQL += "LEFT JOIN product p" & vbCrLf
            strSQL += "ON p.reference = " & cSQLString(reference) & vbCrLf
            strSQL += "LEFT JOIN entity_subcategory e" & vbCrLf
            strSQL += "On e.subcategories_id=s.id" & vbCrLf
            strSQL += "WHERE e.id=" & licensed_id & vbCrLf
            strSQL += "And s.category_id=" & mCInt(CType(cbxCategoria.SelectedItem, MeuItemData).Valor) & vbCrLf
            strSQL += "GROUP BY s.id, s.name" & vbCrLf
            strSQL += "ORDER BY s.name" & vbCrLf

            Dim da As IDataReader = getReader(conn, strSQL)
            While da.Read()
                cbxSubCategoria.Items.Add(New MeuItemData(da("id"), da("name")))
                ' Selects the item just added. For example, with the blank item at 0, a match on
                ' the third row read gives Count 4 and index 3.
                If mCInt(da("id")) = subcategoryid Then
                    cbxSubCategoria.SelectedIndex = cbxSubCategoria.Items.Count - 1
                    cbxCategoria.ForeColor = Color.Black
                End If
            End While
            da.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Same pattern as carregaSubCategorias, filtered by the selected subcategory. It must run
    ''' after cbxSubCategoria has a selection, and typeId decides which item is preselected.
    ''' </summary>
    Sub carregaTipo()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            cbxTipo.Items.Clear()
            cbxTipo.Items.Add(New MeuItemData(0, ""))
            cbxTipo.SelectedIndex = 0

            strSQL = "Select  t.id, t.name " & vbCrLf
            strSQL += "FROM type t" & vbCrLf
            strSQL += "LEFT JOIN product p" & vbCrLf
            strSQL += "ON p.reference = " & cSQLString(reference) & vbCrLf
            strSQL += "LEFT JOIN entity_type e" & vbCrLf
            strSQL += "On e.types_id=t.id" & vbCrLf
            strSQL += "WHERE e.id=" & licensed_id & vbCrLf
            strSQL += "And t.subcategory_id=" & mCInt(CType(cbxSubCategoria.SelectedItem, MeuItemData).Valor) & vbCrLf
            strSQL += "GROUP BY t.id, t.name" & vbCrLf
            strSQL += "ORDER BY t.name" & vbCrLf

            Dim da As IDataReader = getReader(conn, strSQL)
            While da.Read()
                cbxTipo.Items.Add(New MeuItemData(da("id"), da("name")))
                If mCInt(da("id")) = typeId Then
                    cbxTipo.SelectedIndex = cbxTipo.Items.Count - 1
                    cbxCategoria.ForeColor = Color.Black
                End If
            End While
            da.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Unlike the two loaders above, this one has no parent filter and no product join. Only the
    ''' licensed entity restricts the rows, and funcionalidadeid picks the preselected item.
    ''' </summary>
    Sub carregaFuncionalidade()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            cbxFuncionalidade.Items.Clear()
            cbxFuncionalidade.Items.Add(New MeuItemData(0, ""))
            cbxFuncionalidade.SelectedIndex = 0

            strSQL = "Select  f.id, f.name " & vbCrLf
            strSQL += "FROM funcionalidade f" & vbCrLf
            strSQL += "LEFT JOIN entity_funcionalidade e" & vbCrLf
            strSQL += "On e.funcionalidade_id=f.id" & vbCrLf
            strSQL += "WHERE e.id=" & licensed_id & vbCrLf
            strSQL += "ORDER BY f.name" & vbCrLf

            Dim da As IDataReader = getReader(conn, strSQL)
            While da.Read()
                cbxFuncionalidade.Items.Add(New MeuItemData(da("id"), da("name")))
                If mCInt(da("id")) = funcionalidadeid Then
                    cbxFuncionalidade.SelectedIndex = cbxFuncionalidade.Items.Count - 1
                End If
            End While
            da.Close()
        End Using
    End Sub
    Private Sub cbxTipo_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cbxTipo.Validating
        ' Uppercases the text before comparing it with each item's Descricao. Empty text is
        ' accepted as it is. e.Cancel is never set, so focus always leaves, and text with no match
        ' is simply erased.
        cbxTipo.Text = UCase(cbxTipo.Text)
        If cbxTipo.Text = "" Then Return

        Dim achei As Boolean = False

        ' The loop keeps going after a match. Because achei only turns True, any matching item is
        ' enough to keep the text.
        For Each item As MeuItemData In cbxTipo.Items()
            If item.Descricao = cbxTipo.Text Then
                achei = True
                cbxTipo.ForeColor = Color.Black
            End If
        Next
        If achei = False Then
            cbxTipo.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same rule as cbxTipo_Validating: the text is uppercased, empty text is kept, and text that
    ''' matches no Descricao is cleared.
    ''' </summary>
    Private Sub cbxColecao_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cbxColecao.Validating
        cbxColecao.Text = UCase(cbxColecao.Text)
        If cbxColecao.Text = "" Then Return
        Dim achei As Boolean = False
        For Each item As MeuItemData In cbxColecao.Items()
            If item.Descricao = cbxColecao.Text Then
                achei = True
            End If
        Next
        If achei = False Then
            cbxColecao.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same uppercase-and-match rule, so only descriptions already in the list survive validation.
    ''' </summary>
    Private Sub cbxDepartameto_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cbxDepartameto.Validating
        cbxDepartameto.Text = UCase(cbxDepartameto.Text)
        If cbxDepartameto.Text = "" Then Return
        Dim achei As Boolean = False
        For Each item As MeuItemData In cbxDepartameto.Items()
            If item.Descricao = cbxDepartameto.Text Then
                achei = True
            End If
        Next
        If achei = False Then
            cbxDepartameto.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same uppercase-and-match rule for the unit of measure list.
    ''' </summary>
    Private Sub cbxUnidadeMedida_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cbxUnidadeMedida.Validating
        cbxUnidadeMedida.Text = UCase(cbxUnidadeMedida.Text)
        If cbxUnidadeMedida.Text = "" Then Return
        Dim achei As Boolean = False
        For Each item As MeuItemData In cbxUnidadeMedida.Items()
            If item.Descricao = cbxUnidadeMedida.Text Then
                achei = True
            End If
        Next
        If achei = False Then
            cbxUnidadeMedida.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same uppercase-and-match rule for the division list.
    ''' </summary>
    Private Sub cbxDivisao_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cbxDivisao.Validating
        cbxDivisao.Text = UCase(cbxDivisao.Text)
        If cbxDivisao.Text = "" Then Return
        Dim achei As Boolean = False
        For Each item As MeuItemData In cbxDivisao.Items()
            If item.Descricao = cbxDivisao.Text Then
                achei = True
            End If
        Next
        If achei = False Then
            cbxDivisao.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same rule for the list that carregaFuncionalidade fills. A cleared text leaves whatever item
    ''' was selected before.
    ''' </summary>
    Private Sub cbxfuncionalidade_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cbxFuncionalidade.Validating
        cbxFuncionalidade.Text = UCase(cbxFuncionalidade.Text)
        If cbxFuncionalidade.Text = "" Then Return
        Dim achei As Boolean = False
        For Each item As MeuItemData In cbxFuncionalidade.Items()
            If item.Descricao = cbxFuncionalidade.Text Then
                achei = True
            End If
        Next
        If achei = False Then
            cbxFuncionalidade.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same uppercase-and-match rule for the line list.
    ''' </summary>
    Private Sub cbxLinha_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cbxLinha.Validating
        cbxLinha.Text = UCase(cbxLinha.Text)
        If cbxLinha.Text = "" Then Return
        Dim achei As Boolean = False
        For Each item As MeuItemData In cbxLinha.Items()
            If item.Descricao = cbxLinha.Text Then
                achei = True
            End If
        Next
        If achei = False Then
            cbxLinha.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same uppercase-and-match rule for the warranty list.
    ''' </summary>
    Private Sub cbxgarantia_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cbxGarantia.Validating
        cbxGarantia.Text = UCase(cbxGarantia.Text)
        If cbxGarantia.Text = "" Then Return
        Dim achei As Boolean = False
        For Each item As MeuItemData In cbxGarantia.Items()
            If item.Descricao = cbxGarantia.Text Then
                achei = True
            End If
        Next
        If achei = False Then
            cbxGarantia.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Returns the images keyed by reference, with at most five byte arrays per key. Manual images
    ''' are read first, so they fill the five slots before approved attachments are considered.
    ''' </summary>
    Public Function getBytes() As Dictionary(Of String, List(Of Byte()))
        Dim dicimg As New Dictionary(Of String, List(Of Byte()))
        Dim bytes As New List(Of Byte())
        Using Conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            Conn.Open()
            strSQL = "Select referencia, anexo " & vbCrLf
            strSQL += "FROM product p" & vbCrLf
            strSQL += "LEFT JOIN produto_img_manual pro" & vbCrLf
            ' Both sides are trimmed for the match, but the dictionary keys are the raw referencia
            ' values. Values with different padding would therefore become separate keys.
            strSQL += "On TRIM(p.reference)=TRIM(pro.referencia)" & vbCrLf
            strSQL += "WHERE TRIM(referencia)=" & cSQLString(reference) & vbCrLf
            ' Skips rows whose file name starts with ERRO in any letter case.
            strSQL += "AND UPPER(TRIM(nomearquivo)) NOT LIKE 'ERRO%'" & vbCrLf
            strSQL += "ORDER BY referencia" & vbCrLf

            Using dr As IDataReader = getReader(Conn, strSQL)
                While dr.Read
                    ' A fresh list is created for each row, but it is only used when the reference
                    ' is not yet a key.
                    bytes = New List(Of Byte())
                    If dicimg.ContainsKey(dr("referencia")) Then
                        ' Rows beyond the fifth for a reference are dropped silently.
                        If dicimg(dr("referencia")).Count < 5 Then
                            dicimg(dr("referencia")).Add(dr("anexo"))
                        End If
                    Else
                        bytes.Add(dr("anexo"))
                        dicimg.Add(dr("referencia"), bytes)
                    End If
                End While
                dr.Close()
            End Using

            'produtos homologados
            strSQL = "SELECT pro.referencia, ane.anexo" & vbCrLf
            strSQL += "FROM product p" & vbCrLf
            strSQL += "LEFT JOIN sim_fpa02_produto pro" & vbCrLf
            strSQL += "ON TRIM(pro.referencia)=TRIM(p.reference)" & vbCrLf
            strSQL += "LEFT JOIN sim_fpa02_anexos ane" & vbCrLf
            strSQL += "ON pro.ficha02_id=ane.fpa02_id" & vbCrLf
            strSQL += "WHERE TRIM(pro.referencia)=" & cSQLString(reference) & vbCrLf
            strSQL += "AND (SELECT fase FROM sim_ficha_analise_produto_02 WHERE id=pro.ficha02_id)=4" & vbCrLf
            strSQL += "AND UPPER(TRIM(nomearquivo)) NOT LIKE 'ERRO%'" & vbCrLf
            ' Grouping removes duplicate reference and attachment pairs from the joins.
            strSQL += "GROUP BY pro.referencia, ane.anexo" & vbCrLf
            strSQL += "ORDER BY pro.referencia" & vbCrLf
            Using dr As IDataReader = getReader(Conn, strSQL)
                While dr.Read
                    If dicimg.ContainsKey(dr("referencia")) Then
                        If dicimg(dr("referencia")).Count < 5 Then
                            dicimg(dr("referencia")).Add(dr("anexo"))
                        End If
                    Else
                        bytes = New List(Of Byte())
                        bytes.Add(dr("anexo"))
                        dicimg.Add(dr("referencia"), bytes)
                    End If
                End While
                dr.Close()
            End Using

        End Using
        Return dicimg
    End Function
    ''' <summary>
    ''' Runs the upload in three steps: it deletes the old remote files, stores the new ones, and
    ''' then marks the products as sent. An FTP failure while storing stops the method before the
    ''' UPDATE and the success message.
    ''' </summary>
    Sub enviarImagens()
        Dim imgbyte As New Dictionary(Of String, List(Of Byte()))
        imgbyte = getBytes()
        ' Lets pending window messages run before the blocking FTP calls.
        Application.DoEvents()
        '------------------------------IMPORTACAO FTP
        Dim FTP As String = New CfgFTP().ftp
        Dim diretorioremoto As String = "/galrovio/"
        Dim reflist As New List(Of String)
        For Each item In imgbyte
            ' Collects each key as a quoted SQL literal for the IN list of the final UPDATE.
            reflist.Add(cSQLString(item.Key))
            Dim count As Integer = 0
            ' Deletes reference-1.jpg through reference-5.jpg in order and stops at the first
            ' failed delete. If -2 is missing, for example, -3 to -5 are left on the server.
            For k = 1 To 5
                Dim binary As FtpWebRequest = FtpWebRequest.Create(FTP & diretorioremoto & item.Key & "-" & k & ".jpg")
                binary.Method = "DELE"
                binary.Credentials = New NetworkCredential(New CfgFTP().ftpLogin, New CfgFTP().ftpPass)
                Try
                    Dim resp As FtpWebResponse = binary.GetResponse()
                    resp.Close()
                Catch ex As Exception
                    Exit For
                End Try

            Next
            ' Uploads are numbered from 1 in list order. A reference with 3 images writes -1, -2
            ' and -3.jpg, replacing the files deleted above.
            For Each byt In item.Value
                count += 1
                Try
                    Dim binary As FtpWebRequest = FtpWebRequest.Create(FTP & diretorioremoto & item.Key & "-" & count & ".jpg")
                    binary.Method = "STOR"
                    binary.Credentials = New NetworkCredential(New CfgFTP().ftpLogin, New CfgFTP().ftpPass)
                    ' ContentLength is the exact array length, so the server expects exactly the
                    ' bytes written below.
                    binary.ContentLength = byt.Length
                    binary.UsePassive = True
                    binary.UseBinary = True
                    binary.ServicePoint.ConnectionLimit = byt.Length
                    binary.EnableSsl = False
                    Using s As Stream = binary.GetRequestStream()
                        s.Write(byt, 0, byt.Length)
                        s.Close()
                    End Using
                    Dim resp As FtpWebResponse = binary.GetResponse()
                    resp.Close()
                Catch ex As WebException
                    Dim ftp_reposponse As FtpWebResponse = TryCast(ex.Response, FtpWebResponse)
                    ' Wraps the WebException with the FTP server's status text when there is a
                    ' response. The exception leaves the method and skips the remaining uploads.
                    Throw New Exception(If(ftp_reposponse IsNot Nothing, ftp_reposponse.StatusDescription, ex.Message), ex)
                End Try
            Next
        Next
        ' With no images found, no UPDATE runs, but the success message below is still shown.
        If reflist.Count > 0 Then
            strSQL = "UPDATE product set integradoftpomni='t' WHERE reference IN (" & String.Join(",", reflist) & ")"
            Call ConexaoDB.executaSqlNonQuery(strSQL)
        End If
        MsgBox("Imagens enviadas com sucesso.", MsgBoxStyle.Information)

    End Sub

    Private Sub btnFTP_Click(sender As Object, e As EventArgs) Handles btnFTP.Click
        ' Uploads only after the user answers Yes.
        If MsgBox("Deseja enviar as imagens para o Omnichannel?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Call enviarImagens()
        End If
    End Sub

    Private Sub txtPreco_TextChanged(sender As Object, e As EventArgs) Handles txtPrecoSellOut.TextChanged

    End Sub
End Class
