' Stand-in for the HubAux licence server library (HubAux_Library). The licence server can't be had
' here, so this stand-in always refuses: getAcesso answers 0 for every system and date.
Namespace HubAux
    Public Class HubAux
        Public Function getAcesso(sistema As String, data As Date) As Double
            Return 0
        End Function
    End Class
End Namespace
