Imports System.Net.Mail
Imports System.Text
Imports System.ServiceProcess

Imports Deklarit.Foundation
Imports Deklarit.Foundation.DDA

Public Class clsEmail
    ''' <summary>
    ''' Filled anew on each send that has blnAttachment set, with one Attachment opened from each
    ''' path in arrAttachments.
    ''' </summary>
    Dim arlAttachments As ArrayList
    Private strAddressFrom As String = ""
    Private strAddressTo As String = ""
    Private strCC As String = ""
    Private strBCC As String = ""
    Private strSubject As String = ""
    Private strBody As String = ""
    ''' <summary>
    ''' Holds encrypted text; SendEmail turns it into the plain password with
    ''' clsSecurity.DESDecryptString just before building the credentials.
    ''' </summary>
    Private strPassword As String = ""
    Private strServer As String = ""
    Private strUser As String = ""

    ''' <summary>
    ''' File paths of attachments; they are only read when blnAttachment is True.
    ''' </summary>
    Private arrAttachments() As String
    Private blnAttachment As Boolean


    Public Sub New(ByVal ConnectionString As String, ByVal strAttachments As String)



    End Sub

    ''' <summary>
    ''' The steps run in a fixed order: check the service, check the recipient, build the message,
    ''' then send. Only the decrypt and send steps are inside the Try and map to
    ''' Error_Sending_Email. Exceptions from building the message, such as a malformed address or a
    ''' missing attachment file, reach the caller.
    ''' </summary>
    Public Function SendEmail() As Error_codes
        Dim objSecurity As New clsSecurity
        Dim Result As Error_codes
        Dim strBodyText As New StringBuilder

        ' The service check comes first, so a missing or stopped service is reported even when no
        ' recipient is set.
        Result = CheckSMTPService()
        If Result <> Error_codes.No_Error Then
            Return Result
        End If

        strBodyText.Append(strBody)
        strBodyText.Append(vbCrLf)

        If String.IsNullOrEmpty(strAddressTo) Then
            Result = Error_codes.No_Email_Address
            Return Result
        End If

        Dim Message As New System.Net.Mail.MailMessage(Trim(strAddressFrom), Trim(strAddressTo))

        With Message
            If Not String.IsNullOrEmpty(strCC) Then
                ' The whole trimmed CC string is parsed as one MailAddress, so it must hold a
                ' single address; the same holds for BCC below.
                .CC.Add(New System.Net.Mail.MailAddress(Trim(strCC)))
            End If

            If Not String.IsNullOrEmpty(strBCC) Then
                .Bcc.Add(New System.Net.Mail.MailAddress(Trim(strBCC)))
            End If

            .Subject = Trim(strSubject)

            .Body = strBodyText.ToString()

            If blnAttachment Then
                arlAttachments = New ArrayList
                If Not (IsNothing(arrAttachments)) Then
                    ' For example, two paths in arrAttachments give two Attachment objects, which
                    ' the next loop adds to the message in the same order.
                    For i As Integer = 0 To arrAttachments.Length - 1
                        arlAttachments.Add(New System.Net.Mail.Attachment(arrAttachments(i)))
                    Next
                End If

                If Not (IsNothing(arlAttachments)) Then
                    Dim myAttachment As Attachment
                    For Each myAttachment In arlAttachments
                        .Attachments.Add(myAttachment)
                    Next
                End If
            End If
        End With

        Try

            Dim Client As New SmtpClient(strServer)

            ' Decryption is inside the Try, so a password that fails to decrypt returns
            ' Error_Sending_Email rather than throwing.
            Dim strPlainPassword As String = objSecurity.DESDecryptString(strPassword)

            Client.Credentials = New System.Net.NetworkCredential(strUser, strPlainPassword)
            Client.Send(Message)

            Result = Error_codes.No_Error

        Catch exc As Exception

            Result = Error_codes.Error_Sending_Email

        End Try

        Return Result

    End Function

    ''' <summary>
    ''' Scans the installed services for one named smtpsvc, compared in lower case. A stopped
    ''' service is started, and No_Error is returned at once without waiting for it to reach
    ''' Running. A running service falls to the end with no Return, so the function yields the
    ''' enum's default value 0, which is No_Error.
    ''' </summary>
    Private Function CheckSMTPService() As Error_codes
        Dim objServices As ServiceController() = ServiceController.GetServices()
        Dim objService As ServiceController = Nothing
        Dim blnFound As Boolean = False

        ' objService is declared outside the loop, so after Exit For it still holds the matched
        ' controller used below.
        For Each objService In objServices
            If objService.ServiceName.ToLower = "smtpsvc" Then
                blnFound = True
                Exit For
            End If
        Next

        If blnFound = False Then
            Return Error_codes.No_Service_Installed
        End If

        If objService.Status <> ServiceControllerStatus.Running Then

            'Try and start service:
            Try

                objService.Start()
                Return Error_codes.No_Error

            Catch exc As Exception

                Return Error_codes.Cant_Start_Service

            End Try

        Else

            'already running
            'do nothing

        End If

    End Function


    Public Enum Error_codes
        No_Error = 0
        No_Service_Installed = 1
        Cant_Start_Service = 2
        No_Email_Address = 3
        Error_Sending_Email = 4
    End Enum

End Class
