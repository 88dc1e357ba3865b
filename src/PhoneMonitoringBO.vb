Imports System.Reflection

Namespace PhoneMonitoringBO

    ''' <summary>
    ''' A business object holds one row of its table in properties named as the table's columns.
    ''' The first of Columns is the key: Update inserts the row while the key is 0 (the database
    ''' gives it its identity) and updates it after that.
    ''' </summary>
    Public MustInherit Class BusinessObject
        ''' <summary>
        ''' Placed inside brackets in every statement that Update and Delete build.
        ''' </summary>
        Protected MustOverride ReadOnly Property TableName() As String
        Protected MustOverride ReadOnly Property Columns() As String()

        ''' <summary>Tables whose key is not an identity insert the key they are given.</summary>
        Protected Overridable ReadOnly Property KeyIsIdentity() As Boolean
            Get
                ' With False, Update inserts the given key itself whenever an UPDATE matches no
                ' row, as UserInfo does with the user's ID.
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Copies each column into the writable public property of the same name. Columns without
        ''' such a property are skipped, and DBNull values leave the property at its default ("" or
        ''' Now, for instance).
        ''' </summary>
        Friend Sub LoadRow(ByVal row As DataRow)
            For Each col As DataColumn In row.Table.Columns
                Dim prop As PropertyInfo = Me.GetType.GetProperty(col.ColumnName)
                If prop IsNot Nothing AndAlso prop.CanWrite AndAlso Not IsDBNull(row(col)) Then
                    ' ChangeType converts the database type to the property's type, e.g. an Int32
                    ' column into a Long property; a value it cannot convert throws.
                    prop.SetValue(Me, Convert.ChangeType(row(col), prop.PropertyType), Nothing)
                End If
            Next
        End Sub

        Private Function ColumnValue(ByVal strColumn As String) As Object
            ' GetProperty returns Nothing for an unknown name, and GetValue on it then throws
            ' NullReferenceException.
            Return Me.GetType.GetProperty(strColumn).GetValue(Me, Nothing)
        End Function

        ''' <summary>
        ''' The key chooses the path: a nonzero key tries an UPDATE first, and a zero key goes
        ''' straight to the INSERT below.
        ''' </summary>
        Public Overridable Sub Update()
            Dim cols As String() = Columns
            Dim values As New List(Of Object)
            For Each c As String In cols
                values.Add(ColumnValue(c))
            Next
            Dim lngKey As Long = CLng(values(0))
            If lngKey <> 0 Then
                Dim sets As New List(Of String)
                For i As Integer = 1 To cols.Length - 1
                    ' Parameter numbers are indexes into values, which leaves @p0 for the key in
                    ' the WHERE. For a CallStatus with key 4 named "Open": UPDATE [CallStatus] SET
                    ' [CallStatus] = @p1 WHERE [CallStatusID] = @p0, with values {4, "Open"}.
                    sets.Add("[" & cols(i) & "] = @p" & i)
                Next
                ' Stops when a row was updated, and always for identity keys, so an identity
                ' object with a nonzero key that matches no row is not inserted. A non-identity
                ' key that matches nothing falls through and is inserted with that key.
                If clsDatabaseFunctions.DbExecute("UPDATE [" & TableName & "] SET " & String.Join(", ", sets) & " WHERE [" & cols(0) & "] = @p0", values.ToArray) > 0 Or KeyIsIdentity Then
                    Exit Sub
                End If
            End If
            ' Identity tables leave the key out of the INSERT and number the parameters from @p0.
            ' For xUsers the seven columns UserName to PrivilegeID take @p0 to @p6, and
            ' values.Skip(1) supplies those same seven values.
            Dim first As Integer = If(KeyIsIdentity, 1, 0)
            Dim names As New List(Of String)
            Dim params As New List(Of String)
            For i As Integer = first To cols.Length - 1
                names.Add("[" & cols(i) & "]")
                params.Add("@p" & (i - first))
            Next
            Dim sql As String = "INSERT INTO [" & TableName & "] (" & String.Join(", ", names) & ") VALUES (" & String.Join(", ", params) & ")"
            If KeyIsIdentity Then
                ' Run in the same batch and scope as the insert, so SCOPE_IDENTITY returns the key
                ' this insert generated and not one produced by a trigger.
                Dim id As Object = clsDatabaseFunctions.DbScalar(sql & "; SELECT SCOPE_IDENTITY()", values.Skip(1).ToArray)
                ' SCOPE_IDENTITY comes back as a decimal, so ChangeType converts it to the key's
                ' type. Storing it lets UserSave and TradeAsAdd read the new ID, and it sends the
                ' next Update down the UPDATE path.
                Me.GetType.GetProperty(cols(0)).SetValue(Me, Convert.ChangeType(id, Me.GetType.GetProperty(cols(0)).PropertyType), Nothing)
            Else
                ' Non-identity tables insert every column, key included, bound in Columns order
                ' from @p0.
                clsDatabaseFunctions.DbExecute(sql, values.ToArray)
            End If
        End Sub

        Public Overridable Sub Delete()
            ' Deletes by the key's current value; the object keeps its property values, key
            ' included, afterwards.
            clsDatabaseFunctions.DbExecute("DELETE FROM [" & TableName & "] WHERE [" & Columns(0) & "] = @p0", ColumnValue(Columns(0)))
        End Sub
    End Class

    Public Class xUsers
        Inherits BusinessObject
        Public Property UserID As Long
        Public Property UserName As String = ""
        Public Property UserPassword As String = ""
        Public Property UserFirstName As String = ""
        Public Property UserLastName As String = ""
        Public Property UserEmail As String = ""
        Public Property UserIsActive As Boolean = True
        ''' <summary>
        ''' A new user starts out active with PrivilegeID 2 unless the caller sets otherwise.
        ''' </summary>
        Public Property PrivilegeID As Long = 2

        ''' <summary>
        ''' Declared because the row constructor below would otherwise leave the class without a
        ''' parameterless one.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal row As PhoneMonitoringBF.xUsersDataSet.xUsersRow)
            ' LoadRow copies all eight columns by name; any that are DBNull keep the defaults
            ' above.
            LoadRow(row)
        End Sub

        Protected Overrides ReadOnly Property TableName() As String
            Get
                Return "xUsers"
            End Get
        End Property
        Protected Overrides ReadOnly Property Columns() As String()
            Get
                ' The same eight names in the same order as the columns of xUsersDataTable and the
                ' adapter's SELECT.
                Return {"UserID", "UserName", "UserPassword", "UserFirstName", "UserLastName", "UserEmail", "UserIsActive", "PrivilegeID"}
            End Get
        End Property
    End Class

    ''' <summary>
    ''' All users, for the login check.
    ''' </summary>
    Public Class xUsersCollection
        ''' <summary>
        ''' Created with the collection and kept for its lifetime; Fill refills it in place, so
        ''' references to it stay valid.
        ''' </summary>
        Public ReadOnly xUsersDataTable As New PhoneMonitoringBF.xUsersDataSet.xUsersDataTable

        Public Sub Fill()
            Dim da As New PhoneMonitoringBF.xUsersDataAdapter
            ' Cleared first because the adapter's merge appends to whatever the table already
            ' holds.
            xUsersDataTable.Clear()
            da.Fill(xUsersDataTable)
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                ' The row count as of the last Fill; 0 before the first one.
                Return xUsersDataTable.Rows.Count
            End Get
        End Property
    End Class

    Public Class UserInfo
        Inherits BusinessObject
        ''' <summary>
        ''' The key is the owning user's ID, not an identity: UserSave creates this row right after
        ''' inserting the user, and Update inserts it with that ID when no row matches.
        ''' </summary>
        Public Property UserID As Long
        Public Property UserInfoEnableDesktopAlert As Boolean = True

        Protected Overrides ReadOnly Property TableName() As String
            Get
                Return "UserInfo"
            End Get
        End Property
        Protected Overrides ReadOnly Property Columns() As String()
            Get
                Return {"UserID", "UserInfoEnableDesktopAlert"}
            End Get
        End Property
        Protected Overrides ReadOnly Property KeyIsIdentity() As Boolean
            Get
                Return False
            End Get
        End Property
    End Class

    Public Class CallStatus
        Inherits BusinessObject
        ''' <summary>
        ''' Keeps the default identity key, so a new status with ID 0 gets its ID from the database
        ''' on Update.
        ''' </summary>
        Public Property CallStatusID As Long
        Public Property CallStatus As String = ""

        Protected Overrides ReadOnly Property TableName() As String
            Get
                Return "CallStatus"
            End Get
        End Property
        Protected Overrides ReadOnly Property Columns() As String()
            Get
                Return {"CallStatusID", "CallStatus"}
            End Get
        End Property
    End Class

    Public Class CallPriority
        Inherits BusinessObject
        Public Property CallPriorityID As Long
        Public Property CallPriority As String = ""

        Protected Overrides ReadOnly Property TableName() As String
            Get
                Return "CallPriority"
            End Get
        End Property
        Protected Overrides ReadOnly Property Columns() As String()
            Get
                Return {"CallPriorityID", "CallPriority"}
            End Get
        End Property
    End Class

    Public Class CallReferral
        Inherits BusinessObject
        Public Property CallReferralID As Long
        Public Property CallReferralSource As String = ""

        Protected Overrides ReadOnly Property TableName() As String
            Get
                Return "CallReferral"
            End Get
        End Property
        Protected Overrides ReadOnly Property Columns() As String()
            Get
                Return {"CallReferralID", "CallReferralSource"}
            End Get
        End Property
    End Class

    Public Class CallEnquiryType
        Inherits BusinessObject
        Public Property CallEnquiryTypeID As Long
        Public Property CallEnquiryType As String = ""

        Protected Overrides ReadOnly Property TableName() As String
            Get
                Return "CallEnquiryType"
            End Get
        End Property
        Protected Overrides ReadOnly Property Columns() As String()
            Get
                Return {"CallEnquiryTypeID", "CallEnquiryType"}
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A logged call. The name properties after the columns are filled by SearchCall for the
    ''' lists and are not saved.
    ''' </summary>
    Public Class Calls
        Inherits BusinessObject
        Public Property CallID As Long
        ''' <summary>
        ''' Set when the object is created, not when it is saved.
        ''' </summary>
        Public Property CallDate As Date = Now
        Public Property CompanyTradeAsID As Long
        Public Property CustomerID As Long
        Public Property ContactID As Long
        Public Property CallContactPhone As String = ""
        Public Property CallContactMobile As String = ""
        Public Property CallContactFax As String = ""
        Public Property CallContactEmail As String = ""
        Public Property CallEnquiry As String = ""
        Public Property CallEnquiryTypeID As Long
        Public Property CallPriorityID As Long
        Public Property CallReferralID As Long
        Public Property CallStatusID As Long
        Public Property UserID As Long
        Public Property CallTakenByUserID As Long
        Public Property TakenFor As String = ""
        ''' <summary>
        ''' This property and those after it are not in Columns, so Update never writes them, while
        ''' LoadRow still fills them from any row that has columns of these names.
        ''' </summary>
        Public Property CustomerName As String = ""
        Public Property ContactName As String = ""
        Public Property ReferTo As String = ""
        Public Property Priority As String = ""
        Public Property Status As String = ""

        Protected Overrides ReadOnly Property TableName() As String
            Get
                Return "Calls"
            End Get
        End Property
        Protected Overrides ReadOnly Property Columns() As String()
            Get
                Return {"CallID", "CallDate", "CompanyTradeAsID", "CustomerID", "ContactID", "CallContactPhone", "CallContactMobile", "CallContactFax", "CallContactEmail", "CallEnquiry", "CallEnquiryTypeID", "CallPriorityID", "CallReferralID", "CallStatusID", "UserID", "CallTakenByUserID"}
            End Get
        End Property
    End Class

    Public Class xCompanies
        Inherits BusinessObject
        ''' <summary>
        ''' Identity key: TradeAsAdd reads CompanyID after Update to link the new company to the own
        ''' one.
        ''' </summary>
        Public Property CompanyID As Long
        Public Property CompanyName As String = ""
        Public Property CompanyTypeID As Long
        Public Property CompanyPhone As String = ""
        Public Property CompanyFax As String = ""
        Public Property CompanyEmail As String = ""
        Public Property CompanyWebsite As String = ""
        Public Property CompanyAddress As String = ""
        Public Property CompanySuburb As String = ""
        Public Property CompanyPostCode As String = ""
        Public Property AddressTypeID As Long
        Public Property StateID As Long
        Public Property CountryID As Long

        Protected Overrides ReadOnly Property TableName() As String
            Get
                Return "xCompanies"
            End Get
        End Property
        Protected Overrides ReadOnly Property Columns() As String()
            Get
                Return {"CompanyID", "CompanyName", "CompanyTypeID", "CompanyPhone", "CompanyFax", "CompanyEmail", "CompanyWebsite", "CompanyAddress", "CompanySuburb", "CompanyPostCode", "AddressTypeID", "StateID", "CountryID"}
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Links a company (CompanyID) to a name it trades as (TradeAsID, also a company): the client
    ''' company a call is taken for.
    ''' </summary>
    Public Class xCompanyTradeAs
        Inherits BusinessObject
        Public Property CompanyTradeAsID As Long
        Public Property CompanyID As Long
        ''' <summary>
        ''' Holds a CompanyID. TradeAsRemove deletes this link before it deletes the company the
        ''' link names.
        ''' </summary>
        Public Property TradeAsID As Long

        Protected Overrides ReadOnly Property TableName() As String
            Get
                Return "xCompanyTradeAs"
            End Get
        End Property
        Protected Overrides ReadOnly Property Columns() As String()
            Get
                Return {"CompanyTradeAsID", "CompanyID", "TradeAsID"}
            End Get
        End Property
    End Class

    Public Class xContacts
        Inherits BusinessObject
        Public Property ContactID As Long
        Public Property CompanyID As Long
        Public Property SalutationID As Long
        Public Property ContactFirstName As String = ""
        Public Property ContactLastName As String = ""
        Public Property ContactPhone As String = ""
        Public Property ContactMobile As String = ""
        Public Property ContactFax As String = ""
        Public Property ContactEmail As String = ""
        Public Property DepartmentID As Long
        Public Property ContactAddress As String = ""
        Public Property ContactSuburb As String = ""
        Public Property ContactPostCode As String = ""
        Public Property AddressTypeID As Long
        Public Property StateID As Long
        Public Property CountryID As Long

        Protected Overrides ReadOnly Property TableName() As String
            Get
                Return "xContacts"
            End Get
        End Property
        Protected Overrides ReadOnly Property Columns() As String()
            Get
                Return {"ContactID", "CompanyID", "SalutationID", "ContactFirstName", "ContactLastName", "ContactPhone", "ContactMobile", "ContactFax", "ContactEmail", "DepartmentID", "ContactAddress", "ContactSuburb", "ContactPostCode", "AddressTypeID", "StateID", "CountryID"}
            End Get
        End Property
    End Class

    Public Class CallMessage
        Inherits BusinessObject
        Public Property MessageID As Long
        Public Property Title As String = ""
        Public Property Message As String = ""
        ''' <summary>
        ''' Like CallDate, this is set when the object is created.
        ''' </summary>
        Public Property MessageDate As Date = Now
        Public Property FromUserID As Long
        Public Property ToUserID As Long
        Public Property CallStatusID As Long

        Protected Overrides ReadOnly Property TableName() As String
            Get
                Return "CallMessage"
            End Get
        End Property
        Protected Overrides ReadOnly Property Columns() As String()
            Get
                Return {"MessageID", "Title", "Message", "MessageDate", "FromUserID", "ToUserID", "CallStatusID"}
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A row of the vwMessage view, as the inbox lists it.
    ''' </summary>
    Public Class vwMessage
        ''' <summary>
        ''' Not a BusinessObject, so it has no Update or Delete and only mirrors one row of the
        ''' view.
        ''' </summary>
        Public Property MessageID As Long
        Public Property Title As String = ""
        Public Property MessageDate As Date
        Public Property FromUser As String = ""
        Public Property FromUserID As Long
        Public Property ToUser As String = ""
        Public Property ToUserID As Long
        Public Property Status As String = ""
        Public Property StatusID As Long
        Public Property Message As String = ""
        ''' <summary>
        ''' The source row and its DataSet are kept beside the copied values; the DataSet is Nothing
        ''' when the row's table belongs to no set.
        ''' </summary>
        Public Property vwMessageDataSet As DataSet
        Public Property vwMessageRow As DataRow

        ''' <summary>
        ''' Reads each column by name, so every one must exist in the row. CLng and CDate throw on
        ''' DBNull, while ToString turns null text into "".
        ''' </summary>
        Friend Sub New(ByVal row As DataRow)
            vwMessageDataSet = row.Table.DataSet
            vwMessageRow = row
            MessageID = CLng(row("MessageID"))
            Title = row("Title").ToString
            MessageDate = CDate(row("MessageDate"))
            FromUser = row("FromUser").ToString
            FromUserID = CLng(row("FromUserID"))
            ToUser = row("ToUser").ToString
            ToUserID = CLng(row("ToUserID"))
            Status = row("Status").ToString
            StatusID = CLng(row("StatusID"))
            Message = row("Message").ToString
        End Sub
    End Class

End Namespace
