' Shared helpers that hide grid columns, compose and send missed-call notification emails, send a
' MailMessage over SMTP, and check the shape of an email address. The missed-call path runs from
' SendMissedCallNotificationEmail into CreateMissedCallNotificationContent, which fetches related
' records from clsDatabaseFunctions and fills three ByRef strings for clsGeneralMethods.SendEmail.
' GetMissedCallNotificationMessage and SendMail wrap plain and HTML text in a MailMessage and hand
' it to an SmtpClient. Failures are logged through clsGeneralMethods.WriteToLogFile rather than
' rethrown.
Imports PhoneMonitoringBO
Imports System.Net.Mail
Imports System.Text
Imports System.Text.RegularExpressions
Imports Infragistics.Win.UltraWinGrid

Public Class clsUtility

    ''' <summary>
    ''' Walks each band and then each of its columns with explicit enumerators, setting Hidden on
    ''' every column; columns are hidden, not removed.
    ''' </summary>
    Public Shared Sub HideAllColumnInBands(ByVal bands As BandsCollection)
        Dim bandEnumerator As BandEnumerator = bands.GetEnumerator()
        While bandEnumerator.MoveNext()

            Dim band As UltraGridBand = bandEnumerator.Current
            Dim columnEnumerator As ColumnEnumerator = band.Columns.GetEnumerator

            While (columnEnumerator.MoveNext())
                Dim col As UltraGridColumn = columnEnumerator.Current
                col.Hidden = True
            End While
        End While
    End Sub

