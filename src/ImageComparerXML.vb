''' <summary>
''' Sorts frmConsultaNotas' rows for the XML check image column ("conferenciaXML") by the status
''' code that the query keeps in the hidden column "conferenciaXMLComparer" (0 validated,
''' 1 divergent, 2 invalid, 3 rejected or approved, 4 not checked).
''' </summary>
Public Class ImageComparerXML
    Inherits ImageComparer

    Public Sub New(ordem As SortOrder, columnIndex As Integer)
        MyBase.New(ordem, columnIndex)
        colunaStatus = "conferenciaXMLComparer"
    End Sub
End Class
