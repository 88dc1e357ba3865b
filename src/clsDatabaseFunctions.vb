Imports System.Data.SqlClient
Imports PhoneMonitoringBO

''' <summary>
''' The program's data functions over gStringConnection. Values are always sent as parameters
''' @p0, @p1, ... in the order given. Lookups by name or ID return Nothing when no row matches.
''' A *GetDataset with an empty description lists every row.
''' </summary>
Partial Module clsDatabaseFunctions

#Region "Plumbing"
    Private Function NewCommand(ByVal sql As String, ByVal values As Object()) As SqlCommand
        Dim cmd As New SqlCommand(sql)
        Dim tx As PhoneMonitoringBF.DeklaritTransaction = PhoneMonitoringBF.DeklaritTransaction.Current
        If tx Is Nothing Then
            ' This connection belongs to the command alone, and CloseCommand disposes it after the
            ' statement has run.
            cmd.Connection = New SqlConnection(ApplicationVariables.gStringConnection)
            cmd.Connection.Open()
        Else
            ' The shared connection stays with the transaction. CloseCommand leaves it open
            ' because this command has a Transaction.
            cmd.Connection = tx.Connection
            cmd.Transaction = tx.Transaction
        End If
        For i As Integer = 0 To values.Length - 1
            ' A Nothing value is sent as DBNull.Value because ADO.NET omits a parameter whose
            ' value is Nothing. The statement would then fail for the missing @p name.
            cmd.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
        Next
        Return cmd
    End Function

    ''' <summary>
    ''' Ends a command from NewCommand. A command owns its connection only when it has no
    ''' transaction, so only then is the connection disposed. A transaction's connection must stay
    ''' open for the commands that follow it.
    ''' </summary>
    Private Sub CloseCommand(ByVal cmd As SqlCommand)
        If cmd.Transaction Is Nothing Then cmd.Connection.Dispose()
        cmd.Dispose()
    End Sub

    ''' <summary>
    ''' Runs the query and returns its results in a new DataSet, where the first result set is
    ''' Tables(0). The Finally releases the command, and its own connection, even when Fill throws.
    ''' </summary>
    Friend Function DbDataset(ByVal sql As String, ByVal ParamArray values As Object()) As DataSet
        Dim cmd As SqlCommand = NewCommand(sql, values)
        Try
            Dim ds As New DataSet
            Using da As New SqlDataAdapter(cmd)
                ' The connection is already open, so Fill leaves it open and CloseCommand is the
                ' one that ends it.
                da.Fill(ds)
            End Using
            Return ds
        Finally
            CloseCommand(cmd)
        End Try
    End Function

    ''' <summary>
    ''' Returns the number of rows the statement affected. The delete functions turn this into True
    ''' when it is above 0, so a missing row gives False.
    ''' </summary>
    Friend Function DbExecute(ByVal sql As String, ByVal ParamArray values As Object()) As Integer
        Dim cmd As SqlCommand = NewCommand(sql, values)
        Try
            Return cmd.ExecuteNonQuery()
        Finally
            CloseCommand(cmd)
        End Try
    End Function

    ''' <summary>
    ''' Returns the first column of the first row. A COUNT(*) query always yields one row, so the
    ''' CInt callers get 0 rather than Nothing when nothing matches.
    ''' </summary>
    Friend Function DbScalar(ByVal sql As String, ByVal ParamArray values As Object()) As Object
        Dim cmd As SqlCommand = NewCommand(sql, values)
        Try
            Return cmd.ExecuteScalar()
        Finally
            CloseCommand(cmd)
        End Try
    End Function

    ''' <summary>The objects made from the rows the query returns.</summary>
    Friend Function DbList(Of T As {BusinessObject, New})(ByVal sql As String, ByVal ParamArray values As Object()) As List(Of T)
        Dim lst As New List(Of T)
        ' Each row becomes one new T that fills itself through LoadRow, in the order the query
        ' returns them. No rows gives an empty list, not Nothing.
        For Each row As DataRow In DbDataset(sql, values).Tables(0).Rows
            Dim obj As New T
            obj.LoadRow(row)
            lst.Add(obj)
        Next
        Return lst
    End Function

    ''' <summary>The object made from the first row, or Nothing when there is none.</summary>
    Friend Function DbObject(Of T As {BusinessObject, New})(ByVal sql As String, ByVal ParamArray values As Object()) As T
        ' Every matching row is still read and turned into an object. With several matches, the
        ' row order of the query decides which one is returned.
        Return DbList(Of T)(sql, values).FirstOrDefault
    End Function
