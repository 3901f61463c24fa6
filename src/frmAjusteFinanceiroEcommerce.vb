Imports Npgsql

''' <summary>
''' Adds a financial adjustment (ajustes_financeiros) to an e-commerce store's closing. frmFechamentoPrevia
''' sets cnpj_loja, id_loja and data before ShowDialog; the adjustment is stored with that exact date,
''' which is how the preview finds it. The value may be negative (a charge) or positive (a credit).
''' </summary>
Public Class frmAjusteFinanceiroEcommerce
    Public cnpj_loja As String
    Public id_loja As Integer
    Public data As Date

    Private Sub frmAjusteFinanceiroEcommerce_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtCnpj.Text = cnpj_loja
        txtData.Text = data.ToShortDateString
    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        If mCDec(txtValor.Text) = 0 Then
            MsgBox("Valor inválido.", vbCritical)
            Exit Sub
        End If

        Using conn As NpgsqlConnection = ConexaoDB.GetConnectionFechamentoEcommerce("")
            conn.Open()
            Using cmd As New NpgsqlCommand("INSERT INTO ajustes_financeiros (data, id_loja, valor, observacao) VALUES (@data, @id_loja, @valor, @observacao)", conn)
                cmd.Parameters.AddWithValue("@data", data)
                cmd.Parameters.AddWithValue("@id_loja", id_loja)
                cmd.Parameters.AddWithValue("@valor", mCDec(txtValor.Text))
                cmd.Parameters.AddWithValue("@observacao", txtObservacao.Text.Trim)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        MsgBox("Salvo com sucesso.", vbInformation)
        Close()
    End Sub
End Class
