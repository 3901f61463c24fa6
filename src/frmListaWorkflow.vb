''' <summary>
''' Loads the logged-in user's workflow items into three read-only grids (pending, checked and
''' finished), filtered by a date range, and opens a chosen item in a web page. btnConsultar_Click
''' fills all three grids with three queries that run one after another on a single connection and
''' share the strSQL field. The click handlers of each grid turn a row's system and key into a URL
''' through AbrirUrlSimControleWeb. Rows exist only after a query, so opening or exporting depends
''' on btnConsultar_Click having run first.
''' </summary>
Public Class frmListaWorkflow

    ''' <summary>
    ''' Holds the text of whichever query is being built; each of the three queries starts by
    ''' overwriting it, so nothing carries over between them.
    ''' </summary>
    Dim strSQL As String

    Private Sub frmListaMensagens_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The grids are read-only and take no user rows, so every row comes from
        ' btnConsultar_Click.
        dtgDadosPendentes.ReadOnly = True
        dtgDadosPendentes.AllowUserToAddRows = False

        dtgDadosConferidos.ReadOnly = True
        dtgDadosConferidos.AllowUserToAddRows = False

        dtgDadosFinalizadas.ReadOnly = True
        dtgDadosFinalizadas.AllowUserToAddRows = False

        ' The default range runs from one month ago to today.
        dtpInicial.Value = Today.AddMonths(-1)
        dtpFinal.Value = Today
    End Sub
    Private Sub frmListaMensagens_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' The form sits inside a tab page of the menu's tab control, so that tab is removed
            ' before the form closes; otherwise an empty tab would stay behind.
            Dim myTabPage As Object = Me.Parent
            'Remove desta página aquela página pai
            frmMenu.tbcGuias.TabPages.Remove(myTabPage)
            Me.Close()
        End If
        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus to the next control, as Tab does.
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click

        ' Clearing first keeps a repeated query from appending to the rows already shown.
        dtgDadosPendentes.Rows.Clear()
        dtgDadosConferidos.Rows.Clear()
        dtgDadosFinalizadas.Rows.Clear()

        Dim dr As IDataReader


        ' The three readers share this connection in turn, and each is closed before the next
        ' getReader call reuses it.
        Using conn = ConexaoDB.GetConnection("")

            conn.Open()

            ' Pending means a status 1 workflow whose activity for this user has an approval that
            ' is null or anything but 'C'.
            strSQL = "select w.program as Sistema, w.record_id as Chave, w.startDate as PendenteData" & vbNewLine
            strSQL = strSQL & "from workflow w" & vbNewLine
            strSQL = strSQL & "inner join workflow_activity wa on w.id = wa.workflow_id" & vbNewLine
            strSQL = strSQL & "and (wa.approved is null or wa.approved <> 'C')" & vbNewLine
            strSQL = strSQL & "where w.status = 1" & vbNewLine


            ' The user id is concatenated straight into the SQL text, as are the date bounds
            ' below.
            strSQL = strSQL & " and wa.users_id = " & frmMenu.usuarioLogadoID & vbNewLine


            ' A bound is added only when the picker's text is not empty; the upper bound goes
            ' through cTimeFinalSQL rather than cTimeStampSQL.
            If dtpInicial.Text <> "" Then
                strSQL = strSQL & "AND w.startDate >= " & cTimeStampSQL(dtpInicial.Text) & vbNewLine
            End If

            If dtpFinal.Text <> "" Then
                strSQL = strSQL & "AND w.startDate <= " & cTimeFinalSQL(dtpFinal.Text) & vbNewLine
            End If

            ' Newest start date first, with ties ordered by record id.
            strSQL = strSQL & " ORDER BY w.startDate desc, w.record_id" & vbNewLine

            dr = getReader(conn, strSQL)

            While dr.Read()

                With dtgDadosPendentes
                    .Rows.Add()
                    ' RowCount - 1 is the row just added, because AllowUserToAddRows is False and
                    ' no blank new row sits at the end.
                    .Item("link", .RowCount - 1).Value = "link"
                    ' Appending "" turns a DBNull field into an empty string instead of failing.
                    .Item("data", .RowCount - 1).Value = dr("PendenteData") & ""
                    .Item("sistema", .RowCount - 1).Value = dr("Sistema") & ""
                    .Item("chave", .RowCount - 1).Value = dr("Chave") & ""
                End With

            End While

            dr.Close()

            ' Checked is the other half of the status 1 activities: those approved with 'C'.
            ' Together with the pending query, it covers each status 1 activity for this user
            ' once.
            strSQL = "select w.program as sistemaConferidos, w.record_id as chaveConferidos, w.startDate as dataConferidos" & vbNewLine
            strSQL = strSQL & "from workflow w" & vbNewLine
            strSQL = strSQL & "inner join workflow_activity wa on w.id = wa.workflow_id" & vbNewLine
            strSQL = strSQL & "and wa.approved = 'C'" & vbNewLine
            strSQL = strSQL & "where w.status = 1" & vbNewLine


            strSQL = strSQL & " and wa.users_id = " & frmMenu.usuarioLogadoID & vbNewLine


            If dtpInicial.Text <> "" Then
                strSQL = strSQL & "AND w.startDate >= " & cTimeStampSQL(dtpInicial.Text) & vbNewLine
            End If

            If dtpFinal.Text <> "" Then
                strSQL = strSQL & "AND w.startDate <= " & cTimeFinalSQL(dtpFinal.Text) & vbNewLine
            End If

            strSQL = strSQL & " ORDER BY w.startDate desc, w.record_id" & vbNewLine

            dr = getReader(conn, strSQL)

            While dr.Read()

                With dtgDadosConferidos
                    .Rows.Add()
                    .Item("linkConferidos", .RowCount - 1).Value = "link"
                    .Item("dataConferidos", .RowCount - 1).Value = dr("dataConferidos") & ""
                    .Item("sistemaConferidos", .RowCount - 1).Value = dr("sistemaConferidos") & ""
                    .Item("chaveConferidos", .RowCount - 1).Value = dr("chaveConferidos") & ""
                End With

            End While

            dr.Close()

            ' Finished items are status 2 workflows, with no filter on the approval value. The
            ' date range and the ordering use the activity's approval date rather than the
            ' workflow's start date.
            strSQL = "select wa.approvaldate as FinalizadaExecucao, wa.approved as FinalizadaWorkflow, w.program as Sistema, w.record_id as Chave" & vbNewLine
            strSQL = strSQL & "from workflow w" & vbNewLine
            strSQL = strSQL & "inner join workflow_activity wa on w.id = wa.workflow_id" & vbNewLine
            strSQL = strSQL & "where w.status = 2" & vbNewLine


            strSQL = strSQL & " and wa.users_id = " & frmMenu.usuarioLogadoID & vbNewLine


            If dtpInicial.Text <> "" Then
                strSQL = strSQL & "AND wa.approvaldate >= " & cTimeStampSQL(dtpInicial.Text) & vbNewLine
            End If

            If dtpFinal.Text <> "" Then
                strSQL = strSQL & "AND wa.approvaldate <= " & cTimeFinalSQL(dtpFinal.Text) & vbNewLine
            End If

            strSQL = strSQL & " ORDER BY wa.approvaldate desc, w.record_id" & vbNewLine

            dr = getReader(conn, strSQL)

            While dr.Read()

                With dtgDadosFinalizadas
                    .Rows.Add()
                    .Item("linkRealizada", .RowCount - 1).Value = "link"
                    .Item("FinalizadaExecucao", .RowCount - 1).Value = dr("FinalizadaExecucao") & ""
                    ' Only 'S' shows as Sim; 'C', null and any other value show as Não.
                    .Item("FinalizadaWorkflow", .RowCount - 1).Value = IIf((dr("FinalizadaWorkflow") & "" = "S"), "Sim", "Não")
                    .Item("sistemaFinalizada", .RowCount - 1).Value = dr("Sistema") & ""
                    .Item("chaveFinalizada", .RowCount - 1).Value = dr("Chave") & ""
                End With

            End While

            dr.Close()

        End Using

        ' Columns are sized after filling so they fit the loaded data.
        dtgDadosPendentes.AutoResizeColumns()
        dtgDadosConferidos.AutoResizeColumns()
        dtgDadosFinalizadas.AutoResizeColumns()
    End Sub

    Private Sub dtgDadosFinalizadas_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDadosFinalizadas.CellContentClick
        ' A content click in column 0 is handled like a double-click on that row.
        If e.ColumnIndex = 0 Then
            dtgDadosFinalizadas_CellDoubleClick(sender, e)
        End If
    End Sub

    Private Sub dtgDadosFinalizadas_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDadosFinalizadas.CellDoubleClick
        ' A negative row index is the header row, which has no record to open.
        If e.RowIndex < 0 Then Exit Sub

        ' The cells hold strings, since each was stored with & "" during the query.
        Dim chave As String = dtgDadosFinalizadas.Item("chaveFinalizada", e.RowIndex).Value
        Dim program As String = dtgDadosFinalizadas.Item("sistemaFinalizada", e.RowIndex).Value

        AbrirUrlSimControleWeb(program, chave)
    End Sub

    Private Sub dtgDadosPendentes_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDadosPendentes.CellContentClick
        If e.ColumnIndex = 0 Then
            dtgDadosPendentes_CellDoubleClick(sender, e)
        End If
    End Sub

    Private Sub dtgDadosPendentes_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDadosPendentes.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub

        Dim chave As String = dtgDadosPendentes.Item("chave", e.RowIndex).Value
        Dim program As String = dtgDadosPendentes.Item("sistema", e.RowIndex).Value

        AbrirUrlSimControleWeb(program, chave)
    End Sub

    Private Sub dtgDadosConferidos_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDadosConferidos.CellContentClick
        If e.ColumnIndex = 0 Then
            dtgDadosConferidos_CellDoubleClick(sender, e)
        End If
    End Sub

    Private Sub dtgDadosConferidos_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDadosConferidos.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub

        Dim chave As String = dtgDadosConferidos.Item("chaveConferidos", e.RowIndex).Value
        Dim program As String = dtgDadosConferidos.Item("sistemaConferidos", e.RowIndex).Value

        AbrirUrlSimControleWeb(program, chave)
    End Sub

    Private Sub AbrirUrlSimControleWeb(ByVal program As String, ByVal chave As String)
        Dim page As String

        ' The page is chosen by a pattern match: a program containing "01" anywhere, such as
        ' "XAP01", opens CadFichaAP01.jsf, and every other value, "AP02" included, opens
        ' CadFichaAP02.jsf.
        If program Like "*01*" Then
            page = "CadFichaAP01.jsf"
        Else
            page = "CadFichaAP02.jsf"
        End If

        ' The query string is appended in percent-encoded form (%3F for '?' and %3D for '='), so
        ' chave 123 adds %3FrecordId%3D123; the key itself is not encoded.
        Dim url As String = frmMenu.UrlSimControleWeb(page) & "%3FrecordId%3D" & chave

        ' The finished URL is passed to Process.Start for the system to open.
        Process.Start(url)
    End Sub

    ''' <summary>Each of the three lists goes to a spreadsheet file of its own.</summary>
    Private Sub btnExportarExcel_Click(sender As Object, e As EventArgs) Handles btnExportarExcel.Click
        ' The exports run in grid order, each with its own title.
        exportarExcel(dtgDadosPendentes, "Workflow Pendentes")
        exportarExcel(dtgDadosConferidos, "Workflow Conferidos")
        exportarExcel(dtgDadosFinalizadas, "Workflow Finalizadas")
    End Sub

End Class