#End Region

#Region "Lookup lists"
    Public Function StatusCheck(ByVal strDescription As String) As Integer
        ' The count of xStatus rows with exactly this description, so 0 means the description is
        ' not there yet.
        Return CInt(DbScalar("SELECT COUNT(*) FROM [xStatus] WHERE [StatusDescription] = @p0", strDescription))
    End Function

    Public Sub StatusInsert(ByVal strDescription As String)
        DbExecute("INSERT INTO [xStatus] ([StatusDescription]) VALUES (@p0)", strDescription)
    End Sub

    Public Function CompanyTypeGetDataset(ByVal strDescription As String, ByVal blnIsActive As Boolean) As DataSet
        ' Both filters apply together. The description filter drops out when @p0 is empty, but the
        ' active flag must always match, so ("", False) lists only inactive types. frmCompanyEdit
        ' takes the first row of a description with True as a new company's type.
        Return DbDataset("SELECT [CompanyTypeID], [CompanyTypeDescription], [CompanyTypeIsActive] FROM [xCompanyType] WHERE (@p0 = '' OR [CompanyTypeDescription] = @p0) AND [CompanyTypeIsActive] = @p1", strDescription, blnIsActive)
    End Function

    Public Sub CompanyTypeInsert(ByVal strDescription As String, ByVal blnIsActive As Boolean)
        DbExecute("INSERT INTO [xCompanyType] ([CompanyTypeDescription], [CompanyTypeIsActive]) VALUES (@p0, @p1)", strDescription, blnIsActive)
    End Sub

    Public Function AddressTypeGetDataset(ByVal strDescription As String, ByVal blnIsActive As Boolean) As DataSet
        ' Same rule as CompanyTypeGetDataset: True lists only active address types, as
        ' frmCompanyEdit's combo asks for.
        Return DbDataset("SELECT [AddressTypeID], [AddressTypeDescription], [AddressTypeIsActive] FROM [xAddressTypes] WHERE (@p0 = '' OR [AddressTypeDescription] = @p0) AND [AddressTypeIsActive] = @p1", strDescription, blnIsActive)
    End Function

    Public Sub AddressTypeInsert(ByVal strDescription As String, ByVal blnIsActive As Boolean)
        DbExecute("INSERT INTO [xAddressTypes] ([AddressTypeDescription], [AddressTypeIsActive]) VALUES (@p0, @p1)", strDescription, blnIsActive)
    End Sub

    Public Sub AddressTypeUpdate(ByVal lngAddressTypeID As Long, ByVal strDescription As String)
        DbExecute("UPDATE [xAddressTypes] SET [AddressTypeDescription] = @p1 WHERE [AddressTypeID] = @p0", lngAddressTypeID, strDescription)
    End Sub

    Public Function AttachmentTypeGetDataset(ByVal strDescription As String, ByVal blnIsActive As Boolean) As DataSet
        Return DbDataset("SELECT [AttachmentTypeID], [AttachmentTypeDescription], [AttachmentTypeIsActive] FROM [xAttachmentType] WHERE (@p0 = '' OR [AttachmentTypeDescription] = @p0) AND [AttachmentTypeIsActive] = @p1", strDescription, blnIsActive)
    End Function

    Public Sub AttachmentTypeInsert(ByVal strDescription As String)
        ' A new attachment type is always inserted as active (1); the caller gives no flag.
        DbExecute("INSERT INTO [xAttachmentType] ([AttachmentTypeDescription], [AttachmentTypeIsActive]) VALUES (@p0, 1)", strDescription)
    End Sub

    Public Sub AttachmentTypeUpdate(ByVal lngAttachmentTypeID As Long, ByVal strDescription As String)
        DbExecute("UPDATE [xAttachmentType] SET [AttachmentTypeDescription] = @p1 WHERE [AttachmentTypeID] = @p0", lngAttachmentTypeID, strDescription)
    End Sub

    Public Function PrivilegeGetDataset(ByVal strDescription As String) As DataSet
        Return DbDataset("SELECT [PrivilegeID], [PrivilegeDescription] FROM [xPrivilege] WHERE (@p0 = '' OR [PrivilegeDescription] = @p0)", strDescription)
    End Function

    Public Sub PrivilegeInsert(ByVal lngPrivilegeID As Long, ByVal strDescription As String)
        ' Unlike the other inserts here, the caller supplies the key, PrivilegeID, along with the
        ' description.
        DbExecute("INSERT INTO [xPrivilege] ([PrivilegeID], [PrivilegeDescription]) VALUES (@p0, @p1)", lngPrivilegeID, strDescription)
    End Sub

    Public Function SalutationGetDataset(ByVal strDescription As String) As DataSet
        Return DbDataset("SELECT [SalutationID], [SalutationDescription] FROM [xSalutation] WHERE (@p0 = '' OR [SalutationDescription] = @p0)", strDescription)
    End Function

    Public Sub SalutationInsert(ByVal strDescription As String)
        DbExecute("INSERT INTO [xSalutation] ([SalutationDescription]) VALUES (@p0)", strDescription)
    End Sub

    Public Function StateGetDataset(ByVal strDescription As String) As DataSet
        Return DbDataset("SELECT [StateID], [StateDescription] FROM [xState] WHERE (@p0 = '' OR [StateDescription] = @p0)", strDescription)
    End Function

    Public Sub StateInsert(ByVal strDescription As String)
        DbExecute("INSERT INTO [xState] ([StateDescription]) VALUES (@p0)", strDescription)
    End Sub

    Public Function CountryGetDataset(ByVal strCode As String, ByVal strDescription As String) As DataSet
        ' Code and description filter independently, each dropping out when empty. ("", "") lists
        ' every country, and a code with an empty description lists only rows with that code.
        Return DbDataset("SELECT [CountryID], [CountryCode], [CountryDescription] FROM [xCountry] WHERE (@p0 = '' OR [CountryCode] = @p0) AND (@p1 = '' OR [CountryDescription] = @p1)", strCode, strDescription)
    End Function

    Public Sub CountryInsert(ByVal strCode As String, ByVal strDescription As String)
        DbExecute("INSERT INTO [xCountry] ([CountryCode], [CountryDescription]) VALUES (@p0, @p1)", strCode, strDescription)
    End Sub

    ''' <summary>Rows of (DefaultID, DefaultDescription, DefaultValue): the value is Item(2).</summary>
    Public Function DefaultGetDataset(ByVal strDescription As String) As DataSet
        Return DbDataset("SELECT [DefaultID], [DefaultDescription], [DefaultValue] FROM [xDefault] WHERE (@p0 = '' OR [DefaultDescription] = @p0)", strDescription)
    End Function

    Public Sub DefaultInsert(ByVal strDescription As String, ByVal strValue As String)
        DbExecute("INSERT INTO [xDefault] ([DefaultDescription], [DefaultValue]) VALUES (@p0, @p1)", strDescription, strValue)
    End Sub

    Public Function AttachmentGetDataset(ByVal lngAttachmentID As Long) As DataSet
        Return DbDataset("SELECT [AttachmentID], [AttachmentFileName], [AttachmentTypeID], [AttachmentForeignID] FROM [xAttachment] WHERE [AttachmentID] = @p0", lngAttachmentID)
    End Function

    Public Sub AttachmentInsert(ByVal strFileName As String, ByVal lngAttachmentTypeID As Long, ByVal lngForeignID As Long)
        ' AttachmentForeignID holds the owner's ID. ContactAttachmentsGetDataset and ContactDelete
        ' match it against a ContactID.
        DbExecute("INSERT INTO [xAttachment] ([AttachmentFileName], [AttachmentTypeID], [AttachmentForeignID]) VALUES (@p0, @p1, @p2)", strFileName, lngAttachmentTypeID, lngForeignID)
    End Sub

    Public Sub AttachmentUpdate(ByVal lngAttachmentID As Long, ByVal strFileName As String, ByVal lngAttachmentTypeID As Long, ByVal lngForeignID As Long)
        ' Rewrites all three columns at once, so the caller passes the current values of any
        ' column it does not change.
        DbExecute("UPDATE [xAttachment] SET [AttachmentFileName] = @p1, [AttachmentTypeID] = @p2, [AttachmentForeignID] = @p3 WHERE [AttachmentID] = @p0", lngAttachmentID, strFileName, lngAttachmentTypeID, lngForeignID)
    End Sub
#End Region

#Region "Call attributes"
    Public Function GetCallStatus(ByVal strCallStatus As String) As CallStatus
        ' Looks the status up by its name text rather than its key. The ByID variants below look
        ' their tables up by key.
        Return DbObject(Of CallStatus)("SELECT * FROM [CallStatus] WHERE [CallStatus] = @p0", strCallStatus)
    End Function

    Public Function GetCallPriority(ByVal strCallPriority As String) As CallPriority
        Return DbObject(Of CallPriority)("SELECT * FROM [CallPriority] WHERE [CallPriority] = @p0", strCallPriority)
    End Function

    Public Function GetCallPriorityByID(ByVal lngCallPriorityID As Long) As CallPriority
        Return DbObject(Of CallPriority)("SELECT * FROM [CallPriority] WHERE [CallPriorityID] = @p0", lngCallPriorityID)
    End Function

    Public Function GetCallReferral(ByVal strCallReferralSource As String) As CallReferral
        Return DbObject(Of CallReferral)("SELECT * FROM [CallReferral] WHERE [CallReferralSource] = @p0", strCallReferralSource)
    End Function

    Public Function GetCallEnquiryType(ByVal strCallEnquiryType As String) As CallEnquiryType
        Return DbObject(Of CallEnquiryType)("SELECT * FROM [CallEnquiryType] WHERE [CallEnquiryType] = @p0", strCallEnquiryType)
    End Function

    Public Function GetCallEnquiryTypeByID(ByVal lngCallEnquiryTypeID As Long) As CallEnquiryType
        Return DbObject(Of CallEnquiryType)("SELECT * FROM [CallEnquiryType] WHERE [CallEnquiryTypeID] = @p0", lngCallEnquiryTypeID)
    End Function
#End Region

#Region "Users, companies and contacts"
    Public Function GetUserInfo(ByVal lngUserID As Long) As UserInfo
        Return DbObject(Of UserInfo)("SELECT * FROM [UserInfo] WHERE [UserID] = @p0", lngUserID)
    End Function

    ''' <summary>Turns the user's desktop alerts off, making the UserInfo row if there is none.</summary>
    Public Sub DisableWindowAlert(ByVal lngUserID As Long)
        ' If() returns the loaded UserInfo or, when GetUserInfo finds none, a new one with only
        ' UserID set. Either way the flag is cleared and Update saves it.
        Dim objUserInfo As UserInfo = If(GetUserInfo(lngUserID), New UserInfo With {.UserID = lngUserID})
        objUserInfo.UserInfoEnableDesktopAlert = False
        objUserInfo.Update()
    End Sub

    Public Function GetCompany(ByVal lngCompanyID As Long) As xCompanies
        Return DbObject(Of xCompanies)("SELECT * FROM [xCompanies] WHERE [CompanyID] = @p0", lngCompanyID)
    End Function

    Public Function GetCompanyTradeAS(ByVal lngCompanyTradeAsID As Long) As xCompanyTradeAs
        Return DbObject(Of xCompanyTradeAs)("SELECT * FROM [xCompanyTradeAs] WHERE [CompanyTradeAsID] = @p0", lngCompanyTradeAsID)
    End Function

    Public Function GetContactsByID(ByVal lngContactID As Long) As xContacts
        Return DbObject(Of xContacts)("SELECT * FROM [xContacts] WHERE [ContactID] = @p0", lngContactID)
    End Function
