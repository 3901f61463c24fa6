Imports Npgsql

''' <summary>
''' The clients' royalty balances (fechamento_saldo): credit from returns past the return deadline
''' that the licensee's next closings debit from the client's sales. Filter by licensee (blank: all).
''' </summary>
Public Class frmFechamentoSaldo

    Private Sub frmFechamentoSaldo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The blank first entry is a plain string rather than a MeuItemData, so consultar sends 0
        ' for it and lists every licensee.
        cbxLicenciado.Items.Add("")
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using dr = getReader(conn, "SELECT id, name FROM licensed ORDER BY name")
                While dr.Read()
                    cbxLicenciado.Items.Add(New MeuItemData(dr("id"), dr("name") & ""))
                End While
            End Using
        End Using
        ' Index 0 is the blank entry, so the form opens with the balances of all licensees before
        ' any filter is chosen.
        cbxLicenciado.SelectedIndex = 0
        consultar()
    End Sub

    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        consultar()
    End Sub

    Private Sub consultar()
        dtgDados.Rows.Clear()
        Dim total As Double = 0
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            ' The client name comes from a subquery with LIMIT 1, so several client rows sharing
            ' an inscription never multiply a balance row, and a balance with no matching client
            ' still appears with a blank name; rows whose balance is exactly zero are left out.
            Using cmd As New NpgsqlCommand("SELECT l.name, s.inscription, s.saldo, (SELECT c.corporatename FROM client c WHERE c.inscription=s.inscription LIMIT 1) AS cliente" &
                                           " FROM fechamento_saldo s JOIN licensed l ON l.id=s.licensed_id" &
                                           " WHERE s.saldo<>0 AND (@lic=0 OR s.licensed_id=@lic) ORDER BY l.name, cliente", conn)
                ' When @lic is 0, the first half of the OR is true for every row, so the licensee
                ' filter is switched off.
                cmd.Parameters.AddWithValue("@lic", If(TypeOf cbxLicenciado.SelectedItem Is MeuItemData, mCInt(DirectCast(cbxLicenciado.SelectedItem, MeuItemData).Valor), 0))
                Using dr = cmd.ExecuteReader()
                    While dr.Read()
                        dtgDados.Rows.Add(dr("name") & "", dr("inscription") & "", dr("cliente") & "", mCDec(dr("saldo")))
                        ' Credits and debits net out in the total: balances 150 and -40 show
                        ' "Total: 110.00", with separators following the current culture.
                        total += mCDec(dr("saldo"))
                    End While
                End Using
            End Using
        End Using
        lblTotal.Text = "Total: " & Format(total, "N2")
    End Sub

End Class
