' Maintains the lojas_marketplace rows that link a store to a marketplace with a commission
' percentage, a retain-or-pass-on choice and a commission base. On load, the two combo boxes are
' filled from active stores and active marketplaces. A radio button picks whether the grid lists
' the relations of the chosen store or of the chosen marketplace, and leaving the matching combo
' box reloads it. Saving validates the inputs, checks whether the pair already exists and hands
' key and data columns to GalrovioMod.SalvarSql. Saving and deleting both end by re-running the
' two Leave handlers so the grid shows the change.
Imports Npgsql
Public Class frmCadastrarMarketplaceLoja
    Dim strSQL As String
    Private Sub frmCadastrarDoca_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Store mode is selected before anything loads, so the grid follows the store combo box
        ' until the user switches to rbtMkt.
        rbtLojas.Checked = True
        carregarLojas()
        carregarMarketplaces()
        ' These literal texts are what btnSalvar_Click writes into base_comissao and
        ' retem_repassa.
        cbxBaseComissao.Items.Add("produtos")
        cbxBaseComissao.Items.Add("produtos_frete")
        cbxRetemRepassa.Items.Add("retem")
        cbxRetemRepassa.Items.Add("repassa")

    End Sub
    Sub carregarLojas()
        ' Only active stores are listed, ordered by name. Each item keeps the id, which is read
        ' back through Valor to build the relation query and the save keys.
        strSQL = "SELECT id, descricao FROM lojas WHERE ativo='t' ORDER BY descricao"
        Using Banco As NpgsqlConnection = ConexaoDB.GetConnectionFechamentoEcommerce("")
            Banco.Open()
            Using reader As IDataReader = getReader(Banco, strSQL)
                While reader.Read()
                    cbxLoja.Items.Add(New MeuItemData(reader("id"), reader("descricao")))
                End While
                reader.Close()
            End Using
        End Using
    End Sub
    Sub carregarMarketplaces()
        ' This mirrors carregarLojas for active marketplaces, with id_mkt as the key kept in each
        ' item.
        strSQL = "SELECT id_mkt, descricao FROM marketplace WHERE ativo='t' ORDER BY descricao"
        Using Banco As NpgsqlConnection = ConexaoDB.GetConnectionFechamentoEcommerce("")
            Banco.Open()
            Using reader As IDataReader = getReader(Banco, strSQL)
                While reader.Read()
                    cbxMarketplace.Items.Add(New MeuItemData(reader("id_mkt"), reader("descricao")))
                End While
                reader.Close()
            End Using
        End Using
    End Sub
    Sub carregarRelacaoDaLoja()
        ' The grid is cleared first so that a reload replaces the rows instead of appending to
        ' them.
        dtgDados.Rows.Clear()
        ' The LEFT JOIN keeps a relation even when its marketplace row is missing; descricao then
        ' comes back null and the & "" below turns it into an empty string. The store id is
        ' concatenated from SelectedItem, so the caller must ensure a selection exists, which
        ' cbxLoja_Leave checks.
        strSQL = "SELECT fk_lojas, m.id_mkt, m.descricao, percentual, retem_repassa, base_comissao FROM lojas_marketplace lm