#End Region

#Region "Messages"
    Public Function GetCallMessage(ByVal lngMessageID As Long) As CallMessage
        Return DbObject(Of CallMessage)("SELECT * FROM [CallMessage] WHERE [MessageID] = @p0", lngMessageID)
    End Function

    ''' <summary>True when the message was there and is now deleted.</summary>
    Public Function DeleteMessage(ByVal lngMessageID As Long) As Boolean
        Return DbExecute("DELETE FROM [CallMessage] WHERE [MessageID] = @p0", lngMessageID) > 0
    End Function

    Public Function GetMessageViewListAll(ByVal lngUserID As Long) As List(Of vwMessage)
        ' The date range is switched off, so today's dates are ignored. An empty keyword and
        ' status 0 drop the other filters, leaving every message sent to the user, newest first.
        Return SearchMessage(lngUserID, False, Date.Today, Date.Today, "", 0)
    End Function

    ''' <summary>
    ''' The messages sent to the user, newest first. The dates count only with blnUseDateRange
    ''' (whole days, start to end); the keyword matches title or text; status 0 is any status.
    ''' </summary>
    Public Function SearchMessage(ByVal lngUserID As Long, ByVal blnUseDateRange As Boolean, ByVal dtStart As Date, ByVal dtEnd As Date, ByVal strKeyword As String, ByVal lngStatusID As Long) As List(Of vwMessage)
        ' blnUseDateRange goes as a bit, so @p1 = 0 when it is False. The end date moves to the
        ' next midnight with a strict <, so the whole end day counts: 3 to 5 March gives 3 March
        ' 00:00 up to, but not including, 6 March 00:00. @p4 only tells whether a keyword was
        ' given, and @p5 wraps it in % so it matches anywhere in Title or Message.
        Dim ds As DataSet = DbDataset("SELECT * FROM [vwMessage] WHERE [ToUserID] = @p0" & _
            " AND (@p1 = 0 OR ([MessageDate] >= @p2 AND [MessageDate] < @p3))" & _
            " AND (@p4 = '' OR [Title] LIKE @p5 OR [Message] LIKE @p5)" & _
            " AND (@p6 = 0 OR [StatusID] = @p6) ORDER BY [MessageDate] DESC", _
            lngUserID, blnUseDateRange, dtStart.Date, dtEnd.Date.AddDays(1), If(strKeyword, ""), "%" & strKeyword & "%", lngStatusID)
        ' Rows become vwMessage through its DataRow constructor rather than DbList, keeping the
        ' query's date order.
        Return (From row As DataRow In ds.Tables(0).Rows Select New vwMessage(row)).ToList
    End Function
#End Region

#Region "Calls"
    ''' <summary>
    ''' The calls that match, newest first, with the names the lists show. The dates count only
    ''' with blnUseDateRange (whole days, start to end); an ID of 0 matches any. lngUserID is the
    ''' user the call is referred to.
    ''' </summary>
    Public Function SearchCall(ByVal dtStart As Date, ByVal dtEnd As Date, ByVal blnUseDateRange As Boolean, _
                               ByVal lngCustomerID As Long, ByVal lngContactID As Long, ByVal lngCallStatusID As Long, _
                               ByVal lngCallPriorityID As Long, ByVal lngUserID As Long, ByVal lngCallEnquiryTypeID As Long, _
                               ByVal lngCallReferralID As Long) As List(Of Calls)
        ' The parameters follow the SQL, not the signature: blnUseDateRange is @p0, the range is
        ' @p1 and @p2, and the IDs are @p3 to @p9. Every join is a LEFT JOIN, so a call with a
        ' missing link is still listed with that name empty. TakenFor goes through the call's
        ' CompanyTradeAsID to the company in xCompanyTradeAs.TradeAsID. The date range works as in
        ' SearchMessage.
        Return DbList(Of Calls)("SELECT c.*, t.[CompanyName] AS [TakenFor], cu.[CompanyName] AS [CustomerName], " & _
            "ct.[ContactFirstName] AS [ContactName], u.[UserName] AS [ReferTo], p.[CallPriority] AS [Priority], s.[CallStatus] AS [Status] " & _
            "FROM [Calls] c LEFT JOIN [xCompanyTradeAs] ta ON ta.[CompanyTradeAsID] = c.[CompanyTradeAsID] " & _
            "LEFT JOIN [xCompanies] t ON t.[CompanyID] = ta.[TradeAsID] LEFT JOIN [xCompanies] cu ON cu.[CompanyID] = c.[CustomerID] " & _
            "LEFT JOIN [xContacts] ct ON ct.[ContactID] = c.[ContactID] LEFT JOIN [xUsers] u ON u.[UserID] = c.[UserID] " & _
            "LEFT JOIN [CallPriority] p ON p.[CallPriorityID] = c.[CallPriorityID] LEFT JOIN [CallStatus] s ON s.[CallStatusID] = c.[CallStatusID] " & _
            "WHERE (@p0 = 0 OR (c.[CallDate] >= @p1 AND c.[CallDate] < @p2)) AND (@p3 = 0 OR c.[CustomerID] = @p3) " & _
            "AND (@p4 = 0 OR c.[ContactID] = @p4) AND (@p5 = 0 OR c.[CallStatusID] = @p5) AND (@p6 = 0 OR c.[CallPriorityID] = @p6) " & _
            "AND (@p7 = 0 OR c.[UserID] = @p7) AND (@p8 = 0 OR c.[CallEnquiryTypeID] = @p8) AND (@p9 = 0 OR c.[CallReferralID] = @p9) " & _
            "ORDER BY c.[CallDate] DESC", _
            blnUseDateRange, dtStart.Date, dtEnd.Date.AddDays(1), lngCustomerID, lngContactID, lngCallStatusID, lngCallPriorityID, lngUserID, lngCallEnquiryTypeID, lngCallReferralID)
    End Function
