Imports PhoneMonitoringBO

''' <summary>
''' Each test builds its data with Setup and NewCall, then opens a call, statistics, message or
''' main-menu form and checks its grid or the records the search functions find.
''' </summary>
Public Class CallsTests
    ''' <summary>
    ''' Setup fills these fields, and xUnit makes a new instance for every test, so each test sees
    ''' only the IDs from its own Setup.
    ''' </summary>
    Private m_lngTradeAs, m_lngCustomer, m_lngContact, m_lngBob As Long

    ''' <summary>
    ''' The type ID is the first column of the first row that CompanyTypeGetDataset returns for
    ''' strType and blnActive; the new CompanyID is read back after Update.
    ''' </summary>
    Private Shared Function NewCompany(ByVal strName As String, ByVal strType As String, ByVal blnActive As Boolean) As Long
        Dim c As New xCompanies With {.CompanyName = strName, .CompanyTypeID = CLng(clsDatabaseFunctions.CompanyTypeGetDataset(strType, blnActive).Tables(0).Rows(0)(0))}
        c.Update()
        Return c.CompanyID
    End Function

    ''' <summary>A seeded database with a client company, a customer with a contact and a second user, bob.</summary>
    Private Sub Setup()
        CreateSeeded()
        ' The own company, of type Default, is linked to the trade-as company Acme. Calls store
        ' that link's ID, and the call search reports it as TakenFor "Acme".
        Dim ta As New xCompanyTradeAs With {.CompanyID = NewCompany("Own", "Default", False), .TradeAsID = NewCompany("Acme", "TradingAs", False)}
        ta.Update()
        m_lngTradeAs = ta.CompanyTradeAsID
        m_lngCustomer = NewCompany("Smith Ltd", "Customer", True)
        Dim ct As New xContacts With {.CompanyID = m_lngCustomer, .ContactFirstName = "John", .ContactPhone = "555 1234", .ContactEmail = "john@smith.example"}
        ct.Update()
        m_lngContact = ct.ContactID
        Dim bob As New xUsers With {.UserName = "bob", .UserPassword = "bob", .UserEmail = "bob@example.com"}
        bob.Update()
        m_lngBob = bob.UserID
    End Sub

    ''' <summary>
    ''' Enquiry type, priority and referral 1 come from the seed, the status is looked up by name,
    ''' and every call is taken by user 1.
    ''' </summary>
    Private Function NewCall(ByVal dtDate As Date, ByVal strStatus As String, ByVal lngUserID As Long) As Calls
        Dim c As New Calls With {.CallDate = dtDate, .CompanyTradeAsID = m_lngTradeAs, .CustomerID = m_lngCustomer, .ContactID = m_lngContact, .CallEnquiryTypeID = 1, _
                                 .CallPriorityID = 1, .CallReferralID = 1, .CallStatusID = clsDatabaseFunctions.GetCallStatus(strStatus).CallStatusID, .UserID = lngUserID, .CallTakenByUserID = 1}
        c.Update()
        Return c
    End Function

    ''' <summary>
    ''' Reads the CallID cell of each row in grid order, so the assertions check order as well as
    ''' membership.
    ''' </summary>
    Private Shared Function CallIDs(ByVal grid As Infragistics.Win.UltraWinGrid.UltraGrid) As Long()
        Return Enumerable.Range(0, grid.Rows.Count).Select(Function(i) CLng(grid.Rows(i).Cells("CallID").Value)).ToArray
    End Function

    <Fact>
    Public Sub LogCallRefusesEmptyFieldsThenSavesAndTheNoticeStopsAtTheLicenceCheck()
        Setup()
        Dim frm As New frmPhoneMonitoringLogCalls(New Form)
        ' Saving with nothing chosen marks the customer red and inserts no call.
        RunPrivate(frm, "btnSave_Click", frm, EventArgs.Empty)
        Assert.Equal(Drawing.Color.Red, frm.cboCustomer.Appearance.BackColor)
        Assert.Equal("Please fill in the fields in red.", frm.lblErrorInfo.Text)
        Assert.Equal(0, Count("SELECT COUNT(*) FROM [Calls]"))

        frm.cboTakenFor.Value = m_lngTradeAs
        frm.cboCustomer.Value = m_lngCustomer
        frm.cboContact.Value = m_lngContact
        ' Choosing the contact copies its phone number into txtPhone.
        Assert.Equal("555 1234", frm.txtPhone.Text)
        frm.cboEnquiryType.Value = 1
        frm.cboPriority.Value = 1
        frm.cboReferral.Value = 1
        frm.cboReferTo.Value = m_lngBob
        ' The save shows exactly one message, the licence notice, yet it still stores the call, as
        ' the search below confirms.
        Assert.Equal({"Chilkat license has expired. Please contact support"}, Answer(Sub() RunPrivate(frm, "btnSave_Click", frm, EventArgs.Empty)))
        ' The eighth argument filters on the refer-to user, here bob; Single demands exactly one
        ' match.
        Dim c As Calls = clsDatabaseFunctions.SearchCall(Today, Today, True, 0, 0, 0, 0, m_lngBob, 0, 0).Single
        Assert.Equal({"Acme", "Smith Ltd", "John", "Unprocessed", "john@smith.example"}, {c.TakenFor, c.CustomerName, c.ContactName, c.Status, c.CallContactEmail})
        Assert.Equal(1L, c.CallTakenByUserID)
        Assert.Equal("Call saved.", frm.lblErrorInfo.Text)
    End Sub

    <Fact>
    Public Sub MissedCallsListTheUsersUnprocessedCallsOfAnyDateAndTheirStatusChanges()
        Setup()
        Dim old As Calls = NewCall(Now.AddDays(-10), "Unprocessed", 1)
        NewCall(Now, "Completed", 1)
        NewCall(Now, "Unprocessed", m_lngBob)
        ' True opens the missed-calls list, which holds only user 1's unprocessed calls: the
        ' ten-day-old call shows, while the completed call and bob's call are left out.
        Dim frm As New frmPhoneCallList(True, New Form)
        Assert.Equal({old.CallID}, CallIDs(frm.dgCall))
        frm.dgCall.Rows(0).Selected = True
        frm.cboNewStatus.Value = clsDatabaseFunctions.GetCallStatus("FollowUp").CallStatusID
        RunPrivate(frm, "btnSetStatus_Click", frm, EventArgs.Empty)
        ' Once set to FollowUp, the call is no longer unprocessed and drops off the list.
        Assert.Empty(CallIDs(frm.dgCall))
        ' With False the date range is not applied, since the call found is ten days old while the
        ' range is today only. Of user 1's two calls, Last is expected to be that old one.
        Assert.Equal("FollowUp", clsDatabaseFunctions.SearchCall(Today, Today, False, 0, 0, 0, 0, 1, 0, 0).Last.Status)
    End Sub

    <Fact>
    Public Sub CallListFiltersByDateRangeAndAttributes()
        Setup()
        Dim old As Calls = NewCall(Now.AddDays(-10), "Unprocessed", 1)
        Dim recent As Calls = NewCall(Now, "Completed", m_lngBob)
        Dim frm As New frmPhoneCallList(New Form)
        ' Without a date range every call shows, newest first.
        Assert.Equal({recent.CallID, old.CallID}, CallIDs(frm.dgCall))
        ' The form's default range leaves out the call from ten days ago.
        frm.cbxUseDateRange.Checked = True
        RunPrivate(frm, "btnSearch_Click", frm, EventArgs.Empty)
        Assert.Equal({recent.CallID}, CallIDs(frm.dgCall))
        frm.cbxUseDateRange.Checked = False
        frm.cboReferTo.Value = 1L
        RunPrivate(frm, "btnSearch_Click", frm, EventArgs.Empty)
        Assert.Equal({old.CallID}, CallIDs(frm.dgCall))
        ' The filters combine: user 1 has no completed call, so the list empties.
        frm.cboStatus.Value = clsDatabaseFunctions.GetCallStatus("Completed").CallStatusID
        RunPrivate(frm, "btnSearch_Click", frm, EventArgs.Empty)
        Assert.Empty(CallIDs(frm.dgCall))
    End Sub

    <Fact>
    Public Sub CallStatsCountTheRangesCallsPerUserAndStatus()
        Setup()
        NewCall(Now, "Unprocessed", 1)
        NewCall(Now.AddDays(-2), "Unprocessed", 1)
        NewCall(Now, "Completed", m_lngBob)
        NewCall(Now.AddDays(-40), "Completed", m_lngBob)
        Dim frm As New FrmPhoneCallStats(New Form)
        Dim rows = frm.dgCall.Rows
        ' The default range keeps the calls from today and two days ago but not the one forty days
        ' old, so admin counts 2 unprocessed and bob counts 1 completed.
        Assert.Equal({"admin Unprocessed 2", "bob Completed 1"}, Enumerable.Range(0, rows.Count).Select(Function(i) String.Join(" ", {"ReferTo", "Status", "Calls"}.Select(Function(k) rows(i).Cells(k).Value.ToString))))
    End Sub

    <Fact>
    Public Sub MessageIsRefusedWithoutTitleThenSentAndRepliedTo()
        Setup()
        Dim frm As New frmMessageNew
        frm.cboTo.Value = m_lngBob
        ' Without a title the box turns red and no CallMessage row is written.
        RunPrivate(frm, "btnSend_Click", frm, EventArgs.Empty)
        Assert.Equal(Drawing.Color.Red, frm.txtTitle.Appearance.BackColor)
        Assert.Equal(0, Count("SELECT COUNT(*) FROM [CallMessage]"))
        frm.txtTitle.Text = "Lunch"
        RunPrivate(frm, "btnSend_Click", frm, EventArgs.Empty)
        Dim msg As vwMessage = clsDatabaseFunctions.SearchMessage(m_lngBob, False, Today, Today, "", 4).Single
        Assert.Equal("admin", msg.FromUser)

        ' Making bob the current user means the reply comes from him and goes back to admin, ID 1.
        ApplicationVariables.CurrentUser = clsDatabaseFunctions.GetUserByID(m_lngBob)
        Dim reply As New frmMessageNew(msg.MessageID)
        Assert.Equal("RE: Lunch", reply.txtTitle.Text)
        RunPrivate(reply, "btnSend_Click", reply, EventArgs.Empty)
        Assert.Equal("bob", clsDatabaseFunctions.SearchMessage(1, False, Today, Today, "RE: Lunch", 4).Single.FromUser)
    End Sub

    <Fact>
    Public Sub InboxMarksAMessageCompletedAndDeletesIt()
        Setup()
        Dim msg As New CallMessage With {.Title = "Hello", .FromUserID = m_lngBob, .ToUserID = 1, .CallStatusID = clsDatabaseFunctions.GetCallStatus("Unprocessed").CallStatusID}
        msg.Update()
        Dim frm As New frmMessageInbox(New Form)
        frm.dgMessages.ActiveRow = frm.dgMessages.Rows(0)
        ' Ticking the box stores the status straight away, with no save click.
        frm.cbxCompleted.Checked = True
        Assert.Equal("Completed", clsDatabaseFunctions.GetMessageViewListAll(1).Single.Status)
        frm.dgMessages.Rows(0).Selected = True
        Answer(Sub() RunPrivate(frm, "DeleteMessage"))
        Assert.Null(clsDatabaseFunctions.GetCallMessage(msg.MessageID))
    End Sub

    <Fact>
    Public Sub CallAlertTimerEndsAtReLoginAndOutlivesAFailedCheck()
        Setup()
        ' The timer lives in a private Shared field, read by reflection so that each read sees
        ' whichever instance is current.
        Dim field = GetType(frmMainMenu).GetField("timerDesktopAlert", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
        Dim frm As New frmMainMenu
        Try
            frm.Show()
            Dim timerFirst As Timers.Timer = CType(field.GetValue(Nothing), Timers.Timer)
            Assert.True(timerFirst.Enabled)
            ' Running Load again replaces the timer in the field and stops the first one, so only
            ' one alert timer keeps running.
            RunPrivate(frm, "frmMainMenu_Load", Nothing, EventArgs.Empty)
            Dim timerSecond As Timers.Timer = CType(field.GetValue(Nothing), Timers.Timer)
            Assert.False(timerFirst.Enabled)
            Assert.True(timerSecond.Enabled)
            ' The database is out of reach during a check: the next check still comes.
            ApplicationVariables.gStringConnection = ApplicationVariables.gStringConnection.Replace(ApplicationVariables.gStrDatabaseName, "NoSuchDatabase")
            RunPrivate(frm, "OnTimedDesktopAlert")
            Assert.True(timerSecond.Enabled)
        Finally
            ' Disposes whatever timer the field holds at the end, so it cannot tick after the
            ' test.
            CType(field.GetValue(Nothing), Timers.Timer).Dispose()
            frm.Dispose()
        End Try
    End Sub
End Class
