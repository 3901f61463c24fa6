' Stand-in companion of Office/Excel.vb. The program (frmFechamentoCob.geraArquivoCOB,
' GalrovioMod.releaseObject) hands the Office objects to Marshal.ReleaseComObject, which throws
' for objects that are not COM wrappers, as the stand-in's are. This type, in the program's root
' namespace, is found before System.Runtime.InteropServices.Marshal (a file import), so those
' calls come here: real COM wrappers are released as before, the stand-in's have nothing to release.
Namespace SIM_Galrovio

    Public NotInheritable Class Marshal
        Private Sub New()
        End Sub

        Public Shared Function ReleaseComObject(o As Object) As Integer
            If o IsNot Nothing AndAlso Global.System.Runtime.InteropServices.Marshal.IsComObject(o) Then
                Return Global.System.Runtime.InteropServices.Marshal.ReleaseComObject(o)
            End If
            Return 0
        End Function
    End Class

End Namespace
