Imports System.Data.SqlClient

Namespace PhoneMonitoringBF

    ''' <summary>
    ''' A unit of work. While one is open on a thread, the data adapters and clsDatabaseFunctions
    ''' run on its connection inside its transaction; Dispose rolls back what was not committed.
    ''' </summary>
    Public Class DeklaritTransaction
        Implements IDisposable

        ''' <summary>
        ''' ThreadStatic gives each thread its own copy, so a unit opened on one thread is never
        ''' current on another.
        ''' </summary>
        <ThreadStatic()> Private Shared m_Current As DeklaritTransaction
        ''' <summary>
        ''' Opened by the constructor and owned by this unit; Dispose closes it.
        ''' </summary>
        Friend ReadOnly Connection As SqlConnection
        Friend ReadOnly Transaction As SqlTransaction

        ''' <summary>
        ''' Connects with the program-wide connection string and starts the transaction; the unit
        ''' becomes current only after both succeed, so a failed open leaves any earlier current
        ''' unit in place.
        ''' </summary>
        Public Sub New()
            Connection = New SqlConnection(ApplicationVariables.gStringConnection)
            Connection.Open()
            Transaction = Connection.BeginTransaction()
            m_Current = Me
        End Sub

        ''' <summary>
        ''' The unit opened last on the calling thread, or Nothing when none has been opened there
        ''' or once that unit has been disposed.
        ''' </summary>
        Friend Shared ReadOnly Property Current() As DeklaritTransaction
            Get
                Return m_Current
            End Get
        End Property

        ''' <summary>
        ''' Commit leaves this unit current, so Dispose is still needed to release the connection
        ''' and clear Current.
        ''' </summary>
        Public Sub Commit()
            Transaction.Commit()
        End Sub

        ''' <summary>
        ''' The identity check keeps the disposal of an older unit from clearing a newer one opened
        ''' after it on the same thread. Disposing an uncommitted SqlTransaction rolls it back, so
        ''' disposing without Commit discards the work; the transaction goes before the connection
        ''' it runs on.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            If m_Current Is Me Then m_Current = Nothing
            Transaction.Dispose()
            Connection.Dispose()
        End Sub
    End Class

    Public Class xErrorLoggingDataSet
        Inherits DataSet
        ''' <summary>
        ''' The set's only table, added to Tables by the constructor; its column order is the order
        ''' the adapter reads by position.
        ''' </summary>
        Public ReadOnly xErrorLogging As New xErrorLoggingDataTable

        Public Sub New()
            Tables.Add(xErrorLogging)
        End Sub

        Public Class xErrorLoggingDataTable
            Inherits DataTable

            Public Sub New()
                MyBase.New("xErrorLogging")
                Columns.Add("ErrorLoggingDescription", GetType(String))
                Columns.Add("ErrorLoggingDate", GetType(Date))
                Columns.Add("UserID", GetType(Long))
            End Sub

            Public Function AddxErrorLoggingRow(ByVal ErrorLoggingDescription As String, ByVal ErrorLoggingDate As Date, ByVal UserID As Long) As DataRow
                ' Values go in column order; the new row stays in the Added state until the
                ' adapter's Update accepts it.
                Return Rows.Add(ErrorLoggingDescription, ErrorLoggingDate, UserID)
            End Function
        End Class
    End Class

    Public Class xErrorLoggingDataAdapter
        ''' <summary>Inserts the rows added to the data set.</summary>
        Public Function Update(ByVal ds As xErrorLoggingDataSet) As Integer
            Dim intCount As Integer = 0
            ' Only rows still in the Added state are written, so modified or deleted rows are
            ' skipped. Each row's three values fill @p0 to @p2 by position, and the count adds up
            ' what DbExecute returns for each insert.
            For Each row As DataRow In ds.xErrorLogging.Select("", "", DataViewRowState.Added)
                intCount += clsDatabaseFunctions.DbExecute("INSERT INTO [xErrorLogging] ([ErrorLoggingDescription], [ErrorLoggingDate], [UserID]) VALUES (@p0, @p1, @p2)", row(0), row(1), row(2))
            Next
            ' Marks every row Unchanged, so a second Update on the same set inserts nothing again;
            ' if an insert throws, this line is not reached and the rows stay Added.
            ds.AcceptChanges()
            Return intCount
        End Function
    End Class

    Public Class xUsersDataSet
        Inherits DataSet

        Public Class xUsersDataTable
            Inherits TypedTableBase(Of xUsersRow)

            Public Sub New()
                TableName = "xUsers"
                Columns.Add("UserID", GetType(Long))
                Columns.Add("UserName", GetType(String))
                Columns.Add("UserPassword", GetType(String))
                Columns.Add("UserFirstName", GetType(String))
                Columns.Add("UserLastName", GetType(String))
                Columns.Add("UserEmail", GetType(String))
                Columns.Add("UserIsActive", GetType(Boolean))
                Columns.Add("PrivilegeID", GetType(Long))
            End Sub

            ''' <summary>
            ''' This override and the next make the table build xUsersRow rows, so any row it holds
            ''' can be cast to xUsersRow, which xUsers' constructor requires.
            ''' </summary>
            Protected Overrides Function GetRowType() As Type
                Return GetType(xUsersRow)
            End Function

            Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
                Return New xUsersRow(builder)
            End Function
        End Class

        Public Class xUsersRow
            Inherits DataRow

            Friend Sub New(ByVal rb As DataRowBuilder)
                MyBase.New(rb)
            End Sub

            Public ReadOnly Property UserID() As Long
                Get
                    ' CLng throws InvalidCastException on DBNull, while the string properties
                    ' below give "" for DBNull.
                    Return CLng(Me("UserID"))
                End Get
            End Property
            Public ReadOnly Property UserName() As String
                Get
                    Return Me("UserName").ToString
                End Get
            End Property
            Public ReadOnly Property UserPassword() As String
                Get
                    Return Me("UserPassword").ToString
                End Get
            End Property
            Public ReadOnly Property UserIsActive() As Boolean
                Get
                    Return CBool(Me("UserIsActive"))
                End Get
            End Property
            Public ReadOnly Property PrivilegeID() As Long
                Get
                    Return CLng(Me("PrivilegeID"))
                End Get
            End Property
        End Class
    End Class

    Public Class xUsersDataAdapter
        Public Function Fill(ByVal table As xUsersDataSet.xUsersDataTable) As Integer
            ' The merge copies the selected rows into the table and ignores any column the table
            ' lacks. The table sets no primary key, so each Fill appends instead of replacing,
            ' which is why xUsersCollection.Fill clears first.
            table.Merge(clsDatabaseFunctions.DbDataset("SELECT [UserID], [UserName], [UserPassword], [UserFirstName], [UserLastName], [UserEmail], [UserIsActive], [PrivilegeID] FROM [xUsers]").Tables(0), False, MissingSchemaAction.Ignore)
            ' Counts every row in the table after the merge, not only the rows just read.
            Return table.Rows.Count
        End Function
    End Class

    Public Class xCompaniesDataSet
        Inherits DataSet
    End Class

    Public Class xCompaniesDataAdapter
        Public Function Fill(ByVal ds As xCompaniesDataSet) As Integer
            ' Ordered by name for the lists. The count reads the first table of ds, which is the
            ' merged result when ds started with no tables.
            ds.Merge(clsDatabaseFunctions.DbDataset("SELECT * FROM [xCompanies] ORDER BY [CompanyName]"))
            Return ds.Tables(0).Rows.Count
        End Function
    End Class

    Public Class xAttachmentTypeDataSet
        Inherits DataSet
    End Class

    Public Class xAttachmentTypeDataAdapter
        Public Function Fill(ByVal ds As xAttachmentTypeDataSet, ByVal AttachmentTypeID As Long) As Integer
            ' The count is the number of rows with that ID, 0 if there are none, read from the
            ' first table as the companies adapter does.
            ds.Merge(clsDatabaseFunctions.DbDataset("SELECT [AttachmentTypeID], [AttachmentTypeDescription], [AttachmentTypeIsActive] FROM [xAttachmentType] WHERE [AttachmentTypeID] = @p0", AttachmentTypeID))
            Return ds.Tables(0).Rows.Count
        End Function
    End Class

    Public Class xAddressTypesDataSet
        Inherits DataSet
    End Class

    Public Class xAddressTypesDataAdapter
        Public Function Fill(ByVal ds As xAddressTypesDataSet, ByVal AddressTypeID As Long) As Integer
            ds.Merge(clsDatabaseFunctions.DbDataset("SELECT [AddressTypeID], [AddressTypeDescription], [AddressTypeIsActive] FROM [xAddressTypes] WHERE [AddressTypeID] = @p0", AddressTypeID))
            Return ds.Tables(0).Rows.Count
        End Function
    End Class

End Namespace
