' A Windows Forms dialog that records guaranteed minimums (annual revenue, royalties and
' marketing) for one licensee and one date period in the licensed_minimo_garantido table. The
' caller sets licensed_id, nomeLicenciado and viewmode before showing it. Load fills the header
' and calls carregarPlanejamento, which rebuilds the grid from the database. Saving runs through
' btnSalvar_Click into cadastrarMinimos, keyed by licensee plus start and end dates, and the
' grid's remove column deletes a row by that same key. Closing tells frmMinimoGarantido to reload
' its data.
Imports Npgsql

Public Class frmCadastrarMinimoGarantido
    ''' <summary>
    ''' Scratch SQL text shared by carregarPlanejamento and the delete handler; each of them
    ''' rebuilds it before use.
    ''' </summary>
    Private strSQL As String
    Private royaltyLicenciado As Double = 0

    Public licensed_id As Integer
    Public nomeLicenciado As String
    ''' <summary>
    ''' When True, the save button is hidden, the grid is read-only and remove clicks are ignored.
    ''' </summary>
    Public viewmode As Boolean
    Public usarConexao As String
    Public acao As String
    Public anoSelecao As String

    Private Sub frmCadastrarPlanejamento_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        txtLicenciado.Text = nomeLicenciado
        txtLicenciado.Enabled = False

        dtpInicial.Value = Today
        dtpFinal.Value = Today

        carregarPlanejamento()

        If viewmode Then
            btnSalvar.Visible = False
            dtgMinimos.ReadOnly = True
        End If
        dtgMinimos.AutoResizeColumns()
    End Sub

    ''' <summary>
    ''' Builds the row key (licensee, start date, end date) and the three amounts, parsing the text
    ''' boxes with Ultis.mCDec. SalvarSql is first called with its last argument False. If that call
    ''' throws or returns non-empty text, it is called again with True. Non-empty text from the
    ''' second call becomes an exception, which btnSalvar_Click shows to the user.
    ''' </summary>
    Sub cadastrarMinimos()

        Using pgcn As NpgsqlConnection = ConexaoDB.GetConnection("")
            Dim returnSQL As String = ""

            pgcn.Open()

            Dim sqlValues As New Dictionary(Of String, String)
            Dim sqlWhere As New Dictionary(Of String, String)

            Dim strTable As String = "licensed_minimo_garantido"
            sqlWhere.Add("licensed_id", cSQLNumber(licensed_id))
            sqlWhere.Add("data_inicial", cDateSQL(dtpInicial.Value))
            sqlWhere.Add("data_final", cDateSQL(dtpFinal.Value))

            sqlValues.Add("faturamento_anual", cSQLNumber(Ultis.mCDec(txtFaturamentoAnual.Text)))
            sqlValues.Add("royalties_anual", cSQLNumber(Ultis.mCDec(txtRoyaltiesAnual.Text)))
            sqlValues.Add("marketing_anual", cSQLNumber(Ultis.mCDec(txtMarketingAnual.Text)))

            Try
                returnSQL = SalvarSql(pgcn, sqlWhere, sqlValues, strTable, False)
            Catch ex As Exception
                returnSQL = SalvarSql(pgcn, sqlWhere, sqlValues, strTable, True)
            End Try

            If returnSQL <> "" Then
                returnSQL = SalvarSql(pgcn, sqlWhere, sqlValues, strTable, True)
                If returnSQL <> "" Then Throw New Exception(returnSQL)
            End If

            ' Reloading shows the saved row and also clears the three amount boxes.
            carregarPlanejamento()


        End Using


    End Sub

    ''' <summary>
    ''' Clears the grid and input boxes, then adds one grid row per stored period of this licensee,
    ''' in start-date order. Each new row is addressed as RowCount - 1. That index is only the new
    ''' row because AllowUserToAddRows is switched off first; otherwise the blank placeholder row
    ''' would be last.
    ''' </summary>
    Sub carregarPlanejamento()

        dtgMinimos.Rows.Clear()
        dtgMinimos.AllowUserToAddRows = False

        txtFaturamentoAnual.Text = ""
        txtRoyaltiesAnual.Text = ""
        txtMarketingAnual.Text = ""

        Using pgcn As NpgsqlConnection = ConexaoDB.GetConnection("")

            pgcn.Open()

            strSQL = "SELECT m.licensed_id, m.data_inicial, m.data_final, m.faturamento_anual, m.royalties_anual, m.marketing_anual" & vbCrLf
            strSQL += "FROM licensed_minimo_garantido m " & vbCrLf
            strSQL += "where licensed_id =" & licensed_id & " " & vbCrLf
            strSQL += "order by m.data_inicial" & vbCrLf

            Dim rst = getReader(pgcn, strSQL)
            Dim cont As Integer = 0

            While rst.Read()
                dtgMinimos.Rows.Add()
                dtgMinimos(cFat.Index, dtgMinimos.RowCount - 1).Value = Ultis.mCDec(rst("faturamento_anual"))
                dtgMinimos(cRoy.Index, dtgMinimos.RowCount - 1).Value = Ultis.mCDec(rst("royalties_anual"))
                dtgMinimos(cMkt.Index, dtgMinimos.RowCount - 1).Value = Ultis.mCDec(rst("marketing_anual"))
                dtgMinimos(cDataInicio.Index, dtgMinimos.RowCount - 1).Value = CDate(rst("data_inicial"))
                dtgMinimos(cDataFinal.Index, dtgMinimos.RowCount - 1).Value = CDate(rst("data_final"))
            End While
            rst.Close()

        End Using

        dtgMinimos.AutoResizeColumns()

    End Sub

    Private Sub frmCadastrarRoyaltiesCliente_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        ' Enter is turned into a Tab keystroke so that it moves focus to the next control.
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send("{Tab}")
        End If
    End Sub


    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click

        ' Only an end date earlier than the start is rejected, so a single-day period (equal
        ' dates) is allowed.
        If dtpFinal.Value < dtpInicial.Value Then
            MsgBox("Período inválido.", vbOKOnly, "Impossível salvar")
            Return
        End If

        Dim rst = MsgBox("Confirma cadastro?", vbOKCancel, "Confirmação")

        If rst = vbCancel Then
            Return
        End If

        Try
            cadastrarMinimos()
            MsgBox("Mínimos cadastrados com sucesso.", vbInformation, "Sucesso")
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Impossível salvar")
        End Try


    End Sub

    ''' <summary>
    ''' Copies the editor's text into the cell when focus leaves it, so the typed value is stored
    ''' even if the edit is not committed.
    ''' </summary>
    Private Sub dtgPlanejamento_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles dtgMinimos.CellLeave
        If Not dtgMinimos.EditingControl Is Nothing Then
            dtgMinimos(e.ColumnIndex, e.RowIndex).Value = dtgMinimos.EditingControl.Text
        End If
    End Sub

    Private Sub dtgMinimos_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dtgMinimos.CellEndEdit
        If e.RowIndex < 0 Then Return

        ' Normalises the edited value to a number through Ultis.mCDec; header clicks (row -1) are
        ' skipped above.
        dtgMinimos(e.ColumnIndex, e.RowIndex).Value = Ultis.mCDec(dtgMinimos(e.ColumnIndex, e.RowIndex).Value)

    End Sub

    Private Sub txtAno_Leave(sender As Object, e As EventArgs)
        carregarPlanejamento()
    End Sub

    Private Sub dtgMinimos_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgMinimos.CellContentClick

        If e.RowIndex < 0 Then Return
        If viewmode Then Return

        If e.ColumnIndex = cRemover.Index Then
            Dim rst = MsgBox("Deseja excluir este cadastro?", vbYesNo)
            If rst = vbYes Then
                Try
                    ' Deletes by the licensee and the clicked row's start and end dates, the same
                    ' key cadastrarMinimos saves under.
                    strSQL = "DELETE FROM licensed_minimo_garantido WHERE licensed_id=" & licensed_id & " AND data_inicial=" & cDateSQL(dtgMinimos(cDataInicio.Index, e.RowIndex).Value) & " AND data_final=" & cDateSQL(dtgMinimos(cDataFinal.Index, e.RowIndex).Value)
                    ConexaoDB.executaSqlNonQuery(strSQL)
                    MsgBox("Cadastro excluído com sucesso.", vbInformation)
                    carregarPlanejamento()
                Catch ex As Exception
                    MsgBox(ex.Message, vbCritical, "Erro")
                End Try
            End If
        End If

    End Sub

    Private Sub gbxCadastrados_Enter(sender As Object, e As EventArgs) Handles gbxCadastrados.Enter

    End Sub

    Private Sub frmCadastrarMinimoGarantido_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Refreshes the list form so that it reflects changes made here.
        My.Forms.frmMinimoGarantido.carregaDados()
    End Sub
End Class
