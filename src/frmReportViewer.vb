Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Shows the report layout named by gRptFileName, with the report globals as its parameters and
''' the logon of the program's connection.
''' </summary>
Public Class frmReportViewer

    Public Sub New()
        InitializeComponent()

        Dim doc As New ReportDocument
        Dim csb As New SqlConnectionStringBuilder(gStringConnection)
        Dim values As New Dictionary(Of String, Object) From {{"StartDate", gCallStartDate}, {"EndDate", gCallEndDate}, {"CompanyID", gSelectedCompanyID}, {"SelectAll", gSelectAll}}

        doc.Load(Application.StartupPath & "\" & gRptFileName)
        ' Each layout declares the globals it uses.
        For Each strName As String In doc.ParameterNames
            doc.SetParameterValue(strName, values(strName))
        Next
        doc.SetDatabaseLogon(csb.UserID, csb.Password, csb.DataSource, csb.InitialCatalog)
        Me.Text = doc.Title
        crvReport.ReportSource = doc
    End Sub

End Class
