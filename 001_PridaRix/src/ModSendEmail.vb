Module ModSendEmail
    Public Sub modSendEmailNotification(ByVal EmailSMTP As String, ByVal EmailUserID As String, ByVal EmailServerRequireAuthentication As Boolean, ByVal EmailPassword As String, ByVal EmailFrom As String, ByVal EmailFromDisplayName As String, ByVal EmailTo As String, ByVal EmailPriority As String, ByVal EmailSubject As String, ByVal EmailBody As String)
        Dim Mailmsg As System.Web.Mail.MailMessage

        'CHR$(34) = ", this character is used as a quotation character in the from text since commas are considered delimiters
        Const cQuote As Char = Chr(34)

        'need two things here first is to create a new message
        ' and then add your parts, recipient, cc..., subject and body.

        Mailmsg = New System.Web.Mail.MailMessage()
        Mailmsg = New System.Web.Mail.MailMessage()

        Try
            ' A blank or all-space display name sends the bare address. Otherwise the name is
            ' wrapped in double quotes so that a comma in it is not read as an address separator,
            ' e.g. "Front Desk, Main" <address>.
            If Trim(EmailFromDisplayName) = "" Then
                Mailmsg.From = EmailFrom
            Else
                Mailmsg.From = cQuote & EmailFromDisplayName & cQuote & " <" & EmailFrom & ">"
            End If

            Mailmsg.To = EmailTo

            ' Any priority text other than these three exact strings leaves the message priority
            ' as it was.
            Select Case EmailPriority
                Case "Urgent"
                    Mailmsg.Priority = Web.Mail.MailPriority.High
                Case "Normal"
                    Mailmsg.Priority = Web.Mail.MailPriority.Normal
                Case "Low"
                    Mailmsg.Priority = Web.Mail.MailPriority.Low
            End Select

            Mailmsg.Subject = EmailSubject

            Mailmsg.BodyFormat = Web.Mail.MailFormat.Text
            Mailmsg.Body = EmailBody

            If EmailServerRequireAuthentication Then
                ' These CDO fields are set only when the server requires sign-in; the value 1
                ' selects basic authentication.
                Mailmsg.Fields("http://schemas.microsoft.com/cdo/configuration/smtpauthenticate") = 1 '// basic authentication 
                Mailmsg.Fields("http://schemas.microsoft.com/cdo/configuration/sendusername") = EmailUserID '//set your username here 
                Mailmsg.Fields("http://schemas.microsoft.com/cdo/configuration/sendpassword") = EmailPassword '//set your password here 
            End If

            ' SmtpServer is a shared setting, so it stays in force for every later Send in the
            ' process until it is set again.
            System.Web.Mail.SmtpMail.SmtpServer = EmailSMTP
            System.Web.Mail.SmtpMail.Send(Mailmsg)

        Catch ex As Exception
            ' Failures are only logged. The caller gets no exception and cannot tell the message
            ' was not sent.
            DebugHandler(ex.TargetSite.Name & SharedData.gFail & ex.Message)
        End Try
    End Sub
End Module
