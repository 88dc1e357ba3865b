' Stand-in for the Crystal Reports engine and WinForms viewer (CrystalDecisions.*): a plain
' renderer written from the program's callers. It does not read real report files.
'
' Layout file: plain text, "Name: value" header lines, then a line "SQL:" and the query on the
' lines after it. Blank lines and lines starting with # before "SQL:" are ignored.
'     Title: Call Performance
'     Parameters: StartDate, EndDate, CompanyID
'     SQL:
'     SELECT ... WHERE c.CallDate BETWEEN @StartDate AND @EndDate ...
' Each name in Parameters is a parameter of the query, written @Name in the SQL.
'
' Use (ReportDocument):
'     Load(path)                              reads the layout
'     ParameterNames                          the names its Parameters line declares
'     SetParameterValue(name, value)          a value for a declared parameter (else throws)
'     SetDatabaseLogon(user, password, server, database)   the connection, built with
'                                             SqlConnectionStringBuilder (no user: integrated
'                                             security); or set ConnectionString directly
'     Title                                   the layout's title (can be set)
'     GetData()                               runs the SQL through SqlClient with the parameter
'                                             values and returns the rows as a DataTable; a
'                                             declared parameter without a value throws
' A ReportClass (a typed report such as rptCallPerformance) loads Reports\<ResourceName> beside
' the program when it has not been loaded otherwise.
' CrystalReportViewer.ReportSource takes a ReportDocument: the viewer runs GetData and shows the
' title and the rows in a DataGridView (an error shows as red text instead).

Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.IO

Namespace CrystalDecisions.Shared
    Public Class RequestContext
    End Class

    Public Class ExportOptions
    End Class
End Namespace

