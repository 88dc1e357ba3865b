' Stands in for Microsoft SQL Server (and its SQL Browser service) for this program's tests and runs:
' a small TDS server on 127.0.0.1 that hands the SQL on to SQLite, one SQLite file per database.
' Usage: mono SqlServer.exe --data <folder> [--port 1433]
Module Program
    Public DataFolder As String = "data"
    Public Port As Integer = 1433

    Sub Main(args As String())
        For i = 0 To args.Length - 2
            If args(i) = "--data" Then DataFolder = args(i + 1)
            If args(i) = "--port" Then Port = CInt(args(i + 1))
        Next
        DataFolder = Path.GetFullPath(DataFolder)
        Directory.CreateDirectory(DataFolder)
        If DatabasePath("master") Is Nothing Then SqliteConnection.CreateFile(Path.Combine(DataFolder, "master.db"))
        Dim browser As New Threading.Thread(AddressOf Browse) With {.IsBackground = True}
        browser.Start()
        Dim listener As New TcpListener(IPAddress.Loopback, Port)
        listener.Start()
        Console.WriteLine("SqlServer listening on 127.0.0.1:" & Port & ", data in " & DataFolder)
        Do
            Dim session As New TdsSession(listener.AcceptTcpClient())
            Dim t As New Threading.Thread(AddressOf session.Run) With {.IsBackground = True}
            t.Start()
        Loop
    End Sub

    ' The file of a database, found case-insensitively; Nothing when there is none.
    Function DatabasePath(name As String) As String
        For Each f In Directory.GetFiles(DataFolder, "*.db")
            If String.Equals(Path.GetFileNameWithoutExtension(f), name, StringComparison.OrdinalIgnoreCase) Then Return f
        Next
        Return Nothing
    End Function

    ' SQL Browser (SSRP): answers CLNT_UCAST_INST (0x04 + instance name) with this server's TCP port.
    Sub Browse()
        Dim udp As UdpClient
        Try
            udp = New UdpClient(New IPEndPoint(IPAddress.Loopback, 1434))
        Catch ex As SocketException
            Console.WriteLine("SQL Browser not started (UDP 1434): " & ex.Message)
            Return
        End Try
        Do
            Dim from As IPEndPoint = Nothing
            Dim req = udp.Receive(from)
            If req.Length = 0 OrElse req(0) < 2 OrElse req(0) > 4 Then Continue Do
            Dim instance = If(req(0) = 4, Encoding.ASCII.GetString(req, 1, req.Length - 1).TrimEnd(ChrW(0)), "SQLEXPRESS")
            Dim text = "ServerName;" & Environment.MachineName.ToUpper() & ";InstanceName;" & instance.ToUpper() &
                ";IsClustered;No;Version;10.0.0.0;tcp;" & Port & ";;"
            Dim body = Encoding.ASCII.GetBytes(text)
            Dim resp(body.Length + 2) As Byte
            resp(0) = 5
            BitConverter.GetBytes(CUShort(body.Length)).CopyTo(resp, 1)
            body.CopyTo(resp, 3)
            udp.Send(resp, resp.Length, from)
        Loop
    End Sub
End Module