#Region "Mail functions"
    ''' <summary>
    ''' An empty address falls out of the Try with no Return, so the function yields the Boolean
    ''' default of False; any exception is logged and also gives False.
    ''' </summary>
    Public Shared Function SendMissedCallNotificationEmail(ByVal objCall As PhoneMonitoringBO.Calls, ByVal strToName As String, ByVal strToMailAddress As String) As Boolean
        Dim strContent As String = ""
        Dim strContentH As String = ""
        Dim strContentP As String = ""

        Dim bResult As Boolean = False

        Try
            ' The parameters are ordered plain, HTML, subject, so strContentP receives the plain
            ' body, strContentH the HTML body and strContent the subject.
            CreateMissedCallNotificationContent(objCall, strContentP, strContentH, strContent)

            If strToMailAddress.Length > 0 Then
                bResult = clsGeneralMethods.SendEmail(strContent, strContentP, ApplicationVariables.gEMailSentFrom, strToName, strToMailAddress)
                Return bResult
            End If
        Catch ex As Exception
            clsGeneralMethods.WriteToLogFile("SendMissedCallNotificationEmail", ex.Message)
            Return False
        End Try
    End Function

    Private Shared Function GetMissedCallNotificationMessage(ByVal strToMailAddress As String, ByVal strPlainContent As String, ByVal strHtmlContent As String, ByVal strMessageSubject As String) As MailMessage
        Dim msgMail As MailMessage = New MailMessage

        msgMail.From = New MailAddress(ClsAppData.MissedNotificationEmailFrom, "Missed Call")
        msgMail.To.Add(New MailAddress(strToMailAddress))
        msgMail.Subject = strMessageSubject

        ' Plain goes before HTML because multipart/alternative lists parts from least to most
        ' preferred, so clients that render HTML pick the second view.
        Dim strPlainView As AlternateView = AlternateView.CreateAlternateViewFromString(strPlainContent, Nothing, System.Net.Mime.MediaTypeNames.Text.Plain)
        Dim strHtmlView As AlternateView = AlternateView.CreateAlternateViewFromString(strHtmlContent, Nothing, System.Net.Mime.MediaTypeNames.Text.Html)
        msgMail.AlternateViews.Add(strPlainView)
        msgMail.AlternateViews.Add(strHtmlView)

        Return msgMail
    End Function

    ''' <summary>
    ''' The database lookups run before any Try, so their exceptions reach the caller; the later Try
    ''' blocks guard only the string building, where a lookup that returned Nothing throws on member
    ''' access.
    ''' </summary>
    Private Shared Sub CreateMissedCallNotificationContent(ByVal objCall As PhoneMonitoringBO.Calls, ByRef strOutPlainContent As String, ByRef strOutHtmlContent As String, ByRef strOutMessageSubject As String)
        Dim objCompany As PhoneMonitoringBO.xCompanies = clsDatabaseFunctions.GetCompany(objCall.CustomerID)
        Dim objContact As PhoneMonitoringBO.xContacts
        Dim objCompanyTradeAs As PhoneMonitoringBO.xCompanies = clsDatabaseFunctions.GetCompany(clsDatabaseFunctions.GetCompanyTradeAS(objCall.CompanyTradeAsID).TradeAsID)
        Dim objCallEnquiryType As PhoneMonitoringBO.CallEnquiryType
        Dim objCallPriority As PhoneMonitoringBO.CallPriority

        objContact = clsDatabaseFunctions.GetContactsByID(objCall.ContactID)
        objCallEnquiryType = clsDatabaseFunctions.GetCallEnquiryTypeByID(objCall.CallEnquiryTypeID)
        objCallPriority = clsDatabaseFunctions.GetCallPriorityByID(objCall.CallPriorityID)

        Dim strBodyHtml As New System.Text.StringBuilder
        Dim strBodyPlain As New System.Text.StringBuilder

        Try
            ' If any lookup returned Nothing, this falls back to the bare subject Missed Call
            ' instead of aborting the notification.
            strOutMessageSubject = "[" + objCallPriority.CallPriority + "] " & "Missed Call From " + objCompany.CompanyName + " / " + objContact.ContactFirstName + " " + objContact.ContactLastName
        Catch ex As Exception
            strOutMessageSubject = "Missed Call"
        End Try

        Try
            strBodyHtml.Append("<h2>Call Info</h2>")
            strBodyHtml.Append("<h4>From</h4>")
            strBodyHtml.Append("Time : " + objCall.CallDate.ToString("dddd, dd MMMM yyyy  hh:mm tt") + "<br>")
            strBodyHtml.Append("Priority : " + objCallPriority.CallPriority + "<br>")
            strBodyHtml.Append("Customer : " + objCompany.CompanyName + "<br>")
            strBodyHtml.Append("Contact Name : " + objContact.ContactFirstName + " " + objContact.ContactLastName + "<br>")
            strBodyHtml.Append("Contact Phone : " + objCall.CallContactPhone + "<br>")
            strBodyHtml.Append("Contact Mobile : " + objCall.CallContactMobile + "<br>")
            strBodyHtml.Append("Contact Fax : " + objCall.CallContactFax + "<br>")
            strBodyHtml.Append("Contact Email : " + objCall.CallContactEmail + "<br>")
            strBodyHtml.Append("Enquiry : " + objCall.CallEnquiry + "<br><br>")

            strBodyHtml.Append("<h4>To</h4>")
            strBodyHtml.Append(objCompanyTradeAs.CompanyName)

            strOutHtmlContent = strBodyHtml.ToString
        Catch ex As Exception
            strOutHtmlContent = "<h4>Corrupted Call Info Object, Cannot Retrieve Informations</h4>"
            clsGeneralMethods.WriteToLogFile("Corrupted HTMLEmail Object", ex.Message)
        End Try

        Try
            ' AppendLine already ends each line, so the extra vbCrLf in each entry leaves a blank
            ' line between fields.
            strBodyPlain.Append("---------------------- Call Info ----------------------" + vbCrLf + vbCrLf)
            strBodyPlain.AppendLine("Time : " + objCall.CallDate.ToString("dddd, dd MMMM yyyy  hh:mm tt") + vbCrLf)
            strBodyPlain.AppendLine("Priority : " + objCallPriority.CallPriority + vbCrLf)
            strBodyPlain.AppendLine("Customer : " + objCompany.CompanyName + vbCrLf)
            strBodyPlain.AppendLine("Contact Name : " + objContact.ContactFirstName + " " + objContact.ContactLastName + vbCrLf)
            strBodyPlain.AppendLine("Contact Phone : " + objCall.CallContactPhone + vbCrLf)
            strBodyPlain.AppendLine("Contact Mobile : " + objCall.CallContactMobile + vbCrLf)
            strBodyPlain.AppendLine("Contact Fax : " + objCall.CallContactFax + vbCrLf)
            strBodyPlain.AppendLine("Contact Email : " + objCall.CallContactEmail + vbCrLf)
            strBodyPlain.AppendLine("Enquiry : " + objCall.CallEnquiry + vbCrLf + vbCrLf)
            strBodyPlain.AppendLine("-------------------------------------------------------" + vbCrLf)
            strBodyPlain.AppendLine("TO: " + objCompanyTradeAs.CompanyName)

            strOutPlainContent = strBodyPlain.ToString
        Catch ex As Exception
            strOutPlainContent = "Corrupted Call Info Object, Cannot Retrieve Informations"
            clsGeneralMethods.WriteToLogFile("Corrupted PlainEmail Object", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' SendAsync returns before delivery, so this Catch sees only errors raised while starting the
    ''' send; delivery failures surface through the client's SendCompleted event. The parameterless
    ''' SmtpClient reads host and credentials from the application's mail settings.
    ''' </summary>
    Public Shared Sub SendMail(ByVal message As MailMessage)
        Try
            Dim client As SmtpClient = New SmtpClient
            client.SendAsync(message, Nothing)
        Catch ex As Exception
            clsGeneralMethods.WriteToLogFile("SendMail", ex.Message)
        End Try
    End Sub

    Public Shared Function ValidateEmailAddress(ByVal strEmailAddress As String) As Boolean
        strEmailAddress = Trim(strEmailAddress)
        Return Regex.IsMatch(strEmailAddress, "^[\w\.\-]+@[a-zA-Z0-9\-]+(\.[a-zA-Z0-9\-]{1,})*(\.[a-zA-Z]{2,}){1,2}$")
    End Function

#End Region
End Class
