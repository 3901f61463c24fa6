''' <summary>
''' Compares a licensee's realized billing and royalties with its guaranteed minimums over a
''' 12-month window that ends at the contract's application month for the chosen year. Load sets up
''' the grid and fills the licensee list. The query button first reads the application month, then
''' labels the month columns. It then fills the realized rows from closings and the minimum rows
''' from monthly percentages, and marks in red any realized cell that falls below its minimum. Each
''' query overwrites the shared strSQL field.
''' </summary>
Public Class frmAcompanhaMinimosGarantidos
    Private strSQL As String

    Private Sub frmAcompanhaMinimosGarantidos_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        dtgDados.AllowUserToAddRows = False
        ' A label column, the 12 months of the window and the total (column 13), which
        ' btnConsultar_Click fills.
        dtgDados.ColumnCount = 14
        dtgDados.Columns(13).HeaderText = "Total"
        ' Column 0 holds the text row labels, so only columns 1 to 13 get the numeric format.
        For X As Integer = 1 To dtgDados.ColumnCount - 1
            dtgDados.Columns(X).DefaultCellStyle.Format = "N2"
            dtgDados.Columns(X).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next

        CarregaLicenciados()
    End Sub

    Private Sub CarregaLicenciados()
        cbxLicenciado.Items.Clear()
        ' The blank first entry lets the user leave the licensee empty, which btnConsultar_Click
        ' rejects through the combo's Text.
        cbxLicenciado.Items.Add("")

        Using SQLConn As Npgsql.NpgsqlConnection = ConexaoDB.GetConnection("")
            SQLConn.Open()


            strSQL = "Select  id, name "
            strSQL &= vbCrLf
            strSQL &= "FROM licensed"
            strSQL &= vbCrLf
            strSQL &= "ORDER BY name"
            strSQL &= vbCrLf

            Dim rsTmp1 As IDataReader = getReader(SQLConn, strSQL)

            While rsTmp1.Read
                ' Each item keeps the licensee id, which the query methods read back through
                ' SelectedItem as Valor.
                cbxLicenciado.Items.Add(New MeuItemData(rsTmp1("id"), rsTmp1("name")))
            End While
            rsTmp1.Close()
        End Using
    End Sub

    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click

        ' Rows are cleared before validation, so an invalid or empty query leaves the grid without
        ' stale figures.
        dtgDados.Rows.Clear()

        If cbxLicenciado.Text = "" Or txtAno.Text = "" Then
            MsgBox("Informe todos os campos.", vbCritical)
            Exit Sub
        End If

        Const meses = 12
        Dim mesAplicacao As Integer = 0
        Dim dataInicial As Date
        Dim dataFinal As Date

        strSQL = "SELECT mes_aplicacao FROM licensed_minimo_garantido WHERE licensed_id=" & CType(cbxLicenciado.SelectedItem, MeuItemData).Valor & vbCrLf
        strSQL &= " AND ano=" & Ultis.mCInt(txtAno.Text)

        Using SQLConn As Npgsql.NpgsqlConnection = ConexaoDB.GetConnection("")
            SQLConn.Open()

            Using dr As IDataReader = getReader(SQLConn, strSQL)

            ' If several rows match, the last one read sets mesAplicacao.
            While dr.Read
                mesAplicacao = Ultis.mCInt(dr("mes_aplicacao"))
            End While
            dr.Close()

            End Using

            ' A missing row or a month of zero or less ends the query silently, with the rows
            ' already cleared.
            If mesAplicacao <= 0 Then
                Exit Sub
            End If

            ' The date string is built day first and parsed with CDate under the current culture.
            ' For example, month 3 and year 2024 give 1 March 2024, and dataFinal becomes 1 April
            ' 2023.
            dataInicial = CDate("01" & "/" & CStr(mesAplicacao).PadLeft(2, "0") & "/" & txtAno.Text)
            dataFinal = dataInicial.AddMonths(-11)
            Dim aux_data As Date = dataFinal
            Dim i As Integer = 1
            Dim coluna As String = ""

            Do While i <= meses
                ' Names each column as yyyyMM, for example "202304" for April 2023, so that
                ' closing rows can find their cell by name.
                coluna = CStr(aux_data.Year) & CStr(aux_data.Month).PadLeft(2, "0")
                dtgDados.Columns(i).Name = coluna
                dtgDados.Columns(i).HeaderText = Ultis.getNomeMes(aux_data.Month).ToString.Substring(0, 3) & "/" & CStr(aux_data.Year)
                aux_data = aux_data.AddMonths(1)
                i += 1
            Loop
            ' The four rows that the fills below address by index.
            For Each linha In {"Faturamento Realizado", "Faturamento Mínimo", "Royalties Realizado", "Royalties Mínimo"}
                dtgDados.Rows.Add(linha)
            Next

            'Data fechamentos
            strSQL = "SELECT mes_fechamento, Fat, royalties_fechamento FROM" & vbCrLf
            strSQL &= "(SELECT mes_fechamento,valor_faturado-valor_devolucao As Fat, royalties_fechamento" & vbCrLf
            strSQL &= "FROM fechamento_licenciado" & vbCrLf
            strSQL &= "WHERE licensed_id=" & CType(cbxLicenciado.SelectedItem, MeuItemData).Valor & vbCrLf
            strSQL &= "AND mes_fechamento>=" & cDateSQL(dataFinal) & vbCrLf
            strSQL &= "AND mes_fechamento<=" & cDateSQL(dataInicial) & vbCrLf
            strSQL &= "UNION" & vbCrLf
            strSQL &= "SELECT mes_fechamento,valor_faturado-valor_devolucao As Fat, royalties" & vbCrLf
            strSQL &= "FROM fechamento_licenciado_manual" & vbCrLf
            strSQL &= "WHERE licensed_id=" & CType(cbxLicenciado.SelectedItem, MeuItemData).Valor & vbCrLf
            strSQL &= "AND mes_fechamento>=" & cDateSQL(dataFinal) & vbCrLf
            strSQL &= "AND mes_fechamento<=" & cDateSQL(dataInicial) & vbCrLf
            strSQL &= ") t " & vbCrLf
            strSQL &= "ORDER BY mes_fechamento"

            Using dr As IDataReader = getReader(SQLConn, strSQL)

                While dr.Read
                    coluna = CStr(CDate(dr("mes_fechamento")).Year) & CStr(CDate(dr("mes_fechamento")).Month).PadLeft(2, "0")

                    ' If two rows share a month, the cell keeps the last value read, while the
                    ' total in column 13 adds both.
                    dtgDados.Item(coluna, 0).Value = Ultis.mCDec(dr("Fat"))
                    dtgDados.Item(13, 0).Value += Ultis.mCDec(dr("Fat"))
                    dtgDados.Item(coluna, 2).Value = Ultis.mCDec(dr("royalties_fechamento"))
                    dtgDados.Item(13, 2).Value += Ultis.mCDec(dr("royalties_fechamento"))
                End While

                dr.Close()
            End Using

            'Meses
            strSQL = "SELECT faturamento_anual, royalties_anual, mm.percentual_faturamento, mm.percentual_royalties, mm.mes" & vbCrLf
            strSQL &= "FROM licensed_minimo_garantido m" & vbCrLf
            strSQL &= "LEFT JOIN licensed_minimo_garantido_mes mm" & vbCrLf
            strSQL &= "ON mm.licensed_id=m.licensed_id" & vbCrLf
            strSQL &= "AND mm.ano=m.ano" & vbCrLf
            strSQL &= "WHERE m.licensed_id=" & CType(cbxLicenciado.SelectedItem, MeuItemData).Valor & vbCrLf
            strSQL &= "AND m.ano=" & Ultis.mCInt(txtAno.Text) & vbCrLf
            Using dr As IDataReader = getReader(SQLConn, strSQL)
                While dr.Read

                    If Ultis.mCDec(dr("percentual_faturamento")) > 0 Then
                        ' The column is the stored month number itself, not a yyyyMM name. Month m
                        ' therefore lands in the m-th column of the window. For example, 120000 at
                        ' 10% puts 12000 there.
                        dtgDados.Item(Ultis.mCInt(dr("mes")), 1).Value = Ultis.mCDec(dr("faturamento_anual")) * (Ultis.mCDec(dr("percentual_faturamento")) / 100)
                        dtgDados.Item(13, 1).Value += dtgDados.Item(Ultis.mCInt(dr("mes")), 1).Value
                        ' Realized billing below its minimum turns red. A month with no minimum,
                        ' where the percentage is zero or less, is never compared.
                        If dtgDados.Item(Ultis.mCInt(dr("mes")), 1).Value > dtgDados.Item(Ultis.mCInt(dr("mes")), 0).Value Then
                            dtgDados.Item(Ultis.mCInt(dr("mes")), 0).Style.ForeColor = Color.Red
                        End If
                    End If

                    If Ultis.mCDec(dr("percentual_royalties")) > 0 Then
                        dtgDados.Item(Ultis.mCInt(dr("mes")), 3).Value = Ultis.mCDec(dr("royalties_anual")) * (Ultis.mCDec(dr("percentual_royalties")) / 100)
                        dtgDados.Item(13, 3).Value += dtgDados.Item(Ultis.mCInt(dr("mes")), 3).Value

                        ' The same check for royalties compares row 3, the minimum, against row 2,
                        ' the realized value.
                        If dtgDados.Item(Ultis.mCInt(dr("mes")), 3).Value > dtgDados.Item(Ultis.mCInt(dr("mes")), 2).Value Then
                            dtgDados.Item(Ultis.mCInt(dr("mes")), 2).Style.ForeColor = Color.Red
                        End If
                    End If
                End While
                dr.Close()
            End Using

            ' Runs after all fills, so the widths fit the final values and the headers.
            dtgDados.AutoResizeColumns()

        End Using

    End Sub
End Class
