Imports Npgsql

''' <summary>
''' A financial adjustment of a licensee's closing month (fechamento_ajuste): an addition (tipo "A")
''' or a discount ("D") to the royalties. Lists the month's entries of that type, saves a new one
''' and refreshes the open closing screens of that licensee and month.
''' </summary>
Public Class frmAjusteFinanceiro
    ''' <summary>
    ''' tipo, dataMes and licensed_id must be set before the form loads, because Load and every
    ''' query below read them; any tipo other than "A" is labelled as a discount.
    ''' </summary>
    Public tipo As String
    Public dataMes As Date
    Public licensed_id As Integer
    ''' <summary>
    ''' Protected so frmAjusteFinanceiroMkt can point the form at another table in its constructor;
    ''' every query here concatenates it.
    ''' </summary>
    Protected tabela As String = "fechamento_ajuste"

    Private Sub frmAjusteFinanceiro_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblTipo.Text = If(tipo = "A", "Acréscimo", "Desconto") & " de " & Format(dataMes, "MM/yyyy")
        carregaDados()
    End Sub

    ''' <summary>
    ''' The grid is cleared first, so calling this again reloads instead of appending.
    ''' </summary>
    Sub carregaDados()
        dtgDados.Rows.Clear()
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using cmd As New NpgsqlCommand("SELECT mes_fechamento, tipo, valor FROM " & tabela & " WHERE licensed_id=@lic AND mes_fechamento=@mes AND tipo=@tipo", conn)
                cmd.Parameters.AddWithValue("@lic", licensed_id)
                ' The month matches only by exact date, and btnSalvar stores the same
                ' dataMes.Date, so this list finds what this form saved.
                cmd.Parameters.AddWithValue("@mes", dataMes.Date)
                cmd.Parameters.AddWithValue("@tipo", tipo)
                Using dr = cmd.ExecuteReader()
                    While dr.Read()
                        dtgDados.Rows.Add(Format(CDate(dr("mes_fechamento")), "MM/yyyy"), If(dr("tipo") & "" = "A", "Acréscimo", "Desconto"), mCDec(dr("valor")))
                    End While
                End Using
            End Using
        End Using
    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        ' Rejects zero, negative and unreadable input alike, since mCDec turns unreadable text
        ' into 0.
        If Not mCDec(txtValor.Text) > 0 Then
            MsgBox("Informe o valor.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Using conn As NpgsqlConnection = ConexaoDB.GetConnection("")
            conn.Open()
            Using cmd As New NpgsqlCommand("INSERT INTO " & tabela & " (licensed_id, mes_fechamento, tipo, valor) VALUES (@lic, @mes, @tipo, @valor)", conn)
                cmd.Parameters.AddWithValue("@lic", licensed_id)
                cmd.Parameters.AddWithValue("@mes", dataMes.Date)
                cmd.Parameters.AddWithValue("@tipo", tipo)
                cmd.Parameters.AddWithValue("@valor", mCDec(txtValor.Text))
                cmd.ExecuteNonQuery()
            End Using
        End Using
        ' Open closing screens for the same licensee and exactly the same dataMes are refreshed;
        ' the matches are copied to a list first, so the loop does not enumerate OpenForms while
        ' those screens reload.
        For Each frm In Application.OpenForms.OfType(Of frmFechamentoLicenciado)().Where(Function(f) f.idLicenciado = licensed_id AndAlso f.dataMes = dataMes).ToList()
            frm.recarregar()
        Next
        For Each frm In Application.OpenForms.OfType(Of frmFechamentoRelatorio)().Where(Function(f) f.idLicenciado = licensed_id AndAlso f.dataMes = dataMes).ToList()
            frm.carregaFechamento()
        Next
        MsgBox("Salvo com sucesso.", MsgBoxStyle.Information)
        ' The form closes without reloading its own grid.
        Me.Close()
    End Sub
End Class
