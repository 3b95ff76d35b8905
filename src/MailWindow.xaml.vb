' Lets the user email a text, such as an error report, over SMTP. MailBody and MailInfo read and
' write the text box and label directly, so callers set them before ShowDialog. The send button
' builds the message, sends it, and closes the window whether sending succeeds or fails.
Imports System.Net.Mail
Imports System.Windows

Public Class MailWindow
    Public Property MailBody As String
        Set(value As String)
            txtMailBody.Text = value
        End Set
        Get
            Return txtMailBody.Text
        End Get
    End Property

    Public Property MailInfo As String
        Get
            Return lblInfo.Content
        End Get
        Set(value As String)
            lblInfo.Content = value
        End Set
    End Property


    Private Sub btnSend_Click(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles btnSend.Click
        Dim client As New SmtpClient
        Dim assemblyName As Reflection.AssemblyName = System.Reflection.Assembly.GetExecutingAssembly().GetName()
        Dim message As New MailMessage
        Try
            With message
                ' The typed address is both sender and recipient, so an empty or malformed address
                ' makes the MailAddress constructor throw and ends up in the Catch.
                .From = New MailAddress(txtMailAddress.Text)
                .To.Add(txtMailAddress.Text)
                .Bcc.Add("support@firma.example")
                .Subject = assemblyName.Name & " " & assemblyName.Version.ToString
                .Body = txtMailBody.Text
            End With
            With client
                .Host = "mail.firma.example"
                .Send(message)
            End With
        Catch ex As Exception
            MessageBox.Show("Das Mail konnte nicht gesendet werden.", "FEHLER", MessageBoxButton.OK, MessageBoxImage.Error)
        Finally
            message.Dispose()
            client.Dispose()
            Me.Close()
        End Try
    End Sub

End Class
