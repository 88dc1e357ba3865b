<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Gives each test a database of its own on the SQL Server replacement (started before the tests,
''' as the README says), made by the program's own creation scripts, and points the program at it.
''' </summary>
Friend Module TestDatabase
    Private m_intCount As Integer

    ''' <summary>Creates an empty database with the program's tables; returns its connection string.</summary>
    Function Create() As String
        m_intCount += 1
        Dim strName As String = "T" & Process.GetCurrentProcess.Id & "_" & m_intCount & "_" & Environment.TickCount
        SQLHelper.ExecuteNonQuery("Data Source=.\SQLEXPRESS;Initial Catalog=master;User ID=sa", CommandType.Text, "CREATE DATABASE [" & strName & "]")
        ApplicationVariables.gStrDatabaseName = strName
        Dim strMessage As String = "", strConnection As String = ""
        Assert.True(RunCreateScriptsForSingleEnterprise(strMessage, strConnection), strMessage)
        ApplicationVariables.gStringConnection = strConnection
        ApplicationVariables.CurrentUser = Nothing
        Return strConnection
    End Function

    ''' <summary>A new database with the lookup rows the program seeds at start-up, logged in as the seeded administrator.</summary>
    Function CreateSeeded() As String
        Dim strConnection As String = Create()
        RunPrivate(GetType(ApplicationVariables).Assembly.GetType("mdlStartUp"), "LoadProgramDefaults")
        ApplicationVariables.CurrentUser = clsDatabaseFunctions.DbObject(Of PhoneMonitoringBO.xUsers)("SELECT * FROM [xUsers] WHERE [UserName] = @p0", "admin")
        Return strConnection
    End Function

    ''' <summary>Runs a private member of the program, as its own callers do.</summary>
    Function RunPrivate(ByVal target As Object, ByVal strName As String, ByVal ParamArray args As Object()) As Object
        Dim t As Type = If(TypeOf target Is Type, CType(target, Type), target.GetType)
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.Instance
        Try
            Return t.GetMethod(strName, flags).Invoke(If(TypeOf target Is Type, Nothing, target), args)
        Catch ex As Reflection.TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    Function Count(ByVal strSql As String, ByVal ParamArray values As Object()) As Integer
        Return CInt(clsDatabaseFunctions.DbScalar(strSql, values))
    End Function
End Module
