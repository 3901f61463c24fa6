Imports Npgsql

''' <summary>
''' A manual closing (fechamento_licenciado_manual): the billed, returned and royalty totals of a
''' licensee's month closed outside the system, which its commissions are calculated from. Opened
''' with licensed_id_externo and dataFechamento for an existing one; with licensed_id_externo 0 the
''' licensee and month are chosen.
''' </summary>
Public Class frmFechamentoLicenciadoManual
    Public licensed_id_externo As Integer
    Public dataFechamento As Date

    ''' <summary>
    ''' Fills the licensee list and, in the same pass, selects the entry whose id equals
    ''' licensed_id_externo; with licensed_id_externo 0 no id matches, so the combo starts with no
    ''' selection.
    ''' </summary>
    Private Sub frmFechamentoLicenciadoManual_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using dr = getReader(conn, "SELECT id, name FROM licensed ORDER BY name")
                While dr.Read()
                    cbxLicenciado.Items.Add(New MeuItemData(mCInt(dr("id")), dr("name") & ""))
                    ' The match is selected while the list is still filling, so Items.Count - 1 is
                    ' the index of the item just added, which is the matching one.
                    If mCInt(dr("id")) = licensed_id_externo Then cbxLicenciado.SelectedIndex = cbxLicenciado.Items.Count - 1
                End While
            End Using
            ' New closing: both controls stay editable and the month defaults to the previous one,
            ' e.g. any day in March gives the 1st of February, and the value text boxes stay
            ' empty.
            If licensed_id_externo = 0 Then
                dtpMes.Value = firstDayOfMonth(Today.AddMonths(-1))
                Exit Sub
            End If
            ' Existing closing: licensee and month are locked, so a save writes back to the same
            ' licensed_id and mes_fechamento that were loaded.
            cbxLicenciado.Enabled = False
            dtpMes.Value = dataFechamento
            dtpMes.Enabled = False
            ' When no row exists for that licensee and month the reader returns nothing and the
            ' text boxes keep their current contents.
            Using cmd As New NpgsqlCommand("SELECT valor_faturado, valor_devolucao, royalties, nota_fiscal FROM fechamento_licenciado_manual WHERE licensed_id=@lic AND mes_fechamento=@mes", conn)
                cmd.Parameters.AddWithValue("@lic", licensed_id_externo)
                cmd.Parameters.AddWithValue("@mes", dataFechamento.Date)
                Using dr = cmd.ExecuteReader()
                    If dr.Read() Then
                        ' "N2" renders two decimal places with thousands separators of the current
                        ' culture.
                        txtFaturado.Text = Format(mCDec(dr("valor_faturado")), "N2")
                        txtDevolucao.Text = Format(mCDec(dr("valor_devolucao")), "N2")
                        txtRoyalties.Text = Format(mCDec(dr("royalties")), "N2")
                        txtNotaFiscal.Text = dr("nota_fiscal") & ""
                    End If
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Saves as an upsert of the (licensed_id, mes_fechamento) row, then recalculates that month's
    ''' commissions, refreshes the commissions query and closes.
    ''' </summary>
    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        ' Without a MeuItemData selected there is no licensee id, so nothing is written.
        If Not TypeOf cbxLicenciado.SelectedItem Is MeuItemData Then
            MsgBox("Selecione o licenciado.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim licenciado As Integer = DirectCast(cbxLicenciado.SelectedItem, MeuItemData).Valor
        ' Normalising to the first of the month makes any day picked in dtpMes hit the same key,
        ' e.g. the 17th becomes the 1st.
        Dim mes As Date = firstDayOfMonth(dtpMes.Value)
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            ' If the row exists the UPDATE changes it and the INSERT's NOT EXISTS skips; if not,
            ' the UPDATE touches zero rows and the INSERT creates it. Both statements get the same
            ' parameter set.
            For Each comandoSql In {"UPDATE fechamento_licenciado_manual SET valor_faturado=@fat, valor_devolucao=@dev, royalties=@roy, nota_fiscal=@nota WHERE licensed_id=@lic AND mes_fechamento=@mes",
                             "INSERT INTO fechamento_licenciado_manual (licensed_id, mes_fechamento, valor_faturado, valor_devolucao, royalties, nota_fiscal) SELECT @lic, @mes, @fat, @dev, @roy, @nota" &
                             " WHERE NOT EXISTS (SELECT 1 FROM fechamento_licenciado_manual WHERE licensed_id=@lic AND mes_fechamento=@mes)"}
                Using cmd As New NpgsqlCommand(comandoSql, conn)
                    cmd.Parameters.AddWithValue("@lic", licenciado)
                    cmd.Parameters.AddWithValue("@mes", mes)
                    cmd.Parameters.AddWithValue("@fat", mCDec(txtFaturado.Text))
                    cmd.Parameters.AddWithValue("@dev", mCDec(txtDevolucao.Text))
                    cmd.Parameters.AddWithValue("@roy", mCDec(txtRoyalties.Text))
                    cmd.Parameters.AddWithValue("@nota", txtNotaFiscal.Text)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
        ' Runs only after both statements have executed, so the calculation works on the totals
        ' just saved.
        calculaComissoesManual(licenciado, mes)
        MsgBox("Salvo com sucesso.", MsgBoxStyle.Information)
        ' Calls the query form's button handler directly, passing this click's sender and args, so
        ' its grid reflects the saved closing.
        My.Forms.frmConsultaComissoes.btnConsultar_Click(sender, e)
        Me.Close()
    End Sub
End Class
