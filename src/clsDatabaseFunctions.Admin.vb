Imports PhoneMonitoringBO

''' <summary>
''' Data functions of the administration and maintenance screens. The lookup lists are named
''' "CompanyType", "Department", "Salutation", "Privilege", "AddressType" and "AttachmentType".
''' Save and delete functions return why they refused, or "" when done.
''' </summary>
Partial Module clsDatabaseFunctions

    ''' <summary>The company types the program finds by name (seeded at start-up).</summary>
    Private ReadOnly m_strSeededCompanyTypes As String() = {"Default", "Customer", "Employee", "Supplier", "TradingAs"}

    ''' <summary>Table, key column, name column, then pairs of (table, column) that use a row.</summary>
    Private Function LookupTable(ByVal strList As String) As String()
        Select Case strList
            Case "CompanyType" : Return {"xCompanyType", "CompanyTypeID", "CompanyTypeDescription", "xCompanies", "CompanyTypeID"}
            Case "Department" : Return {"xDepartment", "DepartmentID", "DepartmentDescription", "xContacts", "DepartmentID"}
            Case "Salutation" : Return {"xSalutation", "SalutationID", "SalutationDescription", "xContacts", "SalutationID"}
            Case "Privilege" : Return {"xPrivilege", "PrivilegeID", "PrivilegeDescription", "xUsers", "PrivilegeID"}
            Case "AddressType" : Return {"xAddressTypes", "AddressTypeID", "AddressTypeDescription", "xCompanies", "AddressTypeID", "xContacts", "AddressTypeID"}
            Case "AttachmentType" : Return {"xAttachmentType", "AttachmentTypeID", "AttachmentTypeDescription", "xAttachment", "AttachmentTypeID"}
        End Select
        Throw New ArgumentException("Unknown list: " & strList)
    End Function

    ''' <summary>(ID, name) rows of a lookup list whose name contains strSearch, by name.</summary>
    Public Function LookupGetDataset(ByVal strList As String, ByVal strSearch As String) As DataSet
        Dim t As String() = LookupTable(strList)
        Return DbDataset("SELECT [" & t(1) & "], [" & t(2) & "] FROM [" & t(0) & "] WHERE [" & t(2) & "] LIKE @p0 ORDER BY [" & t(2) & "]", "%" & strSearch & "%")
    End Function

    ''' <summary>
    ''' The rows the program relies on: privileges 1-3 (ClsUserPermission's levels, seeded with
    ''' their IDs) and the seeded company types, which the code finds by name.
    ''' </summary>
    Private Function LookupIsSeeded(ByVal strList As String, ByVal lngID As Long) As Boolean
        If strList = "Privilege" Then Return lngID <= 3
        Return strList = "CompanyType" AndAlso m_strSeededCompanyTypes.Contains(CStr(DbScalar("SELECT [CompanyTypeDescription] FROM [xCompanyType] WHERE [CompanyTypeID] = @p0", lngID)))
    End Function

    ''' <summary>Adds (lngID 0) or renames a CompanyType, Department, Salutation or Privilege row.</summary>
    Public Function LookupSave(ByVal strList As String, ByVal lngID As Long, ByVal strName As String) As String
        Dim t As String() = LookupTable(strList)
        If CInt(DbScalar("SELECT COUNT(*) FROM [" & t(0) & "] WHERE [" & t(2) & "] = @p0 AND [" & t(1) & "] <> @p1", strName, lngID)) > 0 Then Return "'" & strName & "' is already in the list."
        If lngID <> 0 Then
            If LookupIsSeeded(strList, lngID) Then Return "The program relies on this entry: it cannot be renamed."
            DbExecute("UPDATE [" & t(0) & "] SET [" & t(2) & "] = @p1 WHERE [" & t(1) & "] = @p0", lngID, strName)
        ElseIf strList = "CompanyType" Then
            CompanyTypeInsert(strName, True)
        ElseIf strList = "Privilege" Then
            PrivilegeInsert(CLng(DbScalar("SELECT ISNULL(MAX([PrivilegeID]), 0) FROM [xPrivilege]")) + 1, strName)
        Else
            DbExecute("INSERT INTO [" & t(0) & "] ([" & t(2) & "]) VALUES (@p0)", strName)
        End If
        Return ""
    End Function

    ''' <summary>Deletes a lookup row, unless the program relies on it or a row still uses it.</summary>
    Public Function LookupDelete(ByVal strList As String, ByVal lngID As Long) As String
        Dim t As String() = LookupTable(strList)
        If LookupIsSeeded(strList, lngID) Then Return "The program relies on this entry: it cannot be deleted."
        For i As Integer = 3 To t.Length - 1 Step 2
            If CInt(DbScalar("SELECT COUNT(*) FROM [" & t(i) & "] WHERE [" & t(i + 1) & "] = @p0", lngID)) > 0 Then Return "This entry is still in use: it cannot be deleted."
        Next
        DbExecute("DELETE FROM [" & t(0) & "] WHERE [" & t(1) & "] = @p0", lngID)
        Return ""
    End Function

    ''' <summary>The users for the list, with their privilege's name and without passwords.</summary>
    Public Function UsersListGetDataset() As DataSet
        Return DbDataset("SELECT u.[UserID], u.[UserName], u.[UserFirstName], u.[UserLastName], u.[UserEmail], p.[PrivilegeDescription] AS [Privilege], u.[UserIsActive] " & _
            "FROM [xUsers] u LEFT JOIN [xPrivilege] p ON p.[PrivilegeID] = u.[PrivilegeID] ORDER BY u.[UserName]")
    End Function

    Public Function GetUser(ByVal lngUserID As Long) As xUsers
        Return DbObject(Of xUsers)("SELECT * FROM [xUsers] WHERE [UserID] = @p0", lngUserID)
    End Function

    ''' <summary>
    ''' Saves a user; a new one also gets its UserInfo row with desktop alerts on. Refused for a
    ''' name another user has and for deactivating the logged-in user.
    ''' </summary>
    Public Function UserSave(ByVal objUser As xUsers) As String
        If CInt(DbScalar("SELECT COUNT(*) FROM [xUsers] WHERE [UserName] = @p0 AND [UserID] <> @p1", objUser.UserName, objUser.UserID)) > 0 Then Return "The user name '" & objUser.UserName & "' is taken."
        If objUser.UserID <> 0 AndAlso objUser.UserID = gUserID AndAlso Not objUser.UserIsActive Then Return "You cannot deactivate yourself."
        Dim blnNew As Boolean = (objUser.UserID = 0)
        objUser.Update()
        If blnNew Then
            Dim objUserInfo As New UserInfo With {.UserID = objUser.UserID, .UserInfoEnableDesktopAlert = True}
            objUserInfo.Update()
        End If
        Return ""
    End Function

    ''' <summary>Deletes a user and its UserInfo row; refused for the logged-in user and for one named on calls or messages.</summary>
    Public Function UserDelete(ByVal lngUserID As Long) As String
        If lngUserID = gUserID Then Return "You cannot delete yourself."
        If CInt(DbScalar("SELECT (SELECT COUNT(*) FROM [Calls] WHERE [UserID] = @p0 OR [CallTakenByUserID] = @p0) + (SELECT COUNT(*) FROM [CallMessage] WHERE [FromUserID] = @p0 OR [ToUserID] = @p0)", lngUserID)) > 0 Then
            Return "This user has calls or messages: deactivate the user instead."
        End If
        DbExecute("DELETE FROM [UserInfo] WHERE [UserID] = @p0", lngUserID)
        DbExecute("DELETE FROM [xUsers] WHERE [UserID] = @p0", lngUserID)
        Return ""
    End Function

    Public Sub DefaultUpdate(ByVal lngDefaultID As Long, ByVal strValue As String)
        DbExecute("UPDATE [xDefault] SET [DefaultValue] = @p1 WHERE [DefaultID] = @p0", lngDefaultID, strValue)
    End Sub

    Private Function CompanyTypeIDOf(ByVal strCompanyType As String) As Long
        Return CLng(DbScalar("SELECT [CompanyTypeID] FROM [xCompanyType] WHERE [CompanyTypeDescription] = @p0", strCompanyType))
    End Function

    ''' <summary>The program's own company (type "Default"), or a new unsaved one of that type.</summary>
    Public Function GetOwnCompany() As xCompanies
        Return If(DbObject(Of xCompanies)("SELECT c.* FROM [xCompanies] c INNER JOIN [xCompanyType] t ON t.[CompanyTypeID] = c.[CompanyTypeID] WHERE t.[CompanyTypeDescription] = @p0", "Default"), _
                  New xCompanies With {.CompanyTypeID = CompanyTypeIDOf("Default")})
    End Function

    ''' <summary>Adds a client company (type "TradingAs") that the own company trades as.</summary>
    Public Sub TradeAsAdd(ByVal lngCompanyID As Long, ByVal strName As String)
        Dim objCompany As New xCompanies With {.CompanyName = strName, .CompanyTypeID = CompanyTypeIDOf("TradingAs")}
        objCompany.Update()
        Dim objLink As New xCompanyTradeAs With {.CompanyID = lngCompanyID, .TradeAsID = objCompany.CompanyID}
        objLink.Update()
    End Sub

    ''' <summary>Removes a trade-as link and its client company; refused while calls taken for it exist.</summary>
    Public Function TradeAsRemove(ByVal lngCompanyTradeAsID As Long) As String
        If CInt(DbScalar("SELECT COUNT(*) FROM [Calls] WHERE [CompanyTradeAsID] = @p0", lngCompanyTradeAsID)) > 0 Then Return "Calls were taken for this company: it cannot be removed."
        Dim objLink As xCompanyTradeAs = GetCompanyTradeAS(lngCompanyTradeAsID)
        objLink.Delete()
        DbExecute("DELETE FROM [xCompanies] WHERE [CompanyID] = @p0 AND [CompanyTypeID] = @p1", objLink.TradeAsID, CompanyTypeIDOf("TradingAs"))
        If ClsAppData.DefaultCompanyTradeAsLinkID = lngCompanyTradeAsID Then ClsAppData.RemoveDefaultCompanyTradeAsLinkID()
        Return ""
    End Function

End Module