Namespace CrystalDecisions.ReportSource
    Public Interface ICachedReport
        Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String
        Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Property IsCacheable As Boolean
        Property ShareDBLogonInfo As Boolean
        Property CacheTimeOut As TimeSpan
    End Interface

    Public NotInheritable Class CachedReportConstants
        ''' <summary>How long a cached report is kept (this stand-in caches nothing).</summary>
        Public Shared ReadOnly DEFAULT_TIMEOUT As TimeSpan = TimeSpan.FromMinutes(10)
    End Class
End Namespace

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class Section
        Friend Sub New(ByVal name As String)
            Me.Name = name
        End Sub
        Public ReadOnly Property Name As String
    End Class

    ''' <summary>The five sections of a layout: report header, page header, details, report footer, page footer.</summary>
    Public Class ReportDefinition
        Public ReadOnly Property Sections As New List(Of Section) From {New Section("ReportHeader"),
            New Section("PageHeader"), New Section("Details"), New Section("ReportFooter"), New Section("PageFooter")}
    End Class

    Public Class ReportDocument
        Inherits Component

        Private ReadOnly _values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Protected Loaded As Boolean

        Public Property Title As String = ""
        Public Property ConnectionString As String = ""
        Private _sql As String = ""
        Public ReadOnly Property ParameterNames As New List(Of String)
        Public ReadOnly Property ReportDefinition As New ReportDefinition

        Public Sub Load(ByVal path As String)
            Dim lines As String() = File.ReadAllLines(path)
            Dim sqlStart As Integer = -1
            Title = ""
            ParameterNames.Clear()
            _values.Clear()
            For i As Integer = 0 To lines.Length - 1
                Dim line As String = lines(i).Trim()
                If line = "" OrElse line.StartsWith("#") Then Continue For
                Dim colon As Integer = line.IndexOf(":"c)
                If colon < 0 Then Throw New FormatException(path & ": line " & (i + 1) & " is not 'Name: value'")
                Dim name As String = line.Substring(0, colon).Trim()
                Dim value As String = line.Substring(colon + 1).Trim()
                If name.Equals("SQL", StringComparison.OrdinalIgnoreCase) Then
                    sqlStart = i + 1
                    Exit For
                ElseIf name.Equals("Title", StringComparison.OrdinalIgnoreCase) Then
                    Title = value
                ElseIf name.Equals("Parameters", StringComparison.OrdinalIgnoreCase) Then
                    For Each p As String In value.Split(","c)
                        If p.Trim() <> "" Then ParameterNames.Add(p.Trim().TrimStart("@"c))
                    Next
                End If
            Next
            If sqlStart < 0 Then Throw New FormatException(path & ": no 'SQL:' line")
            _sql = String.Join(Environment.NewLine, lines, sqlStart, lines.Length - sqlStart).Trim()
            Loaded = True
        End Sub

        Public Sub SetParameterValue(ByVal name As String, ByVal value As Object)
            EnsureLoaded()
            name = name.TrimStart("@"c)
            If Not ParameterNames.Contains(name, StringComparer.OrdinalIgnoreCase) Then
                Throw New ArgumentException("The report has no parameter " & name, "name")
            End If
            _values(name) = value
        End Sub

        Public Sub SetDatabaseLogon(ByVal user As String, ByVal password As String, ByVal server As String, ByVal database As String)
            Dim b As New SqlConnectionStringBuilder With {.DataSource = server, .InitialCatalog = database}
            If String.IsNullOrEmpty(user) Then
                b.IntegratedSecurity = True
            Else
                b.UserID = user
                b.Password = password
            End If
            ConnectionString = b.ConnectionString
        End Sub

        ''' <summary>Runs the layout's SQL with the parameter values; returns the rows.</summary>
        Public Function GetData() As DataTable
            EnsureLoaded()
            Dim table As New DataTable(Title)
            Using cn As New SqlConnection(ConnectionString), cmd As New SqlCommand(_sql, cn)
                For Each name As String In ParameterNames
                    If Not _values.ContainsKey(name) Then Throw New InvalidOperationException("No value for report parameter " & name)
                    cmd.Parameters.AddWithValue("@" & name, If(_values(name), DBNull.Value))
                Next
                Using da As New SqlDataAdapter(cmd)
                    da.Fill(table)
                End Using
            End Using
            Return table
        End Function

        Protected Overridable Sub EnsureLoaded()
            If Not Loaded Then Throw New InvalidOperationException("No report layout loaded")
        End Sub
    End Class

    ''' <summary>A typed report: loads Reports\ResourceName beside the program on first use.</summary>
    Public Class ReportClass
        Inherits ReportDocument

        Public Overridable Property ResourceName As String = ""
        Public Overridable Property NewGenerator As Boolean
        Public Overridable Property FullResourceName As String = ""

        Protected Overrides Sub EnsureLoaded()
            If Not Loaded Then Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Reports", ResourceName))
        End Sub
    End Class

End Namespace

Namespace CrystalDecisions.Windows.Forms

    ''' <summary>Shows a report's title and its rows.</summary>
    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly _title As New Label With {.Dock = DockStyle.Top, .Height = 32, .Name = "Title",
            .Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold), .TextAlign = ContentAlignment.MiddleLeft}
        Private ReadOnly _grid As New DataGridView With {.Dock = DockStyle.Fill, .Name = "Rows", .ReadOnly = True,
            .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .RowHeadersVisible = False,
            .BackgroundColor = SystemColors.Window}
        Private ReadOnly _error As New Label With {.Dock = DockStyle.Fill, .Name = "Error", .ForeColor = Color.Red, .Visible = False}
        Private _source As Object

        Public Sub New()
            Controls.Add(_grid)
            Controls.Add(_error)
            Controls.Add(_title)
        End Sub

        Public Property ReportSource As Object
            Get
                Return _source
            End Get
            Set(ByVal value As Object)
                _source = value
                ShowReport()
            End Set
        End Property

        Private Sub ShowReport()
            Dim doc As CrystalDecisions.CrystalReports.Engine.ReportDocument = TryCast(_source, CrystalDecisions.CrystalReports.Engine.ReportDocument)
            _grid.DataSource = Nothing
            _error.Text = ""
            Try
                If doc IsNot Nothing Then _grid.DataSource = doc.GetData()
            Catch ex As Exception
                _error.Text = ex.Message
            End Try
            _title.Text = If(doc Is Nothing, "", doc.Title)
            _error.Visible = _error.Text <> ""
            _grid.Visible = Not _error.Visible
        End Sub
    End Class

End Namespace
