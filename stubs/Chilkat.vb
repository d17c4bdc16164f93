' Stand-in for the Chilkat e-mail library: Email keeps a message (and saves/loads it as XML);
' MailMan.SendEmail hands it to System.Net.Mail's SmtpClient. Only the members the code calls,
' and what sending needs (From, AddTo, SmtpHost, SmtpPort).
Namespace Global.Chilkat

    Public Class Email
        Public Property Subject As String = ""
        Public Property Body As String = ""
        Public Property From As String = ""
        Private ReadOnly recipients As New List(Of String)

        Public Function AddTo(ByVal friendlyName As String, ByVal emailAddress As String) As Boolean
            recipients.Add(emailAddress)
            Return True
        End Function

        Friend Function ToList() As String
            Return String.Join(",", recipients)
        End Function

        Public Function SaveXml(ByVal path As String) As Boolean
            Dim x As New XElement("email", New XElement("from", From), New XElement("to", ToList()),
                                  New XElement("subject", Subject), New XElement("body", Body))
            x.Save(path)
            Return True
        End Function

        Public Function LoadXml(ByVal path As String) As Boolean
            Dim x = XElement.Load(path)
            From = x.Element("from").Value
            recipients.Clear()
            recipients.AddRange(x.Element("to").Value.Split({","c}, StringSplitOptions.RemoveEmptyEntries))
            Subject = x.Element("subject").Value
            Body = x.Element("body").Value
            Return True
        End Function
    End Class

    Public Class MailMan
        Public Property SmtpHost As String = ""
        Public Property SmtpPort As Integer = 25
        Public Property LastErrorText As String = ""

        Public Function SendEmail(ByVal email As Email) As Boolean
            Try
                Using client As New Net.Mail.SmtpClient(SmtpHost, SmtpPort)
                    client.Send(email.From, email.ToList(), email.Subject, email.Body)
                End Using
                LastErrorText = ""
                Return True
            Catch ex As Exception
                LastErrorText = ex.Message
                Return False
            End Try
        End Function
    End Class

End Namespace
