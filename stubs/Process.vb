' Stand-in for the Windows shell's opening of a document or an address. The program hands each file
' it saves (and Master's address in frmListaWorkflow) to Process.Start(name), which on Windows opens
' it with its associated program; Mono 6.8 never starts the desktop's opener for it and throws
' instead. This type, in the program's root namespace, is found before System.Diagnostics.Process
' (a project import), so those calls come here: on Unix the name goes to xdg-open as its one
' argument, without a shell and without waiting, its "\" turned into "/" as Mono does for the file
' itself (the Windows shell takes such names); elsewhere, and for every other form of Start, to
' System.Diagnostics.Process unchanged.
Namespace SIM_Galrovio

    Public NotInheritable Class Process
        Private Sub New()
        End Sub

        Public Shared Function Start(fileName As String) As Global.System.Diagnostics.Process
            If Environment.OSVersion.Platform <> PlatformID.Unix Then Return Global.System.Diagnostics.Process.Start(fileName)
            ' Mono splits the arguments as a POSIX shell would: in single quotes only a quote needs escaping.
            Return Global.System.Diagnostics.Process.Start(New Global.System.Diagnostics.ProcessStartInfo("xdg-open", "'" & fileName.Replace("\", "/").Replace("'", "'\''") & "'") With {.UseShellExecute = False})
        End Function

        Public Shared Function Start(fileName As String, arguments As String) As Global.System.Diagnostics.Process
            Return Global.System.Diagnostics.Process.Start(fileName, arguments)
        End Function

        Public Shared Function Start(startInfo As Global.System.Diagnostics.ProcessStartInfo) As Global.System.Diagnostics.Process
            Return Global.System.Diagnostics.Process.Start(startInfo)
        End Function
    End Class

End Namespace
