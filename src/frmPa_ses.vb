''' <summary>
''' Lists every country from the fap_pais_origem table in a grid with a tick column, ticking those
''' named in the list given to the constructor. The constructor loads the grid at once, and
''' getPaises later returns the ticked names in grid order. With viewmode set, the grid is disabled
''' so the ticks are only shown.
''' </summary>
Public Class frmPaíses

    Private ReadOnly Property viewmode As Boolean

    Sub New(Optional ByRef paises As List(Of String) = Nothing, Optional viewmode As Boolean = False)

        ' Este método é requerido pelo designer.
        InitializeComponent()

        ' Set before populateDataGrid, which reads viewmode to lock the grid.
        Me._viewmode = viewmode
        ' Adicione qualquer inicialização depois da chamada a InitializeComponent().
        Call Me.populateDataGrid(paises)
    End Sub

    Sub populateDataGrid(paises As List(Of String))

        Me.dtgPaises.Rows.Clear()

        Dim sql As String = "SELECT * FROM fap_pais_origem;"

        Using tConexao As Npgsql.NpgsqlConnection = ConexaoDB.GetConnection("")
            tConexao.Open()
            Using reader As IDataReader = getReader(tConexao, sql)
                While reader.Read

                    ' Column 0 is the tick, starting unticked; column 1 holds the pais value.
                    Dim newRow As Integer = Me.dtgPaises.Rows.Add(New Object() {False,
                                                                                reader("pais")})

                End While
            End Using
        End Using

        For Each tRow As DataGridViewRow In Me.dtgPaises.Rows
            ' The match is exact and case-sensitive; with no list, every row stays unticked.
            If paises IsNot Nothing AndAlso paises.Contains(CStr(tRow.Cells(1).Value)) Then
                tRow.Cells(0).Value = True
            End If
        Next

        If Me.viewmode Then
            Me.dtgPaises.Enabled = False
            Me.cSelecione.ReadOnly = True
            Me.dtgPaises.ClearSelection()
        End If

    End Sub

    Function getPaises() As List(Of String)
        Dim x As New List(Of String)

        Me.dtgPaises.ClearSelection()

        For Each tRow As DataGridViewRow In Me.dtgPaises.Rows
            If Convert.ToBoolean(tRow.Cells(Me.cSelecione.Index).Value) Then
                x.Add(CStr(tRow.Cells(Me.cPaises.Index).Value))

            End If

        Next
        Return x
    End Function
    Private Sub dtgPaises_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgPaises.CellContentClick
        If e.ColumnIndex = 0 Then
            ' Commits the tick edit at once, so the cell value read by getPaises is current.
            Me.dtgPaises.EndEdit()
        End If
    End Sub
End Class
