' Stand-in for the Adobe Reader ActiveX control (AxAcroPDFLib.AxAcroPDF). A PDF renderer is not
' rebuilt here: this is a plain control that keeps the state the Designers set and shows the name of
' the file handed to LoadFile.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace AxAcroPDFLib
    Public Class AxAcroPDF
        Inherits Label
        Implements ISupportInitialize

        Public Property OcxState As AxHost.State
        Public Function LoadFile(fileName As String) As Boolean
            Text = fileName
            Return IO.File.Exists(fileName)
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
