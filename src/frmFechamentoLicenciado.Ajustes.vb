' Fills the single summary row of the financial-adjustment grid for the selected licensee and
' closing month. It writes fixed labels into columns 0, 3, 6 and 9, then opens one connection and
' runs two grouped sum queries: one over fechamento_ajuste and one over fechamento_ajuste_mkt.
' Each type's total goes into its named column. dataMes and idLicenciado must be set before
' montaGridAjustes runs, and strSQL is reused for both queries.
Imports Npgsql

Partial Public Class frmFechamentoLicenciado
    Inherits System.Windows.Forms.Form

#Region "Declarações"

#End Region

    Public Sub montaGridAjustes()
        ' Clearing first lets repeated calls rebuild row 0 instead of appending another row.
        dtgAjusteFinanceiro.Rows.Clear()

        ' With the placeholder row off, the row added next is the only one, so index 0 addresses
        ' it.
        dtgAjusteFinanceiro.AllowUserToAddRows = False

        dtgAjusteFinanceiro.Rows.Add()

        dtgAjusteFinanceiro.Item(0, 0).Value = "Desconto:"
        dtgAjusteFinanceiro.Item(0, 0).Style.BackColor = Color.Lavender

        dtgAjusteFinanceiro.Item(3, 0).Value = "Acréscimo:"
        dtgAjusteFinanceiro.Item(3, 0).Style.BackColor = Color.Lavender

        dtgAjusteFinanceiro.Item(6, 0).Value = "Mkt Desc.:"
        dtgAjusteFinanceiro.Item(6, 0).Style.BackColor = Color.Lavender

        dtgAjusteFinanceiro.Item(9, 0).Value = "Mkt Acrés:"
        dtgAjusteFinanceiro.Item(9, 0).Style.BackColor = Color.Lavender

        Using cn As NpgsqlConnection = GetConnection("")

            cn.Open()

            strSQL = "SELECT SUM(valor) As Valor, tipo" & vbNewLine
            strSQL &= " FROM fechamento_ajuste" & vbNewLine
            strSQL &= " WHERE mes_fechamento=" & cDateSQL(dataMes) & vbNewLine
            strSQL &= " AND licensed_id=" & idLicenciado & vbNewLine
            strSQL &= " GROUP BY tipo" & vbNewLine

            Using dr As IDataReader = getReader(cn, strSQL)

                While dr.Read()

                    ' Only "A" (addition) and "D" (discount) are placed; any other tipo row is
                    ' read and ignored.
                    If dr.Item("tipo") & "" = "A" Then
                        dtgAjusteFinanceiro.Item("acrescimoFinanceiro", 0).Value = mCDec(dr.Item("Valor"))
                        ' "N2" shows the summed value with two decimal places.
                        dtgAjusteFinanceiro.Item("acrescimoFinanceiro", 0).Style.Format = "N2"

                    ElseIf dr.Item("tipo") & "" = "D" Then

                        dtgAjusteFinanceiro.Item("descontoFinanceiro", 0).Value = mCDec(dr.Item("Valor"))
                        dtgAjusteFinanceiro.Item("descontoFinanceiro", 0).Style.Format = "N2"

                    End If

                End While

                dr.Close()

            End Using


            ' Same query shape against the marketing table on the already open connection; a type
            ' with no rows leaves its cell empty.
            strSQL = "SELECT SUM(valor) As Valor, tipo" & vbNewLine
            strSQL &= " FROM fechamento_ajuste_mkt" & vbNewLine
            strSQL &= " WHERE mes_fechamento=" & cDateSQL(dataMes) & vbNewLine
            strSQL &= " AND licensed_id=" & idLicenciado & vbNewLine
            strSQL &= " GROUP BY tipo" & vbNewLine

            Using dr As IDataReader = getReader(cn, strSQL)

                While dr.Read()

                    ' Marketing totals fill cMktAcrescimoValor and cMktDescValor, beside the
                    ' labels in columns 9 and 6.
                    If dr.Item("tipo") & "" = "A" Then
                        dtgAjusteFinanceiro.Item("cMktAcrescimoValor", 0).Value = mCDec(dr.Item("Valor"))
                        dtgAjusteFinanceiro.Item("cMktAcrescimoValor", 0).Style.Format = "N2"

                    ElseIf dr.Item("tipo") & "" = "D" Then

                        dtgAjusteFinanceiro.Item("cMktDescValor", 0).Value = mCDec(dr.Item("Valor"))
                        dtgAjusteFinanceiro.Item("cMktDescValor", 0).Style.Format = "N2"

                    End If

                End While

                dr.Close()

            End Using


        End Using

    End Sub

End Class