LEFT JOIN marketplace m
ON m.id_mkt=lm.fk_marketplace
WHERE fk_lojas=" & DirectCast(cbxLoja.SelectedItem, MeuItemData).Valor & "
        ORDER BY m.descricao"
        Using Banco As NpgsqlConnection = ConexaoDB.GetConnectionFechamentoEcommerce("")
            Banco.Open()
            Using reader As IDataReader = getReader(Banco, strSQL)
                While reader.Read()
                    dtgDados.Rows.Add()
                    ' Cells are addressed by each designer column's Index, not by position. The
                    ' cIDMkt and cIDLojas cells carry the pair that dtgDados_CellClick uses to
                    ' delete.
                    dtgDados(cPercentual.Index, dtgDados.RowCount - 1).Value = Ultis.mCDec(reader("percentual"))
                    dtgDados(cRetemRepassa.Index, dtgDados.RowCount - 1).Value = reader("retem_repassa") & ""
                    dtgDados(cBaseComissao.Index, dtgDados.RowCount - 1).Value = reader("base_comissao") & ""
                    dtgDados(cDescricao.Index, dtgDados.RowCount - 1).Value = reader("descricao") & ""
                    dtgDados(cIDMkt.Index, dtgDados.RowCount - 1).Value = Ultis.mCInt(reader("id_mkt"))
                    dtgDados(cIDLojas.Index, dtgDados.RowCount - 1).Value = Ultis.mCInt(reader("fk_lojas"))
                End While
                reader.Close()
            End Using
        End Using
    End Sub
    Sub carregarRelacaoDoMkt()
        dtgDados.Rows.Clear()
        ' This mirrors carregarRelacaoDaLoja keyed by marketplace: the store name is joined, and
        ' the marketplace id comes from fk_marketplace.
        strSQL = "SELECT fk_lojas, fk_marketplace, l.descricao, percentual, retem_repassa, base_comissao FROM lojas_marketplace lm
