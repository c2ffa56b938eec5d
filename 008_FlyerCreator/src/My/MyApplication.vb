' Shows exceptions that reach the application framework unhandled in a message box.
Imports Microsoft.VisualBasic.ApplicationServices
Namespace My
    Partial Class MyApplication


        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            ' ToString includes the exception type and stack trace, not just the message.
            MessageBox.Show(e.Exception.ToString)

        End Sub
    End Class

End Namespace
