Imports Npgsql

''' <summary>
''' A read-only list over the SQL its menu handler gives. The licensee combo (blank: all) shows
''' when the SQL names @licenciado, the period when it names @inicio and @fim; the column headers
''' are the SQL's aliases. Novo, the double-click and the action button (its own SQL, run with the
''' same values) show only when the handler gives them; a screen that Novo or the double-click
''' opens refreshes the list when it closes.
''' </summary>
Public Class frmConsultaTabela
    Private ReadOnly sql As String
    Private ReadOnly novo As Func(Of Form)
    Private ReadOnly duploClique As Func(Of DataGridViewRow, Form)
    Private ReadOnly sqlAcao As String

    Public Sub New(sql As String, Optional novo As Func(Of Form) = Nothing, Optional duploClique As Func(Of DataGridViewRow, Form) = Nothing,
                   Optional textoAcao As String = "", Optional sqlAcao As String = "")
        InitializeComponent()
        Me.sql = sql
        Me.novo = novo
        Me.duploClique = duploClique
        Me.sqlAcao = sqlAcao
        btnAcao.Text = textoAcao
    End Sub

    Private Sub frmConsultaTabela_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblLicenciado.Visible = sql.Contains("@licenciado")
        cbxLicenciado.Visible = lblLicenciado.Visible
        lblPeriodo.Visible = sql.Contains("@inicio")
        dtpInicial.Visible = lblPeriodo.Visible
        dtpFinal.Visible = lblPeriodo.Visible
        btnNovo.Visible = novo IsNot Nothing
        btnAcao.Visible = sqlAcao <> ""
        dtpInicial.Value = firstDayOfMonth(Today)
        dtpFinal.Value = Today
        cbxLicenciado.Items.Add("")
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using dr = getReader(conn, "SELECT id, name FROM licensed ORDER BY name")
                While dr.Read()
                    cbxLicenciado.Items.Add(New MeuItemData(dr("id"), dr("name") & ""))
                End While
            End Using
        End Using
        cbxLicenciado.SelectedIndex = 0
        consultar()
    End Sub

    ''' <summary>The SQL with the filters' values bound: @licenciado 0 when the combo is blank.</summary>
    Protected Function comando(conn As NpgsqlConnection, texto As String) As NpgsqlCommand
        Dim cmd As New NpgsqlCommand(texto, conn)
        cmd.Parameters.AddWithValue("@licenciado", If(TypeOf cbxLicenciado.SelectedItem Is MeuItemData, mCInt(DirectCast(cbxLicenciado.SelectedItem, MeuItemData).Valor), 0))
        cmd.Parameters.AddWithValue("@inicio", dtpInicial.Value.Date)
        cmd.Parameters.AddWithValue("@fim", dtpFinal.Value.Date)
        Return cmd
    End Function

    Public Overridable Sub consultar()
        dtgDados.Columns.Clear()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using cmd = comando(conn, sql), dr = cmd.ExecuteReader()
                For i = 0 To dr.FieldCount - 1
                    dtgDados.Columns.Add(dr.GetName(i), dr.GetName(i))
                    If dr.GetFieldType(i) Is GetType(Decimal) OrElse dr.GetFieldType(i) Is GetType(Double) Then
                        dtgDados.Columns(i).DefaultCellStyle.Format = "N2"
                        dtgDados.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    ElseIf dr.GetDataTypeName(i) = "date" Then
                        dtgDados.Columns(i).DefaultCellStyle.Format = "d"
                    End If
                Next
                Dim valores(dr.FieldCount - 1) As Object
                While dr.Read()
                    dr.GetValues(valores)
                    dtgDados.Rows.Add(valores)
                End While
            End Using
        End Using
        dtgDados.AutoResizeColumns()
    End Sub

    ''' <summary>Refreshes the list when the screen that Novo or the double-click opened closes.</summary>
    Private Sub abrir(frm As Form)
        If frm IsNot Nothing Then AddHandler frm.FormClosed, Sub() If Not IsDisposed Then consultar()
    End Sub

    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        consultar()
    End Sub

    Private Sub btnExportarExcel_Click(sender As Object, e As EventArgs) Handles btnExportarExcel.Click
        exportarExcel(dtgDados, True)
    End Sub

    Private Sub btnNovo_Click(sender As Object, e As EventArgs) Handles btnNovo.Click
        abrir(novo())
    End Sub

    Private Sub dtgDados_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgDados.CellDoubleClick
        If e.RowIndex < 0 OrElse duploClique Is Nothing Then Exit Sub
        abrir(duploClique(dtgDados.Rows(e.RowIndex)))
    End Sub

    Private Sub btnAcao_Click(sender As Object, e As EventArgs) Handles btnAcao.Click
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using cmd = comando(conn, sqlAcao)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        MsgBox("Concluído.", MsgBoxStyle.Information, btnAcao.Text)
        consultar()
    End Sub

    Private Sub frmConsultaTabela_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape AndAlso Me.Parent IsNot Nothing Then frmMenu.tbcGuias.TabPages.Remove(Me.Parent)
    End Sub
End Class
