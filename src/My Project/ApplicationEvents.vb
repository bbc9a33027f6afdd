Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' An exception that an event handler leaves unhandled is shown to the user, and the program
        ''' goes on, as Windows Forms does; under Mono the application framework would end the program.
        ''' </summary>
        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            MessageBox.Show(e.Exception.Message)
            e.ExitApplication = False
        End Sub
    End Class
End Namespace
