Imports System.ComponentModel
Imports Npgsql
Imports NpgsqlTypes
Imports FirebirdSql.Data.FirebirdClient
Imports Aspose.Cells

Public Class frmImportarGrade
    Dim strSQL As String
    ''' <summary>
    ''' Opened at Load from the MILLENIUM connection string and closed at FormClosed, so Button1 can
    ''' query it once per grid row.
    ''' </summary>
    Dim conexaoMillenium As New FirebirdSql.Data.FirebirdClient.FbConnection

    Private Sub frmImportarGrade_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        conexaoMillenium.ConnectionString = System.Configuration.ConfigurationManager.ConnectionStrings("MILLENIUM").ToString
        conexaoMillenium.Open()

    End Sub

    Private Sub frmImportarGrade_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        conexaoMillenium.Close()
    End Sub


    ''' <summary>
    ''' Rebuilds the grid in two passes: first one row per reference holding its comma-joined size
    ''' names from PostgreSQL, then a lookup in TAMANHOS for a grade whose sizes match that list
    ''' exactly.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        dtgDados.Columns.Clear()
        dtgDados.Rows.Clear()
        dtgDados.AllowUserToAddRows = False
        dtgDados.ReadOnly = True
        dtgDados.Columns.Add("ref", "ref")
        dtgDados.Columns.Add("size", "tam")
        dtgDados.Columns.Add("grade", "grade")

        Using conexao = ConexaoDB.GetConnection("")

            conexao.Open()

            ' The licensee id is the text before the first "-" in cbxLicenciado on
            ' frmExportacaoMillenium, so "12-Name" gives 12. Ordering by reference keeps each
            ' reference's rows together, which the loop below needs.
            strSQL = "SELECT pro.reference, siz.name FROM product pro LEFT JOIN size siz ON pro.size_id=siz.id WHERE pro.licensed_id=" + CStr(CInt(Split(frmExportacaoMillenium.cbxLicenciado.Text, "-")(0))) + " AND validated='True' GROUP BY pro.reference, siz.name ORDER BY pro.reference"
            Dim dr As IDataReader = getReader(conexao, strSQL)
            Dim strRef As String = ""
            Do While dr.Read()
                ' A new grid row starts only when the reference differs from the previous one, so
                ' all size rows of one reference collapse into a single grid row.
                If strRef <> "" & dr("reference") Then
                    dtgDados.Rows.Add()
                    strRef = "" & dr("reference")
                    dtgDados("ref", dtgDados.RowCount - 1).Value = "" & dr("reference")
                End If
                ' Sizes accumulate into one cell, so sizes P, M and G read in that order for one
                ' reference become "P,M,G".
                If dtgDados("size", dtgDados.RowCount - 1).Value & "" = "" Then
                    dtgDados("size", dtgDados.RowCount - 1).Value = dr("name")
                Else
                    dtgDados("size", dtgDados.RowCount - 1).Value &= "," & dr("name")
                End If
            Loop
            dr.Close()

            For i As Integer = 0 To dtgDados.RowCount - 1

                strSQL = "SELECT GRADE FROM TAMANHOS TAM WHERE 1=1 "
                Dim cont_tam As Integer = 0
                For Each tam As String In Split(dtgDados("size", i).Value, ",")
                    ' Each listed size adds a subquery requiring the candidate grade to contain
                    ' that size. Single quotes are doubled so the size can sit inside the string
                    ' literal.
                    strSQL += " AND '" + tam.Replace("'", "''") + "' IN (SELECT TAMANHO FROM TAMANHOS TAMA WHERE TAMA.GRADE=TAM.GRADE)"
                    cont_tam = cont_tam + 1
                Next
                ' The count check also requires the grade to have exactly as many sizes as listed.
                ' For example, "P,M,G" matches a grade with exactly P, M and G, but not one that
                ' also has GG.
                strSQL += " AND (SELECT COUNT(TAMANHO) FROM TAMANHOS TAMA WHERE TAMA.GRADE=TAM.GRADE)=" + CStr(cont_tam)

                dr = getReaderFB(conexaoMillenium, strSQL)
                ' If several grades match, the last one read stays in the cell; if none match, the
                ' cell stays empty.
                Do While dr.Read()
                    dtgDados("grade", i).Value = "" & dr(0)
                Loop
                dr.Close()

            Next


        End Using

    End Sub


    ''' <summary>
    ''' Saves one tam_grade_temp row for each grid row where Button1 found a grade. The reference
    ''' comes from column 0 and the grade from column 2, and both are passed through cSQLString.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Using conexao = ConexaoDB.GetConnection("")

            conexao.Open()

            Dim param_sql As New Dictionary(Of String, String)
            Dim param_sql_params As New Dictionary(Of String, String)

            Dim nome_tabela As String = "tam_grade_temp"
            For i As Integer = 0 To dtgDados.RowCount - 1

                ' Rows whose grade cell is empty are skipped, so only matched references are
                ' saved.
                If dtgDados("grade", i).Value <> "" Then

                    param_sql.Clear()
                    param_sql_params.Clear()

                    param_sql.Add("referencia", cSQLString(dtgDados(0, i).Value))
                    param_sql.Add("grade", cSQLString(dtgDados(2, i).Value))

                    Dim teste As String = SalvarSql(conexao, param_sql, param_sql_params, nome_tabela, False)

                End If
            Next
        End Using
    End Sub
End Class
