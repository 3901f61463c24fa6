Namespace My
    Partial Friend Class MyApplication
        ''' <summary>
        ''' The licence check runs once, before the login. validaToken shows its message only when it
        ''' refuses, and then ends the program: the message box's loop, the only one that runs during
        ''' the check, cancels the start, so the login never shows.
        ''' </summary>
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            Dim recusou As EventHandler = Sub() e.Cancel = True
            AddHandler System.Windows.Forms.Application.Idle, recusou
            validaToken()
            RemoveHandler System.Windows.Forms.Application.Idle, recusou
        End Sub
    End Class
End Namespace
