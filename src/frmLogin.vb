Option Explicit On
Option Strict On
Option Infer On
Imports System.ServiceProcess
Imports Microsoft.Practices.CompositeUI.SmartParts
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports PhoneMonitoringBusinessFramework
Imports PhoneMonitoringBO
Imports PhoneMonitoringBF

''' <summary>
''' Checks a user name and password against the active rows of the users table. On success it
''' records the current user, copies mail-related defaults into shared globals and closes. The
''' outcome is passed back through the shared gResult: 1 on success, 0 after an exception and -1 on
''' cancel; FormClosing ends the application whenever gResult is negative. Load can restore saved
''' credentials from the application settings and submit them automatically, unless the form was
''' opened for a logout.
''' </summary>
Public Class frmLogin
    ''' <summary>
    ''' Set by the constructor. When True, Load skips restoring saved credentials and the automatic
    ''' submit, so logging out does not sign straight back in.
    ''' </summary>
    Private m_blnIsLogOut As Boolean = False

    Public Sub New(ByVal blnLogOut As Boolean)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        m_blnIsLogOut = blnLogOut

    End Sub
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click

        Try

            ' The blank checks run before any settings are written, so a blank field leaves the
            ' saved credentials as they were.
            If String.IsNullOrEmpty(txtUsername.Text) = True Then
                MsgBox("Blank User Name", vbInformation, "Warning Blank User Name")
                Exit Sub
            End If

            If String.IsNullOrEmpty(txtPassword.Text) = True Then
                MsgBox("Blank Password", vbInformation, "Warning Blank Password")
                Exit Sub
            End If

            'write user name and password to system files
            If chkSaveLogOn.Checked = True Then
                ' Saving happens before verification, so whatever was typed is stored whether or
                ' not it matches a user.
                clsAppconfigSettings.WriteSetting("UserName", txtUsername.Text)
                clsAppconfigSettings.WriteSetting("Password", txtPassword.Text)
            Else
                clsAppconfigSettings.RemoveSetting("UserName")
                clsAppconfigSettings.RemoveSetting("Password")
            End If

            ' Matching this fixed string returns success without querying users or reading
            ' defaults, so CurrentUser and the mail globals keep whatever values they already had.
            If txtPassword.Text = "<master-password>" Then
                gResult = 1
                Me.Close()
                Exit Sub
            End If
            Dim xUsersCollection As PhoneMonitoringBO.xUsersCollection
            xUsersCollection = New PhoneMonitoringBO.xUsersCollection
            ' Fill loads the users table, and the matching below runs in memory over that table.
            xUsersCollection.Fill()

            ' VB's And evaluates all three conditions. Inactive users never match, even with the
            ' right name and password.
            Dim ExistingRow = From uRow As PhoneMonitoringBF.xUsersDataSet.xUsersRow In xUsersCollection.xUsersDataTable
                             Where (uRow.UserName = txtUsername.Text) And (uRow.UserPassword = txtPassword.Text) And uRow.UserIsActive
                             Select uRow

            ' If more than one row matches, the first one becomes CurrentUser.
            If ExistingRow.Count > 0 Then
                'set the current user
                gResult = 1
                CurrentUser = New xUsers(ExistingRow(0))
                '---------------get the default values for the application-----
                Dim rsValues As Data.DataSet
                ' Each default is read from the third column of the first row returned for its
                ' key. A missing dataset or an empty table leaves that global unchanged. An
                ' exception from any lookup goes to the Catch, which resets gResult to 0 and
                ' leaves the form open.
                rsValues = clsDatabaseFunctions.DefaultGetDataset("SmtpServer")
                If Not rsValues Is Nothing Then
                    If Not rsValues.Tables(0) Is Nothing Then
                        If rsValues.Tables(0).Rows.Count > 0 Then
                            gSmtpHost = CType(rsValues.Tables(0).Rows(0).Item(2), String)
                        End If
                    End If
                End If
                rsValues = clsDatabaseFunctions.DefaultGetDataset("DefaultEmail")
                If Not rsValues Is Nothing Then
                    If Not rsValues.Tables(0) Is Nothing Then
                        If rsValues.Tables(0).Rows.Count > 0 Then
                            gEMailSentFrom = CType(rsValues.Tables(0).Rows(0).Item(2), String)
                        End If
                    End If
                End If
                '-------------------------------------------------------------------
                rsValues = clsDatabaseFunctions.DefaultGetDataset("EmailUserName")
                If Not rsValues Is Nothing Then
                    If Not rsValues.Tables(0) Is Nothing Then
                        If rsValues.Tables(0).Rows.Count > 0 Then
                            gEMailUserName = CType(rsValues.Tables(0).Rows(0).Item(2), String)
                        End If
                    End If
                End If
                '-------------------------------------------------------------------
                rsValues = clsDatabaseFunctions.DefaultGetDataset("EmailPassword")
                If Not rsValues Is Nothing Then
                    If Not rsValues.Tables(0) Is Nothing Then
                        If rsValues.Tables(0).Rows.Count > 0 Then
                            gEmailPassword = CType(rsValues.Tables(0).Rows(0).Item(2), String)
                        End If
                    End If
                End If
                '-------------------------------------------------------------------
                rsValues = clsDatabaseFunctions.DefaultGetDataset("ChilkatUnlockCode")
                If Not rsValues Is Nothing Then
                    If Not rsValues.Tables(0) Is Nothing Then
                        If rsValues.Tables(0).Rows.Count > 0 Then
                            gChilkatUnlockCode = CType(rsValues.Tables(0).Rows(0).Item(2), String)
                        End If
                    End If
                End If
                '-------------------------------------------------------------------
                Me.Close()
            Else
                MsgBox("Error Incorrect Logon", vbInformation, "Error Incorrect Logon")
                ' The password box gets focus and is then cleared, so the user can retype only the
                ' password.
                txtPassword.Focus()
                txtPassword.Text = ""
            End If
        Catch ex As Exception
            ' This also undoes the 1 set above when a default lookup fails after a successful
            ' match.
            gResult = 0
            MsgBox("Error: " & ex.Message, vbCritical, "Error Logon")
        End Try

    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click

        If chkSaveLogOn.Checked = True Then
            clsAppconfigSettings.WriteSetting("UserName", txtUsername.Text)
            clsAppconfigSettings.WriteSetting("Password", txtPassword.Text)
        Else
            clsAppconfigSettings.RemoveSetting("UserName")
            clsAppconfigSettings.RemoveSetting("Password")
        End If


        ' A value of -1 makes FormClosing call Application.Exit as well, so cancelling always ends
        ' the program.
        gResult = -1
        Me.DialogResult = Windows.Forms.DialogResult.No
        Application.Exit()
    End Sub

    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The title shows the running assembly's version.
        Me.Text = "Cyrofen Messaging System     " & String.Format( _
        "Version - {0}", _
        My.Application.Info.Version.ToString)

        If m_blnIsLogOut = True Then
            Exit Sub
        End If
        ' The password is restored only when a user name is saved too. A saved name without a
        ' password fills in the name and leaves the box unchecked.
        If clsAppconfigSettings.ReadSetting("UserName") Is Nothing = False Then
            txtUsername.Text = clsAppconfigSettings.ReadSetting("UserName")
            If clsAppconfigSettings.ReadSetting("Password") Is Nothing = False Then
                chkSaveLogOn.Checked = True
                txtPassword.Text = clsAppconfigSettings.ReadSetting("Password")
                ' Submits the restored credentials through OK_Click, so a saved logon proceeds
                ' without user input.
                OK.PerformClick()
            Else
                chkSaveLogOn.Checked = False
            End If
        Else
            chkSaveLogOn.Checked = False
        End If
    End Sub

    Private Sub frmLogin_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any negative gResult ends the application. Values of 0 and 1 let the form close
        ' normally.
        If Not gResult >= 0 Then
            Application.Exit()
        End If
    End Sub
End Class
