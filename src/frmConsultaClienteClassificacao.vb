' Lists clients of a chosen classification that had an order or invoice in a date range and were
' last consulted before a cutoff date or never. On load, the form fills the date pickers and the
' classification list. The search button builds one SQL query from those inputs and fills the
' grid. A double-click on a row opens the classification editor for that client's inscription.
Imports Npgsql
Public Class frmConsultaClienteClassificacao
    Dim strSQL As String
    Private Sub frmConsultaClienteClassificacao_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The search range starts from the value firstDayOfMonth returns for three months before
        ' today, and ends today.
        dtpInicial.Value = firstDayOfMonth(Today.AddMonths(-3))
        dtpFinal.Value = Today

        dtpAtualizacao.Value = Today
        ' A default of 14 limits results to inscriptions 14 characters long, the CNPJ length; 11
        ' would select CPFs.
        txtCaracteres.Text = 14
        carregaClassificacoes()
    End Sub

    Sub carregaClassificacoes()
        strSQL = "select id, name from classification where active='t' ORDER BY name"
        Using PGCon As NpgsqlConnection = GetConnection("")
            PGCon.Open()
            Using PGrd As IDataReader = getReader(PGCon, strSQL)
                While PGrd.Read
                    cbxClassificacao.Items.Add(New MeuItemData(mCInt(PGrd("id")), PGrd("name") & ""))
                End While
                PGrd.Close()
            End Using
        End Using
    End Sub
    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        ' A classification with a positive id is required, so the classification filter added
        ' below always applies.
        If IsNothing(cbxClassificacao.SelectedItem) OrElse mCInt(CType(cbxClassificacao.SelectedItem, MeuItemData).Valor) <= 0 Then
            MsgBox("Selecione uma classificação.", vbCritical)
            Exit Sub
        End If
        If Not IsNumeric(txtCaracteres.Text) Then
            MsgBox("Informe a quantidade de caracteres para o cpf/cnpj.", vbCritical)
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor

        dtgDados.Rows.Clear()

        ' A client qualifies if any of its orders (by emission date) or invoices (by date) falls
        ' in the range. Clients with no consultation date are included.
        strSQL = "
select c.inscription, c.corporatename, cla.name
from client c
left join invoice inv
on inv.clientinscriptiononclient =c.inscription 
left join orders o
on o.clientinscriptiononclient =c.inscription 
left join classification cla
on cla.id=c.classification_id
where length(c.inscription)=" & mCInt(txtCaracteres.Text) & "
and ((o.emissiondate>=" & cDateSQL(dtpInicial.Value) & " and o.emissiondate<=" & cDateSQL(dtpFinal.Value) & ")
	or (inv.date>=" & cDateSQL(dtpInicial.Value) & " and inv.date<=" & cDateSQL(dtpFinal.Value) & "))
and (c.data_ultima_consulta <" & cDateSQL(dtpAtualizacao.Value) & " or c.data_ultima_consulta IS NULL)"

        If cbxClassificacao.Text & "" <> "" Then
            strSQL &= vbNewLine & "and c.classification_id=" & CType(cbxClassificacao.SelectedItem, MeuItemData).Valor
        End If

        If txtCnpj.Text & "" <> "" Then
            strSQL &= vbNewLine & "and c.inscription=" & cSQLString(txtCnpj.Text)
        End If

        ' Grouping collapses the duplicate rows that the order and invoice joins produce, e.g.
        ' three orders times two invoices giving six rows for one client.
        strSQL &= vbNewLine & "group by c.inscription ,c.corporatename ,cla.name "

        Using PGCon As NpgsqlConnection = GetConnection("")
            PGCon.Open()
            Using PGrd As IDataReader = getReader(PGCon, strSQL)
                While PGrd.Read
                    dtgDados.Rows.Add()
                    With dtgDados
                        ' RowCount - 1 addresses the row just added.
                        .Item(cCpfCnpj.Index, .RowCount - 1).Value = PGrd("inscription") & ""
                        .Item(cNome.Index, .RowCount - 1).Value = PGrd("corporatename") & ""
                    End With
                End While
                PGrd.Close()
            End Using
        End Using
        dtgDados.AutoResizeColumns()
        Cursor = Cursors.Default
    End Sub

    Private Sub btnExportarExcel_Click(sender As Object, e As EventArgs) Handles btnExportarExcel.Click
        exportarExcel(dtgDados, True)
    End Sub

    Private Sub dtgDados_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellDoubleClick
        ' Header double-clicks have RowIndex -1.
        If e.RowIndex < 0 Then Exit Sub
        Cursor = Cursors.WaitCursor
        ' Disposing the default instance makes the next access create a fresh form, which then
        ' receives the new inscription before it is shown.
        frmAlteraClassificacao.Dispose()
        frmAlteraClassificacao.inscription = CStr(dtgDados.Item(cCpfCnpj.Index, e.RowIndex).Value)
        frmAlteraClassificacao.Show()
        Cursor = Cursors.Default
    End Sub

End Class
