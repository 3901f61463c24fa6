Namespace My
    Partial Friend Class MyApplication
        ''' <summary>
        ''' The licence check runs once, before the login. validaToken shows its message only when it
        ''' refuses, and then ends the program: the message box's loop, the only one that runs during
        ''' the check, cancels the start, so the login never shows.
        ''' </summary>
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' No WindowsFormsSynchronizationContext on the UI thread: the screens call SIM Master blocking
            ' there, and Mono's HTTP stack now and then posts a step of the reply to that context, which the
            ' blocked thread never runs, so the call waits out its timeout. Nothing of the program uses it.
            System.Windows.Forms.WindowsFormsSynchronizationContext.AutoInstall = False
            Dim recusou As EventHandler = Sub() e.Cancel = True
            AddHandler System.Windows.Forms.Application.Idle, recusou
            validaToken()
            RemoveHandler System.Windows.Forms.Application.Idle, recusou
        End Sub
    End Class
End Namespace
