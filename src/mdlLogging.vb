Imports System.IO
Imports PhoneMonitoringBF
Imports System.Configuration

Module mdlLogging

    ''' <summary>
    ''' Inserts one row into xErrorLogging holding the description, the current time and gUserID,
    ''' saves it through the adapter and then commits. Any exception from these steps is caught and
    ''' discarded, so the caller never learns whether the row was stored.
    ''' </summary>
    Sub LogErr(ByVal strDescription As String)

        Dim tx As New PhoneMonitoringBF.DeklaritTransaction
        Dim ds As New PhoneMonitoringBF.xErrorLoggingDataSet
        Dim xErrorLoggingDataAdapter As New xErrorLoggingDataAdapter

        Try
            ds.xErrorLogging.AddxErrorLoggingRow(strDescription, Now, gUserID)
            xErrorLoggingDataAdapter.Update(ds)
            tx.Commit()

        Catch ex As Exception
        Finally
            ' Finally disposes the dataset and the transaction whether the save succeeded or
            ' failed.
            ds.Dispose()
            tx.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Writes only to the text log file, not to the database table that LogErr uses.
    ''' </summary>
    Sub ExceptionHandler(ByVal strDescription As String)

        WriteLogFile(strDescription)

    End Sub

    Private Sub WriteLogFile(ByVal strDescription As String)
        ' Log.txt sits beside the executable, and the True argument opens it in append mode, so
        ' the file is created on first use and kept afterwards.
        Dim strErrFilePath As String = Application.StartupPath & "\Log.txt"

        Using strWriter As New StreamWriter(strErrFilePath, True)
            ' Each entry has a timestamp line, a blank line, the description and a dashed
            ' separator line.
            strWriter.WriteLine("Logged - " & Now)
            strWriter.WriteLine("")
            strWriter.WriteLine(strDescription)
            strWriter.WriteLine("--------------------------------------------")
            strWriter.Close()
        End Using
    End Sub

End Module
