Imports PhoneMonitoringBO

''' <summary>The data functions of the call list, call stats and log call screens.</summary>
Partial Module clsDatabaseFunctions

    Public Sub CallSetStatus(ByVal lngCallID As Long, ByVal lngCallStatusID As Long)
        DbExecute("UPDATE [Calls] SET [CallStatusID] = @p1 WHERE [CallID] = @p0", lngCallID, lngCallStatusID)
    End Sub

    ''' <summary>(ReferTo, Status, Calls): the calls of whole days start to end per referred user and status.</summary>
    Public Function CallStatsGetDataset(ByVal dtStart As Date, ByVal dtEnd As Date) As DataSet
        Return DbDataset("SELECT u.[UserName] AS [ReferTo], s.[CallStatus] AS [Status], COUNT(*) AS [Calls] FROM [Calls] c " & _
            "INNER JOIN [xUsers] u ON u.[UserID] = c.[UserID] INNER JOIN [CallStatus] s ON s.[CallStatusID] = c.[CallStatusID] " & _
            "WHERE c.[CallDate] >= @p0 AND c.[CallDate] < @p1 GROUP BY u.[UserName], s.[CallStatus] ORDER BY u.[UserName], s.[CallStatus]", _
            dtStart.Date, dtEnd.Date.AddDays(1))
    End Function

    Public Function GetUserByID(ByVal lngUserID As Long) As xUsers
        Return DbObject(Of xUsers)("SELECT * FROM [xUsers] WHERE [UserID] = @p0", lngUserID)
    End Function
End Module
