' Stand-in for the data access application block's SQLHelper class, written from the program's
' callers (mdlStartUpCheckFirstTimeRun): ExecuteNonQuery hands the command on to
' System.Data.SqlClient.

Imports System.Data.SqlClient

Public NotInheritable Class SQLHelper

    ''' <summary>Runs the command on a new connection; returns the rows affected.</summary>
    Public Shared Function ExecuteNonQuery(ByVal connectionString As String, ByVal commandType As CommandType, ByVal commandText As String) As Integer
        Using cn As New SqlConnection(connectionString), cmd As New SqlCommand(commandText, cn) With {.CommandType = commandType}
            cn.Open()
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

End Class
