' Records a manual commission value for one month, one commissioned person and one licensee. On
' load, two combo boxes are filled with id/name pairs from the database, and the date picker is
' set to the start of the previous month. Saving builds a key dictionary (month, commissioned id,
' licensee id) and a data dictionary (value, note), then hands both to SalvarSql for the
' fechamento_comissao_manual table.
Imports Npgsql
Imports NpgsqlTypes

Public Class frmFechamentoComissaoManual
    Dim strSQL As String
    Private Sub frmCadastrarComissaoValorManual_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CarregaLicenciados()
        ' Any day of the current month gives the first day of the month before.
        Me.dtpInicial.Value = Ultis.firstDayOfMonth(Today.AddMonths(-1))
        carregarComissionados()
    End Sub

    Public Sub carregarComissionados()
        Using cn = ConexaoDB.GetConnection("")
            cn.Open()
            strSQL = "SELECT id, name FROM comissionados "
            Using rd = getReader(cn, strSQL)
                While rd.Read()
                    cbxComissionados.Items.Add(New MeuItemData(rd("id"), rd("name")))
                End While
                rd.Close()
            End Using
        End Using
    End Sub

    Private Sub CarregaLicenciados()
        Me.cbxLicenciado.Items.Clear()
        ' The blank entry is a plain string, not MeuItemData, so the save check rejects it.
        Me.cbxLicenciado.Items.Add("")
        Using cn = ConexaoDB.GetConnection("")
            cn.Open()
            strSQL = "Select  id, name 
"
            strSQL += "FROM licensed
"
            strSQL += "ORDER BY name
"

            Dim rd = getReader(cn, strSQL)
            While rd.Read()
                cbxLicenciado.Items.Add(New MeuItemData(rd("id"), rd("name")))
            End While
            rd.Close()
        End Using
    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        Dim msg As String
        Dim chave_tabela As String = "fechamento_comissao_manual"
        Dim camposPK As New Dictionary(Of String, String)
        Dim camposDADOS As New Dictionary(Of String, String)
        ' An empty selection (Nothing) also fails TypeOf, so both unselected and blank cases stop
        ' here.
        If Not TypeOf Me.cbxComissionados.SelectedItem Is MeuItemData OrElse Not TypeOf Me.cbxLicenciado.SelectedItem Is MeuItemData Then
            MsgBox("Selecione o comissionado e o licenciado.", vbExclamation)
            Exit Sub
        End If
        ' Any picked day is normalised to the month's first day, so picking the 17th or the 3rd of
        ' a month yields the same key.
        camposPK.Add("mes_fechamento", cDateSQL(Ultis.firstDayOfMonth(Me.dtpInicial.Value)))
        camposPK.Add("comissionado_id", CType(Me.cbxComissionados.SelectedItem, MeuItemData).Valor)
        camposPK.Add("licensed_id", CType(Me.cbxLicenciado.SelectedItem, MeuItemData).Valor)
        camposDADOS.Add("valor", cSQLNumber(Ultis.mCDec(txtValor.Text)))
        camposDADOS.Add("observacao", cSQLString(txtObservacao.Text))

        Using cn = ConexaoDB.GetConnection("")
            cn.Open()
            msg = SalvarSql(cn, camposPK, camposDADOS, chave_tabela, False)
            ' An empty message is treated as success.
            If msg <> "" Then
                ' A message containing DUPLICAR in any case is read as a key collision with an
                ' existing entry.
                If UCase(msg) Like "*DUPLICAR*" Then
                    MsgBox("Já possui um lançamento neste período para este licenciado e comissionado..", vbCritical)
                Else
                    MsgBox("Erro ao salvar." & vbNewLine & vbNewLine & msg, vbCritical)
                End If
                ' The window stays open so the entry can be corrected.
                Exit Sub
            Else
                MsgBox("Salvo com sucesso.", vbInformation)
            End If
        End Using
        ' The query screen is refreshed and this window is closed only after a successful
        ' save.
        My.Forms.frmConsultaComissoes.btnConsultar_Click(sender, e)
        Me.Close()
    End Sub
End Class
