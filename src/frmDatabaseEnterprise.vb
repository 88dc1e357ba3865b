Imports System.Data.SqlClient

''' <summary>
''' Creates the database on an enterprise server: the creation script with the chosen data and log
''' folders, then the table scripts on the new database; saves the connection string (Yes).
''' </summary>
Public Class frmDatabaseEnterprise

    Public Sub New()
        InitializeComponent()
        ' The creation script names the database, so the name is shown and not edited.
        txtDatabase.Text = gStrDatabaseName
        txtDataPath.Text = gStrDBFilePath
        txtLogPath.Text = gStrDBLogPath
    End Sub

    Private Sub ShowError(ByVal strText As String)
        lblErrorInfo.Text = strText
        lblErrorInfo.Visible = True
    End Sub

    Private Sub btnCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreate.Click
        Dim strMessage As String = ""
        Dim csb As New SqlConnectionStringBuilder

        txtServer.Appearance.BackColor = If(txtServer.Text.Trim.Length = 0, Color.Red, Color.White)
        If txtServer.Text.Trim.Length = 0 Then
            ShowError("Please enter the server name.")
            Exit Sub
        End If

        gStrDBFilePath = txtDataPath.Text.Trim
        gStrDBLogPath = txtLogPath.Text.Trim
        If Not CreateDatabaseForEnterprise(strMessage, txtServer.Text.Trim, txtDatabase.Text, txtUser.Text.Trim, txtPassword.Text) Then
            ShowError("Failed to create database! " & strMessage)
            Exit Sub
        End If

        csb.DataSource = txtServer.Text.Trim
        csb.InitialCatalog = txtDatabase.Text
        csb.PersistSecurityInfo = True
        csb.UserID = txtUser.Text.Trim
        csb.Password = txtPassword.Text
        Try
            ' As in RunCreateScriptsForSingleEnterprise, no failed look from before the creation is reused.
            SqlConnection.ClearAllPools()
            Dim arrFiles As String() = IO.Directory.GetFiles(Application.StartupPath & "\SQL Scripts")
            Array.Sort(arrFiles)
            For Each strFile As String In arrFiles
                If Not IO.Path.GetFileName(strFile).Contains("1") Then
                    For Each strBatch As String In SplitBatches(GetFileContents(strFile))
                        SQLHelper.ExecuteNonQuery(csb.ConnectionString, CommandType.Text, strBatch)
                    Next
                End If
            Next
        Catch ex As Exception
            ShowError("Failed to create tables! " & ex.Message)
            Exit Sub
        End Try

        gStringConnection = csb.ConnectionString
        clsAppconfigSettings.WriteSetting("ConnectionString", gStringConnection)
        Me.DialogResult = Windows.Forms.DialogResult.Yes
    End Sub

End Class
