Imports System.Data.SqlClient

''' <summary>
''' Edits the server, database, user and password of the connection string. Save tests the new
''' settings first and writes them to the config only when they connect (Yes); Cancel returns No.
''' </summary>
Public Class frmDatabaseConnection

    Public Sub New(ByVal strSoftwareVersion As String)
        InitializeComponent()
        Me.Text = "Database Settings (" & strSoftwareVersion & ")"
        Try
            Dim csb As New SqlConnectionStringBuilder(gStringConnection)
            txtServer.Text = csb.DataSource
            txtDatabase.Text = csb.InitialCatalog
            txtUser.Text = csb.UserID
            txtPassword.Text = csb.Password
        Catch ex As Exception
            ' An unreadable connection string leaves the fields empty for the user to fill in.
        End Try
    End Sub

    Private Function GetConnectionString() As String
        Dim csb As New SqlConnectionStringBuilder
        csb.DataSource = txtServer.Text.Trim
        csb.InitialCatalog = txtDatabase.Text.Trim
        csb.PersistSecurityInfo = True
        csb.UserID = txtUser.Text.Trim
        csb.Password = txtPassword.Text
        Return csb.ConnectionString
    End Function

    Private Function TestConnection() As Boolean
        Dim blnOk As Boolean = txtServer.Text.Trim.Length > 0 AndAlso ConnectToDatabase(GetConnectionString())
        txtServer.Appearance.BackColor = If(txtServer.Text.Trim.Length = 0, Color.Red, Color.White)
        lblErrorInfo.ForeColor = If(blnOk, Color.Green, Color.Red)
        lblErrorInfo.Text = If(blnOk, "Connection succeeded.", "Cannot connect to this server and database.")
        lblErrorInfo.Visible = True
        Return blnOk
    End Function

    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
        TestConnection()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If TestConnection() Then
            clsAppconfigSettings.WriteSetting("ConnectionString", GetConnectionString())
            Me.DialogResult = Windows.Forms.DialogResult.Yes
        End If
    End Sub

End Class
