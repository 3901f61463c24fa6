' A Windows form that lists stock for showcase products, filtered by on-screen fields, and lets
' the user hide an EAN from the list for good. Load fills the licensee, store and showcase combo
' boxes: the store list comes from PostgreSQL and the other two from the Firebird franchise
' database. The Consultar button turns those filters, the public filtroVitrine condition and the
' hidden-EAN table into one SQL string, runs it against PostgreSQL and refills the grid. Every
' method reuses the shared strSQL field and rebuilds it before each query.
Imports Npgsql
Imports FirebirdSql.Data.FirebirdClient


Public Class frmProdutosBloqueadosVitrineEstoque

    ''' <summary>
    ''' Scratch SQL text shared by all methods; each one overwrites it before running a query.
    ''' </summary>
    Dim strSQL As String
    ''' <summary>
    ''' Smallest estoque_min of the selected showcase(s), set by the showcase combo handler, or 0
    ''' when the combo text is empty.
    ''' </summary>
    Dim estoqueMinimo As Double
    ''' <summary>
    ''' Comma-separated supplier codes found in PRODUTOS, built by carregarLicenciados and spliced
    ''' into an IN list.
    ''' </summary>
    Dim filtroForn As String = ""
    ''' <summary>The showcase condition of the list, set by the menu item that opens it: blocked, not to be included, with stock.</summary>
    Public filtroVitrine As String = "AND bloqueado='t' AND incluir='f' AND estoque>0"

    Private Sub frmProdutosBloqueadosVitrineEstoque_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carregarLicenciados()
        carregarLoja()
        ' carregarVitrine selects its "GERAL" entry, which raises TextChanged, so estoqueMinimo is
        ' already computed when loading ends.
        carregarVitrine()

        ' The grid holds only query results, so it offers no blank new row and no editing.
        dtgDados.AllowUserToAddRows = False
        dtgDados.ReadOnly = True

        Dim contextMenu As New ContextMenuStrip
        dtgDados.ContextMenuStrip = contextMenu
        dtgDados.ContextMenuStrip.Items.Add("Ocultar este ean permanentemente.")
        ' The handler is attached to the item just added, which is the last one in the menu.
        AddHandler dtgDados.ContextMenuStrip.Items(dtgDados.ContextMenuStrip.Items.Count - 1).Click, Sub() ocultaEan()

    End Sub

    Sub ocultaEan()
        Try
            ' The EAN is stored in upper case, matching the UPPER(e.ean) comparison in the query's
            ' NOT EXISTS clause.
            strSQL = "INSERT INTO produtos_oculta_vitrine (ean) VALUES (" & cSQLString(UCase(dtgDados.Item(ean.Index, dtgDados.CurrentCell.RowIndex).Value)) & ")"
            executaSqlNonQuery(strSQL)
            ' The row is removed only after the insert succeeds; any exception skips the removal
            ' and shows its message.
            dtgDados.Rows.RemoveAt(dtgDados.CurrentCell.RowIndex)
            MsgBox("Produto adicionado.", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Sub carregarLoja()
        cbxLoja.Items.Clear()
        ' The blank first entry means "any store", because the query adds a store filter only when
        ' the text is not empty.
        cbxLoja.Items.Add("")

        Using dbPostgres As NpgsqlConnection = GetConnection("")
            dbPostgres.Open()

            strSQL = "Select  DISTINCT(loja)" & vbCrLf
            strSQL += "FROM produto_estoque_loja" & vbCrLf
            strSQL += "ORDER BY loja" & vbCrLf

            Dim dr As IDataReader = getReader(dbPostgres, strSQL)

            While dr.Read
                cbxLoja.Items.Add(dr(0))
            End While
            dr.Close()
        End Using
    End Sub

    Sub carregarVitrine()
        cbxVitrine.Items.Clear()
        ' Its value "2,3" is spliced into IN lists as is, so "GERAL" covers both showcases; each
        ' showcase loaded below carries a single code.
        cbxVitrine.Items.Add(New MeuItemData(("2,3"), "GERAL"))
        cbxVitrine.SelectedItem = cbxVitrine.Items.Item(cbxVitrine.Items.Count - 1)
        Using dbPostgres As FbConnection = GetConnectionFranquias()
            dbPostgres.Open()

            strSQL = "Select  vitrine, descricao" & vbCrLf
            strSQL += "FROM VITRINE" & vbCrLf
            ' Restricted to the same two showcases that "GERAL" combines.
            strSQL += "WHERE vitrine IN (2,3)" & vbCrLf
            strSQL += "ORDER BY descricao" & vbCrLf

            Dim dr As IDataReader = getReaderFB(dbPostgres, strSQL)

            While dr.Read
                cbxVitrine.Items.Add(New MeuItemData((dr("vitrine")), dr("descricao")))
            End While
            dr.Close()
        End Using
    End Sub

    Sub carregarLicenciados()
        cbxLicenciado.Items.Clear()
        cbxLicenciado.Items.Add("")
        ' Reset so that a repeated call does not append codes to an old list.
        filtroForn = ""

        Using dbBoletos As FbConnection = GetConnectionFranquias()
            dbBoletos.Open()
            strSQL = "SELECT DISTINCT(FORNECEDOR) FROM PRODUTOS"
            Using dr As IDataReader = getReaderFB(dbBoletos, strSQL)
                While dr.Read
                    If filtroForn <> "" Then
                        filtroForn += ","
                    End If
                    ' Suppliers 10 and 25, for example, give "10,25".
                    filtroForn += "" & dr(0)
                End While

                dr.Close()
            End Using

            ' Only suppliers that appear in PRODUTOS are listed, by their fantasia name.
            strSQL = "SELECT fantasia FROM fornecedores WHERE fornecedor IN (" & filtroForn & ") ORDER BY FANTASIA"
            Using dr As IDataReader = getReaderFB(dbBoletos, strSQL)
                While dr.Read
                    cbxLicenciado.Items.Add(dr("fantasia") & "")
                End While

                dr.Close()
            End Using


        End Using
    End Sub

    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        Dim lic As String = ""
        ' Builds a quoted list of every combo entry, the blank first one included, for use when no
        ' licensee is chosen.
        For i As Integer = 0 To cbxLicenciado.Items.Count - 1
            If lic <> "" Then
                lic += ","
            End If
            lic += cSQLString(cbxLicenciado.Items.Item(i))
        Next

        dtgDados.Rows.Clear()
        strSQL = "SELECT l.name as licenciado, referencia, loja, SUM(estoque) as Est," & vbCrLf
        strSQL += "p.description as descricao, cor, tamanho, e.ean, data_lancamento" & vbCrLf
        strSQL += "FROM produto_vitrine_estoque e" & vbCrLf
        strSQL += "LEFT JOIN product p" & vbCrLf
        strSQL += "ON e.ean=p.ean" & vbCrLf
        strSQL += "LEFT JOIN licensed l" & vbCrLf
        strSQL += "ON l.id=p.licensed_id" & vbCrLf
        ' The always-true condition lets every optional filter below begin with AND.
        strSQL += "WHERE 1=1" & vbCrLf

        If txtReferencia.Text <> "" Then
            strSQL += "AND e.referencia =" & cSQLString(txtReferencia.Text) & vbCrLf
        End If

        If txtEAN.Text <> "" Then
            strSQL += "AND e.ean =" & cSQLString(txtEAN.Text) & vbCrLf
        End If

        If cbxLicenciado.Text <> "" Then
            strSQL += "AND l.name=" & cSQLString(cbxLicenciado.Text) & vbCrLf
        Else
            ' With no licensee chosen, only licensees listed in the combo are shown.
            strSQL += "AND l.name IN (" & lic & ")" & vbCrLf
        End If

        If txtDescricao.Text <> "" Then
            ' Apostrophes are doubled and the text is wrapped in % so it matches anywhere:
            ' "o'neil" becomes LIKE '%O''NEIL%'.
            strSQL += "AND UPPER(p.description) LIKE '%" & (UCase(txtDescricao.Text).Replace("'", "''")) & "%'" & vbCrLf
        End If

        If txtCor.Text <> "" Then
            strSQL += "AND UPPER(cor) LIKE '%" & (UCase(txtCor.Text).Replace("'", "''")) & "%'" & vbCrLf
        End If

        If txtTamanho.Text <> "" Then
            strSQL += "AND UPPER(tamanho) LIKE '%" & (UCase(txtTamanho.Text).Replace("'", "''")) & "%'" & vbCrLf
        End If

        If cbxLoja.Text <> "" Then
            strSQL += "AND loja =" & cSQLString(cbxLoja.Text) & vbCrLf
        End If

        ' Rows whose product has no licensee are dropped, as are licensees whose name contains
        ' INCOBRAS.
        strSQL += "AND l.name IS NOT NULL " & vbCrLf
        strSQL += "AND l.name NOT LIKE '%INCOBRAS%'" & vbCrLf
        ' The showcase condition set by whoever opened the form; by default: blocked, not to be
        ' included, with stock.
        strSQL += filtroVitrine & vbCrLf
        strSQL += "AND loja NOT IN ('FLN-006-INGLESES','FOR-049- QUIOSQUE FORTALEZA','PNH-028-PENHA','FLN-016-JURERE(ANA PEREIRA)','FOR-052- QUIOSQUE FORTALEZA','FOR-040- CONTAINER  FORTALEZA','ITP-051-GALROVIO  ITAPEMA')" & vbCrLf
        ' With "GERAL" this reads IN (2,3); it keeps EANs that occur in either showcase, while the
        ' sum still counts every matching row of that EAN.
        strSQL = strSQL & "AND e.ean in (SELECT ean FROM produto_vitrine_estoque WHERE vitrine IN (" & DirectCast(cbxVitrine.SelectedItem, MeuItemData).Valor & "))" & vbCrLf
        ' EANs hidden through "Ocultar este ean permanentemente" (stored in upper case) stay out.
        strSQL += "AND NOT EXISTS (SELECT 1 FROM produtos_oculta_vitrine o WHERE o.ean=UPPER(e.ean))" & vbCrLf
        ' Stock is summed per licensee, reference, EAN, store, description, colour, size and
        ' launch date; the rows with the most stock come first.
        strSQL += "GROUP BY l.name, referencia, e.ean, loja, p.description, cor, tamanho, data_lancamento" & vbCrLf
        strSQL += "ORDER BY Est Desc" & vbCrLf


        Using dbPostgres As NpgsqlConnection = GetConnection("")
            dbPostgres.Open()

            Using dr As NpgsqlDataReader = getReader(dbPostgres, strSQL)
                While dr.Read = True
                    ' Each row is appended and then filled by column index. Appending "" turns
                    ' DBNull values into empty text.
                    dtgDados.Rows.Add()
                    dtgDados.Item(licenciado.Index, dtgDados.RowCount - 1).Value = dr("licenciado") & ""
                    dtgDados.Item(referencia.Index, dtgDados.RowCount - 1).Value = dr("referencia") & ""
                    dtgDados.Item(estoque.Index, dtgDados.RowCount - 1).Value = dr("Est") & ""
                    dtgDados.Item(loja.Index, dtgDados.RowCount - 1).Value = dr("loja") & ""
                    dtgDados.Item(cor.Index, dtgDados.RowCount - 1).Value = dr("cor") & ""
                    dtgDados.Item(tamanho.Index, dtgDados.RowCount - 1).Value = dr("tamanho") & ""
                    dtgDados.Item(descricao.Index, dtgDados.RowCount - 1).Value = dr("Descricao") & ""
                    dtgDados.Item(ean.Index, dtgDados.RowCount - 1).Value = dr("ean") & ""
                    dtgDados.Item(dataLancamento.Index, dtgDados.RowCount - 1).Value = dr("data_lancamento") & ""
                End While

                dr.Close()
            End Using

        End Using
    End Sub

    ''' <summary>
    ''' Despite its name, it runs on TextChanged, so every change of selection recomputes
    ''' estoqueMinimo.
    ''' </summary>
    Private Sub cbxVitrine_Leave(sender As Object, e As EventArgs) Handles cbxVitrine.TextChanged
        If cbxVitrine.Text <> "" Then
            Using dbPostgres As FbConnection = GetConnectionFranquias()
                dbPostgres.Open()

                strSQL = "Select MIN(estoque_min)" & vbCrLf
                strSQL += "FROM VITRINE" & vbCrLf
                ' For "2,3", MIN returns the lower of the two showcases' minimums; the aggregate
                ' yields a single row, read by the loop below.
                strSQL = strSQL & "WHERE vitrine IN (" & DirectCast(cbxVitrine.SelectedItem, MeuItemData).Valor & ")" & vbCrLf

                Dim dr As IDataReader = getReaderFB(dbPostgres, strSQL)

                While dr.Read
                    estoqueMinimo = dr(0)
                End While
                dr.Close()
            End Using
        Else
            estoqueMinimo = 0
        End If

    End Sub

    Private Sub btnExportarExcel_Click(sender As Object, e As EventArgs) Handles btnExportarExcel.Click
        ' Sends the grid's current rows to the shared Excel export routine.
        exportarExcel(dtgDados, True)
    End Sub
End Class
