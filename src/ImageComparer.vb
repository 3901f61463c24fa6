''' <summary>
''' Sorts frmConsultaNotas' rows for the attachment image column ("anexo") by the attachment count
''' that the query keeps in the hidden column "anexoComparer".
''' </summary>
Public Class ImageComparer
    Implements IComparer

    Private ReadOnly sentido As Integer
    Protected colunaStatus As String = "anexoComparer"

    Public Sub New(ordem As SortOrder, columnIndex As Integer)
        sentido = If(ordem = SortOrder.Descending, -1, 1)
    End Sub

    Public Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare
        Dim valorX As Integer = mCInt(CType(x, DataGridViewRow).Cells(colunaStatus).Value)
        Dim valorY As Integer = mCInt(CType(y, DataGridViewRow).Cells(colunaStatus).Value)
        Return sentido * valorX.CompareTo(valorY)
    End Function
End Class
