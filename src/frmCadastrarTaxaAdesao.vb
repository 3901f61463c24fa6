Imports Npgsql

''' <summary>
''' A licensee's membership fee (licensed_taxa_adesao): period, total, number of instalments,
''' invoice and note. Opened with licensed_id 0 for a new one; otherwise it edits that licensee's
''' latest fee (the list keys a fee by licensee and start date).
''' </summary>
Public Class frmCadastrarTaxaAdesao
    ''' <summary>
    ''' Set by the caller before the form is shown; 0 opens a new fee with any licensee to choose.
    ''' </summary>
    Public licensed_id As Integer
    ''' <summary>
    ''' Start date of the fee that was loaded. It is the key the UPDATE matches on; with no value,
    ''' the save inserts.
    ''' </summary>
    Private dataInicialGravada As Date?

    Private Sub frmCadastrarTaxaAdesao_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using dr = getReader(conn, "SELECT id, name FROM licensed ORDER BY name")
                While dr.Read()
                    cbxLicenciado.Items.Add(New MeuItemData(mCInt(dr("id")), dr("name") & ""))
                    ' Selects the licensee as its item is added; an id of 0 selects none.
                    If mCInt(dr("id")) = licensed_id Then cbxLicenciado.SelectedIndex = cbxLicenciado.Items.Count - 1
                End While
            End Using
            If licensed_id = 0 Then Exit Sub
            ' The licensee is locked, because the UPDATE finds the row by licensee and stored
            ' start date.
            cbxLicenciado.Enabled = False
            ' Only the fee with the latest start date is loaded. If there is none,
            ' dataInicialGravada stays empty and the save inserts.
            Using cmd As New NpgsqlCommand("SELECT data_inicial, data_final, valor_total, parcelas, numero_nota, observacao FROM licensed_taxa_adesao WHERE licensed_id=@lic ORDER BY data_inicial DESC LIMIT 1", conn)
                cmd.Parameters.AddWithValue("@lic", licensed_id)
                Using dr = cmd.ExecuteReader()
                    If dr.Read() Then
                        dataInicialGravada = CDate(dr("data_inicial"))
                        dtpInicial.Value = dataInicialGravada.Value
                        dtpFinal.Value = CDate(dr("data_final"))
                        txtValorTotal.Text = Format(mCDec(dr("valor_total")), "N2")
                        txtParcelas.Text = mCInt(dr("parcelas"))
                        txtNota.Text = dr("numero_nota") & ""
                        txtObservacao.Text = dr("observacao") & ""
                    End If
                End Using
            End Using
        End Using
    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        If Not TypeOf cbxLicenciado.SelectedItem Is MeuItemData Then
            MsgBox("Selecione o licenciado.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If dtpFinal.Value.Date < dtpInicial.Value.Date Then
            MsgBox("Período inválido.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' "Not ... > 0" refuses zero and negative values, so both the total and the instalments
        ' must be positive.
        If Not mCDec(txtValorTotal.Text) > 0 OrElse Not mCInt(txtParcelas.Text) > 0 Then
            MsgBox("Informe o valor total e o número de parcelas.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' The UPDATE matches the stored start date, not the one typed, so the start date itself
        ' can change. For example, stored day 10 edited to day 15 gives SET data_inicial = day 15
        ' WHERE data_inicial = day 10.
        Dim sql = If(dataInicialGravada.HasValue,
                     "UPDATE licensed_taxa_adesao SET data_inicial=@inicial, data_final=@final, valor_total=@valor, parcelas=@parcelas, numero_nota=@nota, observacao=@obs WHERE licensed_id=@lic AND data_inicial=@gravada",
                     "INSERT INTO licensed_taxa_adesao (licensed_id, data_inicial, data_final, valor_total, parcelas, numero_nota, observacao) VALUES (@lic, @inicial, @final, @valor, @parcelas, @nota, @obs)")
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using cmd As New NpgsqlCommand(sql, conn)
                cmd.Parameters.AddWithValue("@lic", mCInt(DirectCast(cbxLicenciado.SelectedItem, MeuItemData).Valor))
                ' @gravada is always added; the INSERT does not use it, and with no value
                ' GetValueOrDefault passes Date's default.
                cmd.Parameters.AddWithValue("@gravada", dataInicialGravada.GetValueOrDefault())
                cmd.Parameters.AddWithValue("@inicial", dtpInicial.Value.Date)
                cmd.Parameters.AddWithValue("@final", dtpFinal.Value.Date)
                cmd.Parameters.AddWithValue("@valor", mCDec(txtValorTotal.Text))
                ' The instalment count is sent as text.
                cmd.Parameters.AddWithValue("@parcelas", CStr(mCInt(txtParcelas.Text)))
                cmd.Parameters.AddWithValue("@nota", txtNota.Text)
                cmd.Parameters.AddWithValue("@obs", txtObservacao.Text)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        MsgBox("Salvo com sucesso.", MsgBoxStyle.Information)
        ' The list form reloads its data before this form closes, so the saved fee shows there.
        frmTaxaDeAdesao.carregaDados()
        Me.Close()
    End Sub
End Class
