Imports System.Net

Public Class clsNetwork

    Public Shared Function GetIPAddresses(ByVal strServerName As String) As DataSet

        Dim dt As New DataTable
        Dim column As DataColumn
        Dim row As DataRow

        column = New DataColumn
        column.DataType = Type.GetType("System.String")
        column.ColumnName = "IP Address"

        dt.Columns.Add(column)

        Dim strCurrentIP As String
        strCurrentIP = System.Net.Dns.GetHostAddresses(strServerName).First(Function(a) a.AddressFamily = Sockets.AddressFamily.InterNetwork).ToString

        Dim arrIP() As String
        arrIP = Split(strCurrentIP, ".")

        Dim intHost As Integer

        If My.Computer.Network.Ping(strCurrentIP, 200) Then

            For intHost = 1 To 255

                strCurrentIP = arrIP(0) & "." & arrIP(1) & "." & arrIP(2) & "." & intHost

                If My.Computer.Network.Ping(strCurrentIP, 500) Then

                    row = dt.NewRow()
                    row("IP Address") = strCurrentIP
                    dt.Rows.Add(row)

                End If

            Next

            Dim ds As New DataSet()
            ds.Tables.Add(dt)
            Return ds

        Else

            Return Nothing

        End If

    End Function

End Class
