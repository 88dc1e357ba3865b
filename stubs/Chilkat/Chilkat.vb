' Stand-in for the Chilkat mail component (Chilkat.MailMan, Chilkat.Email), written from the
' program's one caller (clsGeneralMethods.SendEmail). UnlockComponent is the licence check: no
' licence can be had here, so it always returns False, whatever code it is given. SendEmail hands
' the message on to System.Net.Mail.SmtpClient and returns False with LastErrorText on failure.

Imports System.Net
Imports System.Net.Mail

Namespace Chilkat

    Public Class Email
        Public Property Subject As String = ""
        Public Property Body As String = ""
        ''' <summary>"address" or "Name &lt;address&gt;".</summary>
        Public Property From As String = ""
        Friend ReadOnly Recipients As New List(Of MailAddress)

        Public Function AddTo(ByVal friendlyName As String, ByVal emailAddress As String) As Boolean
            Recipients.Add(New MailAddress(emailAddress, friendlyName))
            Return True
        End Function
    End Class

    Public Class MailMan
        Public Property SmtpHost As String = ""
        Public Property SmtpUsername As String = ""
        Public Property SmtpPassword As String = ""
        Public Property LastErrorText As String = ""

        ''' <summary>The licence check: always fails (no code unlocks this stand-in).</summary>
        Public Function UnlockComponent(ByVal unlockCode As String) As Boolean
            LastErrorText = "UnlockComponent: the licence check failed; the component stays locked."
            Return False
        End Function

        Public Function SendEmail(ByVal email As Email) As Boolean
            Try
                Using msg As New MailMessage With {.From = New MailAddress(email.From), .Subject = email.Subject, .Body = email.Body}
                    For Each a As MailAddress In email.Recipients
                        msg.To.Add(a)
                    Next
                    Using client As New SmtpClient(SmtpHost)
                        If SmtpUsername <> "" Then client.Credentials = New NetworkCredential(SmtpUsername, SmtpPassword)
                        client.Send(msg)
                    End Using
                End Using
                LastErrorText = ""
                Return True
            Catch ex As Exception
                LastErrorText = ex.ToString()
                Return False
            End Try
        End Function

        ''' <summary>Each SendEmail uses its own connection, already closed.</summary>
        Public Function CloseSmtpConnection() As Boolean
            Return True
        End Function
    End Class

End Namespace
