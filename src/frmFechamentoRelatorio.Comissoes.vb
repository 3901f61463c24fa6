' Handles the commission part of the closing report form: saving the invoice number and starting
' the commission calculation. Before calculating, it counts stored commission rows for the same
' licensee and month, and asks the user to confirm a recalculation if any exist. Any error during
' the check or the calculation is shown in a critical message box.
Imports Npgsql
Partial Public Class frmFechamentoRelatorio
    Inherits System.Windows.Forms.Form

    Private Sub btnSaldo_Click(sender As Object, e As EventArgs)
        frmFechamentoSaldo.Dispose()
        frmFechamentoSaldo.Show()
    End Sub

    Private Sub TableLayoutPanel2_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub txtNotaFiscal_Leave(sender As Object, e As System.EventArgs) Handles txtNotaFiscal.Leave
        ' Writes the field's text to the current closing record each time focus leaves it, whether
        ' or not the text changed.
        ConexaoDB.executaSqlNonQuery("UPDATE fechamento_licenciado set nota_fiscal=" & cSQLString(txtNotaFiscal.Text) & " WHERE id=" & idFechamento)
    End Sub

    Private Sub btnComissoes_Click(sender As System.Object, e As System.EventArgs) Handles btnCalculaComissoes.Click

        Try


            'Primeiramente, verificando se o fechamento já possui comissões calculadas.
            Dim temResultado As Boolean = False
            strSQL = "SELECT COUNT(comissao_id) FROM fechamento_licenciado_comissoes WHERE licensed_id=" & idLicenciado & " AND mes_fechamento= " & cDateSQL(dataMes)
            Using cn As NpgsqlConnection = ConexaoDB.GetConnection("")
                cn.Open()
                Using dr As NpgsqlDataReader = getReader(cn, strSQL)
                    While dr.Read
                        ' COUNT returns a single row, so a value such as 3 sets the flag and 0
                        ' leaves it False.
                        If Ultis.mCInt(dr(0)) > 0 Then temResultado = True
                    End While
                    dr.Close()
                End Using
            End Using

            If temResultado Then
                ' Já possui comissões calculadas, perguntando se deseja recalcular
                If MsgBox("Este fechamento já possui comissões calculadas." & vbCrLf & "Deseja recalcular?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    ' Answering No keeps the existing commissions as they are.
                    Exit Sub
                End If
            End If

            ' Reached when no commissions exist or the user confirmed recalculation.
            calculaComissoes(idFechamento, idLicenciado, dataMes)
        Catch ex As Exception
            MsgBox("Não foi possível calcular as comissões deste licenciado." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

End Class