LEFT JOIN lojas l
ON l.id=lm.fk_lojas
WHERE fk_marketplace=" & DirectCast(cbxMarketplace.SelectedItem, MeuItemData).Valor & "
        ORDER BY l.descricao"
        Using Banco As NpgsqlConnection = ConexaoDB.GetConnectionFechamentoEcommerce("")
            Banco.Open()
            Using reader As IDataReader = getReader(Banco, strSQL)
                While reader.Read()
                    dtgDados.Rows.Add()
                    dtgDados(cPercentual.Index, dtgDados.RowCount - 1).Value = Ultis.mCDec(reader("percentual"))
                    dtgDados(cRetemRepassa.Index, dtgDados.RowCount - 1).Value = reader("retem_repassa") & ""
                    dtgDados(cBaseComissao.Index, dtgDados.RowCount - 1).Value = reader("base_comissao") & ""
                    dtgDados(cDescricao.Index, dtgDados.RowCount - 1).Value = reader("descricao") & ""
                    dtgDados(cIDMkt.Index, dtgDados.RowCount - 1).Value = Ultis.mCInt(reader("fk_marketplace"))
                    dtgDados(cIDLojas.Index, dtgDados.RowCount - 1).Value = Ultis.mCInt(reader("fk_lojas"))
                End While
                reader.Close()
            End Using
        End Using
    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        ' Both checks are needed because typed text that matches no list item leaves SelectedItem
        ' as Nothing, and the DirectCast below would fail.
        If (cbxMarketplace.Text & "") = "" OrElse cbxMarketplace.SelectedItem Is Nothing Then
            MsgBox("Marketplace inválido.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If (cbxLoja.Text & "") = "" OrElse cbxLoja.SelectedItem Is Nothing Then
            MsgBox("Loja inválido.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' The percentage is parsed with mCDec, so zero or a negative entry such as "-1,5" is
        ' refused.
        If Ultis.mCDec(txtPercentual.Text) <= 0 Then
            MsgBox("Percentual inválido.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If (cbxRetemRepassa.Text & "") = "" Then
            MsgBox("Informe o se retem ou repassa.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        If (cbxBaseComissao.Text & "") = "" Then
            MsgBox("Informe a base de comissão.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' campos holds the key columns that identify the row, and valores holds the data columns
        ' already formatted as SQL literals, such as ativo as 't' or 'f'.
        Dim campos As New Dictionary(Of String, String)
        Dim valores As New Dictionary(Of String, String)
        Dim tabela As String = "lojas_marketplace"
        campos.Add("fk_lojas", DirectCast(cbxLoja.SelectedItem, MeuItemData).Valor)
        campos.Add("fk_marketplace", DirectCast(cbxMarketplace.SelectedItem, MeuItemData).Valor)
        valores.Add("percentual", cSQLNumber(Ultis.mCDec(txtPercentual.Text)))
        valores.Add("retem_repassa", cSQLString(cbxRetemRepassa.Text))
        valores.Add("base_comissao", cSQLString(cbxBaseComissao.Text))
        If chkAtivo.Checked Then
            valores.Add("ativo", "'t'")
        Else
            valores.Add("ativo", "'f'")
        End If
        Using Banco As NpgsqlConnection = ConexaoDB.GetConnectionFechamentoEcommerce("")
            Banco.Open()
            ' A pair already stored is updated, so each pair stays one row.
            Dim existe As Boolean
            ' The keys are converted with CInt for the parameters. existe becomes True when a row
            ' comes back, for example when store 3 and marketplace 7 are already linked.
            Using reader As IDataReader = getReader(Banco, "SELECT 1 FROM lojas_marketplace WHERE fk_lojas=@loja AND fk_marketplace=@mkt",
                                                    New NpgsqlParameter("loja", CInt(campos("fk_lojas"))), New NpgsqlParameter("mkt", CInt(campos("fk_marketplace"))))
                existe = reader.Read()
            End Using
            Dim strErro As String = GalrovioMod.SalvarSql(Banco, campos, valores, tabela, existe)
            ' A non-empty string reports failure. Exiting inside the Using still disposes the
            ' connection, and the grid is not reloaded.
            If strErro <> "" Then
                MsgBox("Erro ao salvar." & vbCrLf & strErro, MsgBoxStyle.Critical)
                Exit Sub
            End If
        End Using
        MsgBox("Salvo com sucesso.", MsgBoxStyle.Information)
        ' Both handlers are called, but each reloads only when its radio button is checked, so
        ' only the active view refreshes.
        cbxLoja_Leave(sender, e)
        cbxMarketplace_Leave(sender, e)
    End Sub

    Private Sub cbxLoja_Leave(sender As Object, e As EventArgs) Handles cbxLoja.Leave
        ' Reloads only in store mode, and only when the typed text matches a list item, which
        ' keeps the DirectCast in carregarRelacaoDaLoja from seeing Nothing.
        If rbtLojas.Checked AndAlso (cbxLoja.Text & "") <> "" AndAlso cbxLoja.SelectedItem IsNot Nothing Then
            carregarRelacaoDaLoja()
        End If
    End Sub

    Private Sub cbxMarketplace_Leave(sender As Object, e As EventArgs) Handles cbxMarketplace.Leave
        If rbtMkt.Checked AndAlso (cbxMarketplace.Text & "") <> "" AndAlso cbxMarketplace.SelectedItem IsNot Nothing Then
            carregarRelacaoDoMkt()
        End If
    End Sub

    Private Sub dtgDados_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellClick
        If e.RowIndex >= 0 Then
            ' Only clicks on the cRemover column act; the check above skips the header row, whose
            ' index is -1.
            If e.ColumnIndex = cRemover.Index Then
                If MsgBox("Deseja excluir esta relação?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' Deletes by the store/marketplace pair read from the hidden columns, on the
                    ' e-commerce database that holds the relations.
                    ConexaoDB.executaSqlNonQueryFechamentoEcommerce("DELETE FROM lojas_marketplace WHERE fk_marketplace=" & dtgDados(cIDMkt.Index, e.RowIndex).Value & " AND fk_lojas=" & dtgDados(cIDLojas.Index, e.RowIndex).Value)
                    MsgBox("Excluído com sucesso.", MsgBoxStyle.Information)
                    ' After the delete, the grid is refreshed the same way as after a save,
                    ' through whichever view is active.
                    cbxLoja_Leave(sender, e)
                    cbxMarketplace_Leave(sender, e)
                End If
            End If
        End If
    End Sub
End Class
