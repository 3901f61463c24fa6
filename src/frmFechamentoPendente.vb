Imports Npgsql

''' <summary>
''' The licensees' months still open: past months with invoices of an active licensee that no
''' closing took yet (sales charging royalties or returns), for months not in fechamento_licenciado.
''' A double-click opens the month in frmFechamentoLicenciado.
''' </summary>
Public Class frmFechamentoPendente

    Private Sub frmFechamentoPendente_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carregaFechamentosPedentes()
    End Sub

    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        carregaFechamentosPedentes()
    End Sub

    ''' <summary>
    ''' Public, so the list can be reloaded from outside as well as by Load and the button; the grid
    ''' is cleared first so a reload never duplicates rows.
    ''' </summary>
    Public Sub carregaFechamentosPedentes()
        dtgDados.Rows.Clear()
        ' The inner query yields one row per eligible invoice with its month truncated to the 1st;
        ' the outer query groups by licensee and month and counts them, e.g. three such invoices
        ' of one licensee in May give a single row with notas 3. Only months before the current
        ' one qualify, and previa tells whether fechamento_previa holds an entry for that licensee
        ' and month.
        Dim sql As String = "SELECT t.id, t.name, t.mes, COUNT(*) AS notas," &
            " EXISTS (SELECT 1 FROM fechamento_previa p WHERE p.licensed_id=t.id AND p.mes_previa=t.mes) AS previa" &
            " FROM (SELECT l.id, l.name, date_trunc('month', inv.date)::date AS mes" &
            "   FROM invoice inv JOIN licensed l ON l.id=inv.licensed_id" &
            "   WHERE (inv.fechamento_id IS NULL OR inv.fechamento_id=-10) AND inv.cancelled IS NOT TRUE AND l.active" &
            "   AND inv.date < date_trunc('month', CURRENT_DATE)" &
            "   AND EXISTS (SELECT 1 FROM invoice_item i JOIN sim_tipo_nota tn ON tn.id=i.type_id WHERE i.invoice_id=inv.id" &
            "     AND ((tn.sim_tipo_movimento='SAIDA' AND tn.sim_cobra_royalties) OR (tn.sim_tipo_movimento='ENTRADA' AND tn.sim_desconta_royalties IS DISTINCT FROM 'NÃO DEVOLVE')))" &
            "   AND NOT EXISTS (SELECT 1 FROM fechamento_licenciado f WHERE f.licensed_id=l.id AND f.mes_fechamento=date_trunc('month', inv.date)::date)) t" &
            " GROUP BY t.id, t.name, t.mes ORDER BY t.name, t.mes"
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using cmd As New NpgsqlCommand(sql, conn), dr = cmd.ExecuteReader()
                While dr.Read()
                    Dim mes As Date = dr("mes")
                    ' The month column shows "MM/yyyy" and the previa column shows "Sim" or stays
                    ' blank.
                    Dim linha = dtgDados.Rows.Add(dr("name") & "", Format(mes, "MM/yyyy"), mCInt(dr("notas")), If(CBool(dr("previa")), "Sim", ""))
                    ' Tags keep the raw id and month date, so the double click does not have to
                    ' parse the displayed name or "MM/yyyy" text.
                    dtgDados("cLicenciado", linha).Tag = mCInt(dr("id"))
                    dtgDados("cMes", linha).Tag = mes
                End While
            End Using
        End Using
    End Sub

    Private Sub dtgDados_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellDoubleClick
        ' A header click arrives with RowIndex -1.
        If e.RowIndex < 0 Then Exit Sub
        ' Disposing the default instance makes the next reference create a new form, so the values
        ' set below start from a clean instance rather than a month opened before.
        frmFechamentoLicenciado.Dispose()
        frmFechamentoLicenciado.idLicenciado = dtgDados("cLicenciado", e.RowIndex).Tag
        frmFechamentoLicenciado.dataMes = dtgDados("cMes", e.RowIndex).Tag
        frmFechamentoLicenciado.txtLicenciado.Text = dtgDados("cLicenciado", e.RowIndex).Value
        frmFechamentoLicenciado.txtAnoMes.Text = dtgDados("cMes", e.RowIndex).Value
        ' All fields are assigned before Show, so they already hold this row's values when the
        ' form's Load event runs.
        frmFechamentoLicenciado.Show()
    End Sub

End Class
