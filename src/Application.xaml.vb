''' <summary>
''' Catches any exception left unhandled on the UI dispatcher, shows a MailWindow modally with a
''' notice and the exception's full text, then marks the exception handled and shuts the application
''' down, even if the window itself throws.
''' </summary>
Class Application

     Private Sub Application_DispatcherUnhandledException(sender As System.Object, e As System.Windows.Threading.DispatcherUnhandledExceptionEventArgs) Handles Me.DispatcherUnhandledException
        Try
            Dim mw As New MailWindow
            With mw
                .MailInfo = "Es ist ein unbehandelter Fehler auftreten." & Environment.NewLine & "Bitte senden Sie dieses Formular."
                .MailBody = e.Exception.ToString
                .ShowDialog()
            End With
        Catch ex As Exception

        Finally
            e.Handled = True
            Application.Current.Shutdown()
        End Try
    End Sub
End Class
