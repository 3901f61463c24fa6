' Lists CFOP records in a grid, loaded from PostgreSQL by joining sim_cfop with sim_tipo_nota and
' optionally filtered by the search box text. The search button and Enter in the search box reload
' the grid. The grid's right-click menu offers a filter by the current cell, a filter by typed
' text, or showing all rows, all through shared helpers. The edit column and the New button open
' frmCadastrarCFOP with a CfopID, after a permission check. Escape removes the hosting tab from
' frmMenu and closes the form.
Imports Npgsql

Public Class frmCFOPs

    ''' <summary>
    ''' Shared query text, overwritten by both carregarCFOPs and btnNovo_Click.
    ''' </summary>
    Dim strSQL As String

    Private Sub frmCFOPs_Load(sender As Object, e As EventArgs) Handles Me.Load
        carregarCFOPs()
    End Sub

    Private Sub frmCFOPs_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        Dim cms As ContextMenuStrip

        If e.KeyCode = Keys.Escape Then
            ' Me.Parent is the tab page that hosts this form inside frmMenu's tab control, so the
            ' tab is removed before the form closes.
            frmMenu.tbcGuias.TabPages.Remove(Me.Parent)
            Me.Close()
        End If

        If e.KeyCode = Keys.Enter Then

            If txtPesquisa.Focused Then
                btnPesquisa_Click(sender, e)
                Me.ActiveControl = txtPesquisa
            End If

            ' Enter then behaves like Tab and moves focus onward, also right after a search.
            SendKeys.Send("{Tab}")

        End If

        ' The menu is disposed and rebuilt each time this handler runs, so the grid keeps only one
        ' menu at a time.
        If Me.dtgDados.ContextMenuStrip IsNot Nothing Then
            Me.dtgDados.ContextMenuStrip.Dispose()
        End If
        cms = New ContextMenuStrip
        cms.Items.Add("Pesquisar esta célula.")
        AddHandler cms.Items(cms.Items.Count - 1).Click, AddressOf Me.filtracelula
        cms.Items.Add("Digitar texto para pesquisa.")
        AddHandler cms.Items(cms.Items.Count - 1).Click, AddressOf Me.digitarTexto
        cms.Items.Add("Mostrar tudo.")
        AddHandler cms.Items(cms.Items.Count - 1).Click, AddressOf Me.exibirtudo
        Me.dtgDados.ContextMenuStrip = cms

    End Sub

    Public Sub filtracelula()
        If dtgDados.CurrentCell Is Nothing Then Exit Sub
        Call FiltraValorCelula(dtgDados, dtgDados.CurrentCell.Value, dtgDados.CurrentCell.ColumnIndex)
    End Sub

    Public Sub digitarTexto()
        If dtgDados.CurrentCell Is Nothing Then Exit Sub
        Call FiltraValorDigitado(dtgDados, dtgDados.CurrentCell.ColumnIndex)
    End Sub

    Public Sub exibirtudo()
        Call mostrarTudo(dtgDados)
    End Sub

    Public Sub carregarCFOPs()

        Dim dr As IDataReader
        Dim strPesquisa As String
        ' Clearing the rows and disabling the new-row placeholder means RowCount - 1 below always
        ' points at the row just added.
        dtgDados.Rows.Clear()
        dtgDados.AllowUserToAddRows = False

        Using pgsqlc = ConexaoDB.GetConnection("")
            pgsqlc.Open()

            strSQL = "SELECT cfop.id, cfop.sim_codigo, cfop.sim_descricao, tiponota.sim_tipo" & vbCrLf
            strSQL = strSQL & "FROM sim_cfop cfop " & vbCrLf
            strSQL = strSQL & "LEFT JOIN sim_tipo_nota tiponota ON " & vbCrLf
            strSQL = strSQL & "tiponota.id = cfop.invoicetypecfopentity_sim_tipo_nota_id " & vbCrLf
            If Not txtPesquisa.Text = "" Then
                ' The text is uppercased to match the UPPER() comparisons, and single quotes are
                ' doubled so it stays inside the SQL literal; for example, O'B becomes O''B.
                strPesquisa = Replace(UCase(txtPesquisa.Text), "'", "''")
                ' The code is concatenated with '' so it compares as text. Because of the LEFT
                ' JOIN, a CFOP with no note type can still match on its code or description.
                strSQL = strSQL & "WHERE cfop.sim_codigo||'' LIKE '%" & strPesquisa & "%' OR UPPER(cfop.sim_descricao) LIKE '%" & strPesquisa & "%' OR UPPER(tiponota.sim_tipo) LIKE '%" & strPesquisa & "%'" & vbCrLf
            End If
            strSQL = strSQL & " ORDER BY cfop.sim_codigo" & vbCrLf

            dr = getReader(pgsqlc, strSQL)

            Do While dr.Read
                dtgDados.Rows.Add()
                dtgDados("id", dtgDados.RowCount - 1).Value = mCInt(dr("id"))
                ' Appending "" turns a DBNull value, such as a missing joined sim_tipo, into an
                ' empty string.
                dtgDados("codigo", dtgDados.RowCount - 1).Value = dr("sim_codigo") & ""
                dtgDados("descricao", dtgDados.RowCount - 1).Value = dr("sim_descricao") & ""
                dtgDados("tipo", dtgDados.RowCount - 1).Value = dr("sim_tipo") & ""

            Loop

            dr.Close()

        End Using

        dtgDados.AutoResizeColumns()

    End Sub

    Private Sub dtgDados_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellContentClick

        ' Clicks on the header row arrive with RowIndex -1 and are ignored.
        If e.RowIndex < 0 Then
            Exit Sub
        End If

        If e.ColumnIndex = dtgDados.Columns("editar").Index Then
            If Not validaPermissao("cfop_edit") Then
                MsgBox("Você não possui permissão para editar CFOP.", MsgBoxStyle.Critical, "Sem Permissão")
                Exit Sub
            End If

            ' Disposing the default instance first makes Show open a fresh form carrying the new
            ' CfopID.
            frmCadastrarCFOP.Dispose()
            frmCadastrarCFOP.CfopID = dtgDados.Item("id", e.RowIndex).Value
            frmCadastrarCFOP.Show()
        End If

    End Sub

    Private Sub btnNovo_Click(sender As Object, e As EventArgs) Handles btnNovo.Click

        Dim dr As IDataReader
        Dim intID As Integer

        If Not validaPermissao("cfop_add") Then
            MsgBox("Você não possui permissão para adicionar CFOP.", MsgBoxStyle.Critical, "Sem Permissão")
            Exit Sub
        End If

        frmCadastrarCFOP.Dispose()

        Using pgsqlc = ConexaoDB.GetConnection("")
            pgsqlc.Open()

            strSQL = "SELECT MAX(id) FROM sim_cfop "
            dr = getReader(pgsqlc, strSQL)

            ' The new id is MAX(id) + 1 from the single row the aggregate returns. For example, a
            ' highest id of 57 gives 58.
            intID = 1

            While dr.Read
                intID = mCInt(dr(0)) + 1
            End While

            dr.Close()

            frmCadastrarCFOP.CfopID = intID

        End Using

        frmCadastrarCFOP.Show()

    End Sub

    Private Sub btnPesquisa_Click(sender As Object, e As EventArgs) Handles btnPesquisa.Click
        carregarCFOPs()
        Me.ActiveControl = txtPesquisa
    End Sub

    Private Sub ltvLicenciados_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs)
        carregarCFOPs()
    End Sub

    Private Sub btnExportarExcel_Click(sender As Object, e As EventArgs) Handles btnExportarExcel.Click
        exportarExcel(dtgDados, True)
    End Sub
End Class
