Imports Npgsql

''' <summary>
''' Price-table items waiting for a table (sim_tabela_preco_temp) of the licensee chosen in
''' cbxLicenciado. The ticked items go to a new table in frmCadastrarTabelaPreco, which reads them
''' from arItensNovos and refreshes this list through cbxLicenciado_SelectedValueChanged on closing.
''' </summary>
Public Class frmItensPendentesTabelaPreco
    ''' <summary>
    ''' Keys run 1..n in grid order and are assigned from Count + 1. Dictionary.Add throws on a
    ''' repeated key, so the dictionary must be empty when a new table starts.
    ''' </summary>
    Public arItensNovos As New Dictionary(Of Integer, ItemTabelaPreco)

    Private Sub frmItensPendentesTabelaPreco_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The list is cleared first, so reloading never lists a licensee twice.
        cbxLicenciado.Items.Clear()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            ' Only licensees with at least one pending item are listed. DISTINCT folds their one
            ' row per product into one row per licensee.
            Using dr As IDataReader = getReader(conn, "SELECT DISTINCT lic.id, lic.name FROM sim_tabela_preco_temp tmp " &
                                                      "JOIN product pro ON pro.integrationid=tmp.sim_product_integrationid " &
                                                      "JOIN licensed lic ON lic.id=pro.licensed_id ORDER BY lic.name")
                While dr.Read
                    ' Same "id-name" text as frmCadastrarTabelaPreco's licensee combo.
                    cbxLicenciado.Items.Add(dr("id") & "-" & dr("name"))
                End While
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' A blank licensee leaves the grid empty and runs no query.
    ''' </summary>
    Public Sub cbxLicenciado_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbxLicenciado.SelectedValueChanged
        dtgDados.Rows.Clear()
        If cbxLicenciado.Text = "" Then Exit Sub
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Dim sql As String = "SELECT pro.id, tmp.sim_product_integrationid, pro.ean, pro.reference, pro.name, tmp.sim_preco, tmp.sim_preco_7, tmp.sim_preco_12, " &
                "tmp.sim_preco_17, tmp.sim_preco_distribuidor, tmp.sim_preco_franquia, tmp.sim_preco_ecom " &
                "FROM sim_tabela_preco_temp tmp JOIN product pro ON pro.integrationid=tmp.sim_product_integrationid " &
                "WHERE pro.licensed_id=@licenciado ORDER BY pro.reference, pro.ean"
            Using cmd As New NpgsqlCommand(sql, conn)
                ' The id is the text before the first hyphen of "id-name". Hyphens inside the name
                ' do not matter, since only element 0 is used.
                cmd.Parameters.AddWithValue("@licenciado", mCInt(Split(cbxLicenciado.Text, "-")(0)))
                Using dr As NpgsqlDataReader = cmd.ExecuteReader()
                    While dr.Read
                        ' The leading False starts every row unticked in the selecionar column.
                        dtgDados.Rows.Add(False, dr("id"), dr("sim_product_integrationid") & "", dr("ean") & "", dr("reference") & "", dr("name") & "",
                                          mCDec(dr("sim_preco")), mCDec(dr("sim_preco_7")), mCDec(dr("sim_preco_12")), mCDec(dr("sim_preco_17")),
                                          mCDec(dr("sim_preco_distribuidor")), mCDec(dr("sim_preco_franquia")), mCDec(dr("sim_preco_ecom")))
                    End While
                End Using
            End Using
        End Using
    End Sub

    Private Sub btnMarcarTodos_Click(sender As Object, e As EventArgs) Handles btnMarcarTodos.Click
        ' Every row is ticked; the user can still untick rows before generating.
        For Each row As DataGridViewRow In dtgDados.Rows
            row.Cells("selecionar").Value = True
        Next
    End Sub

    ''' <summary>
    ''' Opens a new price table as a tab. Its Load empties arItensNovos, so the ticked items are added
    ''' after it, keyed 1..n, and written to its grid the way its Load writes loaded items.
    ''' </summary>
    Private Sub btnGerarTabela_Click(sender As Object, e As EventArgs) Handles btnGerarTabela.Click
        ' EndEdit commits a tick box still being edited, otherwise its last click would not yet be
        ' in Value when the filter below runs.
        dtgDados.EndEdit()
        ' CBool of an unset cell gives False, so rows never touched count as unticked.
        Dim marcados = dtgDados.Rows.Cast(Of DataGridViewRow).Where(Function(r) CBool(r.Cells("selecionar").Value)).ToList()
        If marcados.Count = 0 Then
            MsgBox("Selecione os itens da nova tabela.", MsgBoxStyle.Exclamation, "Itens Pendentes")
            Exit Sub
        End If
        ' The fresh instance keeps rows and state from an earlier table out of the new one.
        frmCadastrarTabelaPreco.Dispose()
        ' A new table takes the next id, MAX(id) + 1, as frmCFOPs gives a new CFOP; the form saves under lblId.
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            ' One past the highest existing id, so a table list ending at 41 gives 42.
            frmCadastrarTabelaPreco.tabelaID = mCInt(New NpgsqlCommand("SELECT MAX(id) FROM sim_tabela_preco", conn).ExecuteScalar()) + 1
        End Using
        frmCadastrarTabelaPreco.lblId.Text = frmCadastrarTabelaPreco.tabelaID
        ' Opening the tab runs the form's Load, so items must be added to arItensNovos and its
        ' grid after this line, not before.
        frmMenu.abrirGuia(frmCadastrarTabelaPreco, "Cadastrar Tabela de Preço")
        For Each row As DataGridViewRow In marcados
            Dim item As New ItemTabelaPreco With {.id = row.Cells("id").Value, .integrationid = row.Cells("integrationid").Value, .ean = row.Cells("ean").Value,
                .referencia = row.Cells("referencia").Value, .nome = row.Cells("nome").Value, .preco = row.Cells("preco").Value, .preco7 = row.Cells("preco7").Value,
                .preco12 = row.Cells("preco12").Value, .preco17 = row.Cells("preco17").Value, .precoDistribuidor = row.Cells("precoDistribuidor").Value,
                .precoFranquia = row.Cells("precoFranquia").Value, .precoEcom = row.Cells("precoEcom").Value}
            ' With three ticked rows, the keys become 1, 2 and 3 in turn.
            arItensNovos.Add(arItensNovos.Count + 1, item)
            ' Cells are addressed by column name, so these names must exist in
            ' frmCadastrarTabelaPreco's grid.
            With frmCadastrarTabelaPreco.dtgDados
                Dim i As Integer = .Rows.Add()
                .Item("id", i).Value = item.id
                .Item("integrationid", i).Value = item.integrationid
                .Item("ean", i).Value = item.ean
                .Item("referencia", i).Value = item.referencia
                .Item("nome", i).Value = item.nome
                .Item("preco", i).Value = item.preco
                .Item("preco7", i).Value = item.preco7
                .Item("preco12", i).Value = item.preco12
                .Item("preco17", i).Value = item.preco17
                .Item("precoDistribuidor", i).Value = item.precoDistribuidor
                .Item("precoFranquia", i).Value = item.precoFranquia
                .Item("precoEcom", i).Value = item.precoEcom
            End With
        Next
        ' This passes the same "id-name" text, so the new table starts under the licensee chosen
        ' here.
        frmCadastrarTabelaPreco.cbxLicenciado.Text = cbxLicenciado.Text
    End Sub

    Private Sub frmItensPendentesTabelaPreco_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Hosted as a tab, the form's Parent is the tab page, so removing that page closes it.
        ' Shown on its own, Parent is Nothing and Escape does nothing.
        If e.KeyCode = Keys.Escape AndAlso Me.Parent IsNot Nothing Then frmMenu.tbcGuias.TabPages.Remove(Me.Parent)
    End Sub
End Class
