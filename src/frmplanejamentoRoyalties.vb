Imports Npgsql

''' <summary>
''' Royalties planning of a year (planejamento_royalties) or, with exportacao, export royalties
''' planning (planejamento_royalties_exportacao): one row per licensee with its twelve months and
''' total. Novo and Editar open the matching editor, which refreshes this list when it saves.
''' frmplanejamentoExportacao is this list on planejamento_exportacao.
''' </summary>
Public Class frmplanejamentoRoyalties
    ''' <summary>Set by frmplanejamentoRoyaltiesExportacao, the form of the other menu item.</summary>
    Public exportacao As Boolean

    ''' <summary>
    ''' The result is concatenated into every query, and subclasses override it to point the same
    ''' list at another table.
    ''' </summary>
    Protected Overridable ReadOnly Property tabela As String
        Get
            Return If(exportacao, "planejamento_royalties_exportacao", "planejamento_royalties")
        End Get
    End Property

    Private Sub frmplanejamentoRoyalties_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Year returns an Integer, which is converted to text here. The current year is loaded
        ' first and can then be changed and searched again.
        txtAno.Text = Year(Today)
        carregarPlanejamento()
    End Sub

    Public Sub carregarPlanejamento()
        dtgPlanejamento.Rows.Clear()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection(""),
              cmd As New NpgsqlCommand("SELECT plan.licensed_id, lic.name, plan.seqmes, plan.valor FROM " & tabela & " plan INNER JOIN licensed lic ON lic.id = plan.licensed_id " &
                                       "WHERE plan.ano = @ano AND lic.name ILIKE @licenciado ORDER BY lic.name, plan.licensed_id, plan.seqmes", conn)
            ' The INNER JOIN leaves out plan rows with no licensee. A blank search becomes "%%",
            ' which matches every name.
            conn.Open()
            cmd.Parameters.AddWithValue("@ano", mCInt(txtAno.Text))
            cmd.Parameters.AddWithValue("@licenciado", "%" & txtPesquisa.Text.Trim & "%")
            Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                While dr.Read
                    ' Rows arrive ordered by name, then licensed_id, then month, so one licensee's
                    ' months are consecutive. A new grid row starts whenever the id differs from
                    ' the last row's; sorting by id after name keeps two licensees with the same
                    ' name apart. For example, rows (5, Jan, 100), (5, Feb, 50), (7, Jan, 30) give
                    ' licensee 5 with Jan 100, Feb 50 and total 150, then licensee 7 with Jan 30
                    ' and total 30.
                    Dim linha As Integer = dtgPlanejamento.RowCount - 1
                    If linha < 0 OrElse mCInt(dtgPlanejamento("licensed_id", linha).Value) <> mCInt(dr("licensed_id")) Then
                        linha = dtgPlanejamento.Rows.Add()
                        dtgPlanejamento("licensed_id", linha).Value = dr("licensed_id")
                        dtgPlanejamento("licenciado", linha).Value = dr("name") & ""
                        dtgPlanejamento("total", linha).Value = 0D
                    End If
                    Dim mes As Integer = mCInt(dr("seqmes"))
                    ' A seqmes outside 1 to 12 gets no month column but still counts in the total.
                    ' If a month repeats, its cell keeps the last value while the total adds both.
                    If mes >= 1 AndAlso mes <= 12 Then dtgPlanejamento(getNomeMes(mes), linha).Value = mCDec(dr("valor"))
                    ' The cell Value is an Object, so += adds late-bound onto the 0D set when the
                    ' row was created.
                    dtgPlanejamento("total", linha).Value += mCDec(dr("valor"))
                End While
            End Using
        End Using
    End Sub

    Private Sub btnPesquisa_Click(sender As Object, e As EventArgs) Handles btnPesquisa.Click
        carregarPlanejamento()
    End Sub

    Private Sub btnNovo_Click(sender As Object, e As EventArgs) Handles btnNovo.Click
        ' A new plan has no licensee or year yet; the editor is given 0 and Nothing.
        abrirEditor(0, Nothing, "novo")
    End Sub

    ''' <summary>
    ''' This also handles a double-click on any cell. The plan is identified by the current row's
    ''' licensee and the year typed in txtAno.
    ''' </summary>
    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click, dtgPlanejamento.CellDoubleClick
        If dtgPlanejamento.CurrentRow Is Nothing Then Exit Sub
        abrirEditor(mCInt(dtgPlanejamento.CurrentRow.Cells("licensed_id").Value), txtAno.Text, "editar")
    End Sub

    ''' <summary>The editors take the licensee id as their plan id and the year as anoSelecao.</summary>
    Protected Overridable Sub abrirEditor(licensedId As Integer, ano As String, acao As String)
        If exportacao Then
            ' Disposing the default instance first makes Show open a fresh editor with these
            ' values; exportacao decides which editor is used.
            frmCadastrarPlanejamentoRoyaltiesExportacao.Dispose()
            frmCadastrarPlanejamentoRoyaltiesExportacao.planejamentoID = licensedId
            frmCadastrarPlanejamentoRoyaltiesExportacao.anoSelecao = ano
            frmCadastrarPlanejamentoRoyaltiesExportacao.acao = acao
            frmCadastrarPlanejamentoRoyaltiesExportacao.Show()
        Else
            frmCadastrarPlanejamentoRoyalties.Dispose()
            frmCadastrarPlanejamentoRoyalties.planejamentoID = licensedId
            frmCadastrarPlanejamentoRoyalties.anoSelecao = ano
            frmCadastrarPlanejamentoRoyalties.acao = acao
            frmCadastrarPlanejamentoRoyalties.Show()
        End If
    End Sub
End Class
