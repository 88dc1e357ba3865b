Imports PhoneMonitoringBO

''' <summary>
''' Each test starts from its own freshly created and seeded database, logged in as the seeded
''' administrator whose user ID is 1, and checks the program's data functions through the rows they
''' write and read.
''' </summary>
Public Class DataLayerTests
    ''' <summary>
    ''' Saves a message from user 1 to the given user, by default user 1 as well, and returns it so
    ''' callers can read the MessageID the first Update assigned. GetCallStatus gives Nothing for an
    ''' unknown name, so only seeded status names work here.
    ''' </summary>
    Private Shared Function NewMessage(ByVal strTitle As String, ByVal dtDate As Date, ByVal strStatus As String, Optional ByVal lngToUserID As Long = 1) As CallMessage
        Dim msg As New CallMessage With {.Title = strTitle, .Message = "text of " & strTitle, .MessageDate = dtDate, .FromUserID = 1, .ToUserID = lngToUserID, .CallStatusID = clsDatabaseFunctions.GetCallStatus(strStatus).CallStatusID}
        msg.Update()
        Return msg
    End Function

    <Fact>
    Public Sub LogErrWritesARowForTheCurrentUser()
        CreateSeeded()
        mdlLogging.LogErr("disk full")
        Assert.Equal(1, Count("SELECT COUNT(*) FROM [xErrorLogging] WHERE [ErrorLoggingDescription] = @p0 AND [UserID] = 1", "disk full"))
    End Sub

    <Fact>
    Public Sub InboxSearchFiltersByDateKeywordAndStatus()
        CreateSeeded()
        NewMessage("Quote for Smith", Now, "Unprocessed")
        NewMessage("Old invoice", Now.AddDays(-10), "Completed")
        NewMessage("Not mine", Now, "Unprocessed", 2)
        ' Only messages addressed to user 1 are listed, two of the three.
        Assert.Equal(2, clsDatabaseFunctions.GetMessageViewListAll(1).Count)
        ' With the date flag on, only yesterday to today counts, so the ten-day-old message drops
        ' out; status 0 filters nothing.
        Assert.Equal({"Quote for Smith"}, clsDatabaseFunctions.SearchMessage(1, True, Today.AddDays(-1), Today, "", 0).Select(Function(m) m.Title))
        ' With the flag off the dates are ignored, and the keyword matches regardless of case.
        Assert.Equal({"Old invoice"}, clsDatabaseFunctions.SearchMessage(1, False, Today, Today, "INVOICE", 0).Select(Function(m) m.Title))
        ' The last argument is a CallStatusID: 1 is Completed, as the status check further down
        ' confirms.
        Assert.Equal({"Old invoice"}, clsDatabaseFunctions.SearchMessage(1, False, Today, Today, "", 1).Select(Function(m) m.Title))
        ' 4 is the seeded Unprocessed ID, and Single fails unless exactly one row matches; the
        ' view turns the sender and status IDs into names.
        Dim msg As vwMessage = clsDatabaseFunctions.SearchMessage(1, False, Today, Today, "Smith", 4).Single
        Assert.Equal("admin", msg.FromUser)
        Assert.Equal("Unprocessed", msg.Status)
    End Sub

    <Fact>
    Public Sub UpdateInsertsThenUpdatesAndDeleteMessageReportsWhatItDid()
        CreateSeeded()
        Dim msg As CallMessage = NewMessage("First", Now, "Unprocessed")
        Assert.True(msg.MessageID > 0)
        msg.CallStatusID = clsDatabaseFunctions.GetCallStatus("Completed").CallStatusID
        ' A second Update on a saved message rewrites its row rather than adding one.
        msg.Update()
        Assert.Equal(1, Count("SELECT COUNT(*) FROM [CallMessage]"))
        Assert.Equal(1L, clsDatabaseFunctions.GetCallMessage(msg.MessageID).CallStatusID)
        ' DeleteMessage is True only when a row was removed; the second call finds none.
        Assert.True(clsDatabaseFunctions.DeleteMessage(msg.MessageID))
        Assert.False(clsDatabaseFunctions.DeleteMessage(msg.MessageID))
        Assert.Null(clsDatabaseFunctions.GetCallMessage(msg.MessageID))
    End Sub

    <Fact>
    Public Sub LookupsGiveNothingWhenAbsentAndDefaultsTheirValueThird()
        CreateSeeded()
        Assert.Null(clsDatabaseFunctions.GetCallStatus("Lost"))
        Assert.Null(clsDatabaseFunctions.GetCallPriorityByID(99))
        Assert.Null(clsDatabaseFunctions.GetCompany(1))
        Assert.Equal("My SMTP Server", clsDatabaseFunctions.DefaultGetDataset("SmtpServer").Tables(0).Rows(0).Item(2))
        ' An empty key returns all seven seeded xDefault rows, while a named key's value sits in
        ' the third column.
        Assert.Equal(7, clsDatabaseFunctions.DefaultGetDataset("").Tables(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub CallStatsCountCallsAndMessagesByUserStatusAndDay()
        CreateSeeded()
        Dim unprocessed As Long = clsDatabaseFunctions.GetCallStatus("Unprocessed").CallStatusID
        For Each c In {New Calls With {.CallDate = Now, .CallStatusID = unprocessed, .UserID = 1},
                       New Calls With {.CallDate = Now, .CallStatusID = 1, .UserID = 2},
                       New Calls With {.CallDate = Now.AddDays(-3), .CallStatusID = unprocessed, .UserID = 1}}
            c.Update()
        Next
        NewMessage("Hello", Now, "Unprocessed")
        Dim stats As New ucCallStats
        stats.InitAllStats()
        ' One of user 1's calls is today, but both of its Unprocessed calls count as incomplete,
        ' the three-day-old one too; all users' calls today make 2, and the Completed call is left
        ' out of the team's incomplete count.
        Assert.Equal("1", stats.lblMyDailyCalls.Text)
        Assert.Equal("2", stats.lblMyIncompleteDailyCalls.Text)
        Assert.Equal("2", stats.lblTDailyCalls.Text)
        Assert.Equal("2", stats.lblTIncompleteDaily.Text)
        Assert.Equal("1", stats.lblMyIncompleteMessages.Text)
    End Sub

    <Fact>
    Public Sub RsaDecryptGivesBackWhatRsaEncryptHid()
        Dim objSecurity As New clsSecurity
        Dim strHidden As String = objSecurity.RSAEncrypt("call back at 5")
        Assert.NotEqual("call back at 5", strHidden)
        Assert.Equal("call back at 5", objSecurity.RSADecrypt(strHidden))
        strHidden = mdlEncryption.RSAEncrypt("call back at 5")
        Assert.NotEqual("call back at 5", strHidden)
        Assert.Equal("call back at 5", mdlEncryption.RSADecrypt(strHidden))
    End Sub
End Class
