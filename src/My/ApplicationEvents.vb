Namespace My
    Partial Friend Class MyApplication

        ''' <summary>
        ''' Shows an error that a form's event left unhandled and keeps the program running, as
        ''' Windows Forms does; under Mono the application framework would otherwise end the program
        ''' (for example when opening a written report with Process.Start fails).
        ''' </summary>
        Private Sub MyApplication_UnhandledException(sender As Object, e As ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            Realhata(e.Exception.HResult, e.Exception.Message)
            e.ExitApplication = False
        End Sub
    End Class
End Namespace