#End Region

#Region "Lists for combos"
    ''' <summary>Active users: (UserID, UserName).</summary>
    Public Function UsersGetDataset() As DataSet
        Return DbDataset("SELECT [UserID], [UserName] FROM [xUsers] WHERE [UserIsActive] = 1 ORDER BY [UserName]")
    End Function

    ''' <summary>Companies of one company type by its description ("Customer", "TradingAs", ...): (CompanyID, CompanyName).</summary>
    Public Function CompaniesGetDataset(ByVal strCompanyType As String) As DataSet
        ' The description must match a CompanyTypeDescription exactly; CompanyTypeOfView turns a
        ' plural such as "Customers" into that form. The INNER JOIN leaves out companies whose
        ' type row is missing.
        Return DbDataset("SELECT c.[CompanyID], c.[CompanyName] FROM [xCompanies] c INNER JOIN [xCompanyType] t ON t.[CompanyTypeID] = c.[CompanyTypeID] WHERE t.[CompanyTypeDescription] = @p0 ORDER BY c.[CompanyName]", strCompanyType)
    End Function

    ''' <summary>The contacts of a company: (ContactID, ContactName).</summary>
    Public Function ContactsGetDataset(ByVal lngCompanyID As Long) As DataSet
        ' ContactName carries only the first name. These are the same rows, in the same order, as
        ' CompanyContactsGetDataset, with fewer columns.
        Return DbDataset("SELECT [ContactID], [ContactFirstName] AS [ContactName] FROM [xContacts] WHERE [CompanyID] = @p0 ORDER BY [ContactFirstName]", lngCompanyID)
    End Function

    ''' <summary>The trade-as links with the client company's name: (CompanyTradeAsID, CompanyName).</summary>
    Public Function CompanyTradeAsGetDataset() As DataSet
        ' The INNER JOIN drops a link whose TradeAsID has no company. frmCompanyInfoView's grid
        ' hides the ID column and shows the name as Trading As.
        Return DbDataset("SELECT ta.[CompanyTradeAsID], c.[CompanyName] FROM [xCompanyTradeAs] ta INNER JOIN [xCompanies] c ON c.[CompanyID] = ta.[TradeAsID] ORDER BY c.[CompanyName]")
    End Function

    ''' <summary>Every row of one call attribute table ("CallStatus", "CallPriority", "CallReferral" or "CallEnquiryType"): (ID, name).</summary>
    Public Function CallAttributeGetDataset(ByVal strTable As String) As DataSet
        ' A table name cannot be a parameter, so it is checked against the four names before it is
        ' placed in the SQL, and any other name reaches the Throw. ORDER BY 1 sorts by each
        ' table's first column.
        Select Case strTable
            Case "CallStatus", "CallPriority", "CallReferral", "CallEnquiryType"
                Return DbDataset("SELECT * FROM [" & strTable & "] ORDER BY 1")
        End Select
        Throw New ArgumentException("Unknown call attribute: " & strTable)
    End Function
#End Region

End Module
