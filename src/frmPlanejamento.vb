' Shows a yearly planning grid with one row per licensee, twelve month columns and a total, filled
' from a PostgreSQL query joining planejamento with licensed. Loading sets the year, builds the
' month and total columns, fills the grid, then attaches a context menu that hands the grid to
' shared filter helpers. Reloads come from the search button or Enter in the search box. Edit,
' view and new each check a permission, then open a fresh registration form and pass it
' usarConexao.
Imports System.Data.Common
Imports System.Windows.Forms.ListView
Imports FirebirdSql.Data.FirebirdClient
Imports System.Data
Imports Npgsql
Public Class frmPlanejamento
    Dim imagem As Bitmap
    Dim strSQL As String
    Public usarConexao As String

    Private Sub frmPlanejamento_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Defaults to the current year. This must be set before carregarPlanejamento runs, because
        ' it rejects a non-numeric year.
        txtAno.Text = Year(Today())


        ' Each month column uses getNomeMes(i) as both its name and its header.
        ' carregarPlanejamento later finds cells by getNomeMes(seqmes), so the two must match.
        For i = 1 To 12
            dtgPlanejamento.Columns.Add(getNomeMes(i), getNomeMes(i))
            dtgPlanejamento.Columns(dtgPlanejamento.ColumnCount - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dtgPlanejamento.Columns(dtgPlanejamento.ColumnCount - 1).DefaultCellStyle.Format = "N2"
        Next

        ' Total is added after the months, so it sits right of December.
        dtgPlanejamento.Columns.Add("total", "Total")
        dtgPlanejamento.Columns(dtgPlanejamento.ColumnCount - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dtgPlanejamento.Columns(dtgPlanejamento.ColumnCount - 1).DefaultCellStyle.Format = "N2"

        ' Fills the grid before the context menu exists, so filtering only works on loaded data.
        carregarPlanejamento()
        '' imagem
        imagem = ImageList1.Images(0)

        ' menu de contexto para filtro.
        Dim cm As ContextMenuStrip

        cm = New ContextMenuStrip()

        cm.Items.Add("Pesquisar esta célula.")
        ' The handler is attached to the last item added, so each Add must come before its
        ' AddHandler.
        AddHandler cm.Items(cm.Items.Count - 1).Click, AddressOf Me.filtracelula
        cm.Items.Add("Digitar texto para pesquisa.")
        AddHandler cm.Items(cm.Items.Count - 1).Click, AddressOf Me.digitarTexto
        cm.Items.Add("Mostrar tudo.")
        AddHandler cm.Items(cm.Items.Count - 1).Click, AddressOf Me.exibirtudo

        Me.dtgPlanejamento.ContextMenuStrip = cm
    End Sub


    Public Sub filtracelula()
        ' With no current cell there is no value or column to filter on.
        If dtgPlanejamento.CurrentCell Is Nothing Then Exit Sub
        FiltraValorCelula(dtgPlanejamento, dtgPlanejamento.CurrentCell.Value, dtgPlanejamento.CurrentCell.ColumnIndex)
    End Sub

    Public Sub digitarTexto()
        If dtgPlanejamento.CurrentCell Is Nothing Then Exit Sub
        FiltraValorDigitado(dtgPlanejamento, dtgPlanejamento.CurrentCell.ColumnIndex)
    End Sub

    Public Sub exibirtudo()
        mostrarTudo(dtgPlanejamento)
    End Sub


    Private Sub frmPlanejamento_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.Escape Then 'Se apertar a tecla "ESC ", o Formulário é fechado.

            ' Removes the hosting tab page (Parent) from the main menu's tabs, then closes the
            ' form itself.
            frmMenu.tbcGuias.TabPages.Remove(Parent)
            Me.Close()

        End If


        ' Enter in the search box reruns the search and keeps focus there. Every Enter also sends
        ' Tab to move to the next control.
        If e.KeyCode = Keys.Enter Then
            If txtPesquisa.Focused Then
                btnPesquisa_Click(sender, e)
                txtPesquisa.Focus()
            End If

            SendKeys.Send("{Tab}")
        End If

    End Sub
    ''' <summary>
    ''' Pivots the query rows into the grid. Rows come ordered by year, name and month, so
    ''' consecutive rows with the same licensed_id fold into one grid row. Example: licensee 5 with
    ''' month 1 = 100 and month 2 = 50 gives one row with January 100, February 50 and total 150.
    ''' </summary>
    Sub carregarPlanejamento()

        Dim totalGeral As Double = 0.0
        Dim valor As Double = 0.0
        Dim scrNumeric As Integer = 0
        dtgPlanejamento.Rows.Clear()
        ' With no new-row placeholder, RowCount - 1 is always the last real row.
        dtgPlanejamento.AllowUserToAddRows = False

        Dim tipoTotalizacao As String = ""

        ' Exits before connecting, leaving the grid already cleared.
        If IsNumeric(txtAno.Text) = False Then
            MsgBox("Informe um ano válido.", vbCritical)
            Exit Sub
        End If

        Using pgConnection As NpgsqlConnection = GetConnection("")
            pgConnection.Open()

            strSQL = "SELECT plan.licensed_id, plan.ano, SUBSTRING(lic.name, 0,30) As name, plan.seqmes, plan.valor FROM planejamento plan " & vbCrLf
            strSQL &= "inner join licensed lic " & vbCrLf
            strSQL &= "on plan.licensed_id = lic.id " & vbCrLf
            ' "1=1" lets every later condition start with "and".
            strSQL &= "where 1=1 " & vbCrLf

            If tipoTotalizacao <> "" Then
                strSQL &= "and licensed_id = '" & tipoTotalizacao & "'" & vbCrLf
            End If

            If IsNumeric(txtAno.Text) Then
                strSQL &= "and plan.ano ='" & txtAno.Text & "'" & vbCrLf
            End If

            If txtPesquisa.Text <> "" Then
                ' Numeric search text adds no condition. Other text becomes an upper-cased LIKE
                ' match with quotes doubled.
                If Integer.TryParse(txtPesquisa.Text, scrNumeric) Then
                Else
                    strSQL &= "and lic.name like '%" & UCase(txtPesquisa.Text).Replace("'", "''") & "%'" & vbCrLf
                End If
            End If

            ' Grouping by every selected column merges identical rows into one.
            strSQL &= "group by plan.licensed_id,plan.ano,lic.name, plan.seqmes,  plan.valor" & vbCrLf
            strSQL &= "order by plan.ano DESC,lic.name, plan.seqmes" & vbCrLf


            Dim Datareader As IDataReader
            Dim colunaValores As New Dictionary(Of String, Double)
            Datareader = getReader(pgConnection, strSQL)


            Do Until Datareader.Read = False

                ' A new row starts when the grid is empty or the licensed_id differs from the
                ' previous row's.
                If dtgPlanejamento.RowCount = 0 OrElse Not (dtgPlanejamento("licensed_id", dtgPlanejamento.RowCount - 1).Value = Datareader("licensed_id")) Then
                    dtgPlanejamento.Rows.Add()
                End If

                dtgPlanejamento("licensed_id", dtgPlanejamento.RowCount - 1).Value = Datareader("licensed_id")

                dtgPlanejamento("licenciada", dtgPlanejamento.RowCount - 1).Value = Datareader("name")
                dtgPlanejamento("ano", dtgPlanejamento.RowCount - 1).Value = Datareader("ano")

                If mCInt(Datareader("seqmes")) > 0 AndAlso Not (mCInt(Datareader("seqmes")) > 12) Then

                    dtgPlanejamento(getNomeMes(mCInt(Datareader("seqmes"))), dtgPlanejamento.RowCount - 1).Value = mCDec(Datareader("valor"))


                    ' Sums each month across all licensees for the totals row, keyed by month
                    ' column name.
                    If colunaValores.ContainsKey(getNomeMes(mCInt(Datareader("seqmes")))) Then
                        colunaValores(getNomeMes(mCInt(Datareader("seqmes")))) += mCDec(Datareader("valor"))
                    Else

                        colunaValores.Add(getNomeMes(mCInt(Datareader("seqmes"))), mCDec(Datareader("valor")))
                    End If
                End If

                ' The total cell starts empty, so the first addition yields the value itself.
                dtgPlanejamento("total", dtgPlanejamento.RowCount - 1).Value += mCDec(Datareader("valor"))

            Loop

            Datareader.Close()

            ' The totals row is added even when the query returns nothing.
            dtgPlanejamento.Rows.Add()

            dtgPlanejamento.Rows(dtgPlanejamento.RowCount - 1).DefaultCellStyle.BackColor = Color.LightGreen
            dtgPlanejamento("licenciada", dtgPlanejamento.RowCount - 1).Value = "TOTAL:"

            ' The totals row's total is the sum of the month totals. For example, January 300 and
            ' February 200 give 500. Out-of-range months are therefore left out here.
            For Each valores As KeyValuePair(Of String, Double) In colunaValores
                dtgPlanejamento(valores.Key, dtgPlanejamento.RowCount - 1).Value = mCDec(valores.Value)
                dtgPlanejamento("total", dtgPlanejamento.RowCount - 1).Value += mCDec(valores.Value)
            Next

        End Using
        dtgPlanejamento.AutoResizeColumns()

    End Sub

    Private Sub btnPesquisa_Click(sender As Object, e As EventArgs) Handles btnPesquisa.Click
        carregarPlanejamento()
        txtPesquisa.Focus()
    End Sub

    Private Sub dtgPlanejamento_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgPlanejamento.CellContentClick

        ' Skips the header (-1) and the last row, which is the totals row.
        If e.RowIndex >= 0 And e.RowIndex < dtgPlanejamento.RowCount - 1 Then

            'Verifica se a coluna foi a editar
            If e.ColumnIndex = dtgPlanejamento.Columns("editar").Index Then
                If Not validaPermissao("planejamento_edit") Then
                    MsgBox("Você não possui permissão para editar o Planejamento.", vbOKOnly + vbCritical, "Sem Permissão")
                    Exit Sub
                End If

                ' Disposing the default instance makes the next access create a fresh form. It
                ' receives the licensee, year and mode before Show.
                frmCadastrarPlanejamento.Dispose()
                ' A plan is identified by licensed_id together with the year.
                frmCadastrarPlanejamento.planejamentoID = dtgPlanejamento("licensed_id", e.RowIndex).Value
                frmCadastrarPlanejamento.anoSelecao = CInt(dtgPlanejamento("ano", e.RowIndex).Value)
                frmCadastrarPlanejamento.acao = "editar"
                frmCadastrarPlanejamento.usarConexao = usarConexao
                frmCadastrarPlanejamento.Show()
            End If

            'Verifica se a coluna foi a visualizar
            If e.ColumnIndex = dtgPlanejamento.Columns("visualizar").Index Then
                If Not validaPermissao("planejamento_view") Then
                    MsgBox("Você não possui permissão para visualizar o planejamento.", vbOKOnly + vbCritical, "Sem Permissão")
                    Exit Sub
                End If
                frmCadastrarPlanejamento.Dispose()
                frmCadastrarPlanejamento.planejamentoID = dtgPlanejamento("licensed_id", e.RowIndex).Value
                frmCadastrarPlanejamento.anoSelecao = CInt(dtgPlanejamento("ano", e.RowIndex).Value)
                frmCadastrarPlanejamento.acao = "visualizar"
                ' Only the view path sets viewmode.
                frmCadastrarPlanejamento.viewmode = True
                frmCadastrarPlanejamento.usarConexao = usarConexao
                frmCadastrarPlanejamento.Show()
            End If
        End If


    End Sub

    Private Sub btnExportarExcel_Click(sender As Object, e As EventArgs) Handles btnExportarExcel.Click
        ' Exports the grid as currently shown, including any active filter.
        exportarExcel(dtgPlanejamento, True)
    End Sub

    Private Sub btnNovo_Click_1(sender As Object, e As EventArgs) Handles btnNovo.Click
        If Not validaPermissao("planejamento_add") Then
            MsgBox("Você não possui permissão para adicionar Planejamentos.", vbOKOnly + vbCritical, "Sem Permissão")
            Exit Sub
        End If

        ' Opens a fresh form with no licensee, year or action set.
        frmCadastrarPlanejamento.Dispose()
        frmCadastrarPlanejamento.usarConexao = usarConexao
        frmCadastrarPlanejamento.Show()
    End Sub


End Class
