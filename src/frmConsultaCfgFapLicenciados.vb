' Lists each licensee's FAP configuration from the PostgreSQL table licensed in a grid and lets
' the user filter, search, export it to Excel or open one row for editing. Load fills the grid
' first, then attaches a context menu whose three items run the shared filter helpers against the
' current cell's column. Clicking the edit column opens frmCfgFapLicenciado for that row's id.
' Escape removes the hosting tab from frmMenu and closes the form, and Enter either runs the
' search or moves focus to the next control.
Imports Npgsql

Public Class frmConsultaCfgFapLicenciados
    Dim strSQL As String
    Dim imagem As Bitmap
    Private Sub frmConsultaCfgFapLicenciados_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CarregarLicenciados()
        imagem = ImageList1.Images.Item(0)
        Dim localmenu As New ContextMenuStrip
        localmenu.Items.Add("Pesquisar esta célula.")
        ' Each handler goes to the item at Count - 1, so every AddHandler must come straight after
        ' the Add of its own item.
        AddHandler localmenu.Items(localmenu.Items.Count - 1).Click, AddressOf filtracelula
        localmenu.Items.Add("Digitar texto para pesquisa.")
        AddHandler localmenu.Items(localmenu.Items.Count - 1).Click, AddressOf digitarTexto
        localmenu.Items.Add("Mostrar tudo.")
        AddHandler localmenu.Items(localmenu.Items.Count - 1).Click, AddressOf exibirtudo
        dtgLicenciados.ContextMenuStrip = localmenu
    End Sub
    Public Sub filtracelula()
        ' Both cell-based filters need a column index, so they do nothing when no cell is
        ' selected.
        If dtgLicenciados.CurrentCell Is Nothing Then Exit Sub
        Call FiltraValorCelula(dtgLicenciados, dtgLicenciados.CurrentCell.Value, dtgLicenciados.CurrentCell.ColumnIndex)
    End Sub
    Public Sub digitarTexto()
        If dtgLicenciados.CurrentCell Is Nothing Then Exit Sub
        Call FiltraValorDigitado(dtgLicenciados, dtgLicenciados.CurrentCell.ColumnIndex)
    End Sub
    Public Sub exibirtudo()
        Call mostrarTudo(dtgLicenciados)
    End Sub

    Private Sub frmLicenciado_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' The form's parent is passed as the tab page to remove, so the tab disappears along
            ' with the form.
            frmMenu.tbcGuias.TabPages.Remove(Me.Parent)
            Me.Close()
        End If
        If (e.KeyCode = Keys.Enter) Then
            ' In the search box, Enter runs the search and puts focus back in the box before the
            ' Tab below is sent. Anywhere else, Enter just moves to the next control.
            If txtPesquisa.Focused = True Then
                Call btnPesquisa_Click(sender, e)
                txtPesquisa.Focus()
            End If
            SendKeys.Send("{Tab}") 'chama o próximo controle 
        End If
    End Sub

    Sub CarregarLicenciados()
        ' Clearing first keeps a reload from appending duplicate rows.
        dtgLicenciados.Rows.Clear()
        strSQL = "SELECT id, name as licenciado," + vbNewLine
        strSQL += "  fap1obrigatoria, fap_tempo_1, fap_tempo_2, fap_tempo_3, imgfap1, imgfap2, email_notificacao_fap, email_fap_status_1, email_fap_status_2, email_fap_status_3, alerta_itens_sem_cadastro, email_itens_sem_cadastro, preco_minimo_sell_in, preco_minimo_sell_out " + vbNewLine
        strSQL += "FROM licensed lic" + vbNewLine
        strSQL += "ORDER BY name" + vbNewLine
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using sdr As IDataReader = getReader(conn, strSQL)
                While sdr.Read
                    dtgLicenciados.Rows.Add()
                    ' Each value goes to the row just added, at RowCount - 1.
                    dtgLicenciados.Item("id", dtgLicenciados.RowCount - 1).Value = CInt(sdr("id"))
                    ' Concatenating "" turns a DBNull column into an empty string, so nulls show
                    ' as blank cells.
                    dtgLicenciados.Item("nome", dtgLicenciados.RowCount - 1).Value = sdr("licenciado") & ""
                    ' The boolean is compared as text: only "True" gives SIM, while false and null
                    ' both give NAO.
                    dtgLicenciados.Item("fap1obrigatoria", dtgLicenciados.RowCount - 1).Value = IIf((sdr("fap1obrigatoria") & "") = "True", "SIM", "NAO")
                    dtgLicenciados.Item("email", dtgLicenciados.RowCount - 1).Value = sdr("email_notificacao_fap") & ""
                    dtgLicenciados.Item("cEmailStatus1", dtgLicenciados.RowCount - 1).Value = sdr("email_fap_status_1") & ""
                    dtgLicenciados.Item("cEmailStatus2", dtgLicenciados.RowCount - 1).Value = sdr("email_fap_status_2") & ""
                    dtgLicenciados.Item("cEmailStatus3", dtgLicenciados.RowCount - 1).Value = sdr("email_fap_status_3") & ""
                    dtgLicenciados.Item("imgfap1", dtgLicenciados.RowCount - 1).Value = sdr("imgfap1") & ""
                    dtgLicenciados.Item("imgfap2", dtgLicenciados.RowCount - 1).Value = sdr("imgfap2") & ""
                    dtgLicenciados.Item("tempo1", dtgLicenciados.RowCount - 1).Value = sdr("fap_tempo_1") & ""
                    dtgLicenciados.Item("tempo2", dtgLicenciados.RowCount - 1).Value = sdr("fap_tempo_2") & ""
                    dtgLicenciados.Item("tempo3", dtgLicenciados.RowCount - 1).Value = sdr("fap_tempo_3") & ""
                    dtgLicenciados.Item("alertaSemCadastro", dtgLicenciados.RowCount - 1).Value = IIf((sdr("alerta_itens_sem_cadastro") & "") = "True", "SIM", "NAO")
                    dtgLicenciados.Item("emailSemCadastro", dtgLicenciados.RowCount - 1).Value = sdr("email_itens_sem_cadastro") & ""
                    dtgLicenciados.Item("cPrecoSellIn", dtgLicenciados.RowCount - 1).Value = sdr("preco_minimo_sell_in") & ""
                    dtgLicenciados.Item("cPrecoSellOut", dtgLicenciados.RowCount - 1).Value = sdr("preco_minimo_sell_out") & ""
                End While
            End Using
        End Using
        dtgLicenciados.AutoResizeColumns()
    End Sub

    Private Sub dtgLicenciados_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgLicenciados.CellContentClick
        ' A header click has RowIndex -1 and is ignored.
        If e.RowIndex < 0 Then Return
        If e.ColumnIndex = dtgLicenciados.Columns("editar").Index Then
            If Not validaPermissao("fap02_view") Then
                MsgBox("Você não possui permissão para editar configuração de FAPs.", MsgBoxStyle.Critical, "Sem Permissão")
                Return
            End If
            ' Disposing the default instance makes the next use create a fresh form, and
            ' licensed_id is set before Show so the new form's Load sees it.
            frmCfgFapLicenciado.Dispose()
            frmCfgFapLicenciado.licensed_id = CInt(dtgLicenciados.Item("id", e.RowIndex).Value)
            frmCfgFapLicenciado.Show()
        End If
    End Sub

    Private Sub btnPesquisa_Click(sender As Object, e As EventArgs) Handles btnPesquisa.Click
        ' Concatenating "" makes sure a string is passed to pesquisaDtg, and columns are resized
        ' afterwards to fit the result.
        Call pesquisaDtg(dtgLicenciados, Me.txtPesquisa.Text & "")
        txtPesquisa.Focus()
        dtgLicenciados.AutoResizeColumns()
    End Sub

    Private Sub btnExportarExcel_Click(sender As Object, e As EventArgs) Handles btnExportarExcel.Click
        Call exportarExcel(dtgLicenciados, True)
    End Sub
End Class
