' Lets the user pick a file and an attachment type, then copies the file into a per-contact folder
' and saves an attachment record for it. On load the type list is filled first, and then the
' fields are filled from the record that gAttachmentID names, if there is one. Saving checks the
' required fields, calls MoveFileToProgramFolder to get the stored path, and inserts or updates
' depending on gAttachmentID. The globals gAttachmentID, gContactID and gAttachmentForiegnID are
' shared with the rest of the program, so they must be set before this form opens.
Imports System.Windows.Forms
Imports EnterpriseLibrary.Common.Utility
Imports Microsoft.Practices.ObjectBuilder
Imports System.IO

Public Class frmAttachmentEdit

#Region "Private Methods"

    Private Sub PopulateAttachmentType()
        Try
            Dim dsTemp As DataSet
            ' The dataset is bound as the type list, with the ID as the stored value and the
            ' description as the visible text.
            dsTemp = clsDatabaseFunctions.AttachmentTypeGetDataset("", True)
            cmdType.DataSource = dsTemp
            cmdType.ValueMember = "AttachmentTypeID"
            cmdType.DisplayMember = "AttachmentTypeDescription"
            cmdType.DataBind()
        Catch Ex As Exception
            MessageBox.Show("" & Ex.Message)

        End Try
    End Sub

    Private Sub cmdType_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles cmdType.InitializeLayout
        ' Column 0 holds the type ID and is hidden, so only the description column is shown,
        ' captioned "Type".
        cmdType.DisplayLayout.Bands(0).Columns(0).Hidden = True
        cmdType.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Type"
        cmdType.DisplayLayout.Bands(0).Columns(1).Width = 200
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub PopulateForm(ByVal intAttachmentID As Integer)
        Try


            'if 0 then exit (0 is the default when adding attachment)
            If intAttachmentID = 0 Then
                Exit Sub
            End If

            'get dataset and populate
            Dim ds As DataSet
            ds = clsDatabaseFunctions.AttachmentGetDataset(intAttachmentID)
            ' An ID with no matching row leaves the fields empty, just as when adding a new
            ' attachment.
            If ds.Tables(0).Rows.Count > 0 Then
                txtFileName.Text = ds.Tables(0).Rows(0).Item("AttachmentFileName")
                cmdType.Value = ds.Tables(0).Rows(0).Item("AttachmentTypeID")
            End If
        Catch Ex As Exception
            MessageBox.Show("" & Ex.Message)
        End Try
    End Sub

    Private Function MoveFileToProgramFolder() As String
        Dim strPath As String
        Try


            ' The name is split on both kinds of slash and the last piece is kept, so
            ' "C:\docs\a.pdf" gives "a.pdf".
            Dim strArray As String() = txtFileName.Text.Split("\"c, "/"c)

            Dim ds As DataSet = clsDatabaseFunctions.DefaultGetDataset(gstrSavePath)
            ' The base folder is read from the third column of the first row of the defaults
            ' dataset, and it is created if it is missing.
            Dim strBasePath As String = ds.Tables(0).Rows(0).Item(2)
            If (Not Directory.Exists(strBasePath)) Then
                System.IO.Directory.CreateDirectory(strBasePath)
            End If
            If gContactID > 0 Then
                ' Each contact gets its own subfolder, so with base "D:\Att" and contact 42 the
                ' target becomes "D:\Att\42\a.pdf".
                strBasePath = strBasePath & "\" & gContactID
                If (Not Directory.Exists(strBasePath)) Then
                    Directory.CreateDirectory(strBasePath)
                End If
                strPath = strBasePath & "\" & strArray(strArray.Length - 1)
            End If
        Catch Ex As Exception
            ' Failures here are only logged, and strPath may stay unset, which the next block
            ' turns into an empty result.
            clsGeneralMethods.WriteToLogFile("SplitFileInMoveFile", Ex.Message)

        End Try

        Try
            ' If no path was built above, this throws as well, so every failure ends with an
            ' empty return value. A file already in the contact's folder is not copied onto itself.
            If String.Compare(Path.GetFullPath(txtFileName.Text), Path.GetFullPath(strPath), True) <> 0 Then File.Copy(txtFileName.Text, strPath, True)
        Catch Ex As Exception
            strPath = ""
            clsGeneralMethods.WriteToLogFile("MoveFile", Ex.Message)
        End Try

        Return strPath
    End Function

    Private Sub btnSaveExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveExit.Click
        Dim strPath As String

        Try
            'set colors before saving record
            If String.IsNullOrEmpty(txtFileName.Text) Then
                txtFileName.Appearance.BackColor = Color.Red
                lblErrorInfo.Visible = True
            Else
                txtFileName.Appearance.BackColor = Color.White
                lblErrorInfo.Visible = False
            End If
            If String.IsNullOrEmpty(cmdType.Text) Then
                cmdType.Appearance.BackColor = Color.Red
                lblErrorInfo.Visible = True
            Else
                cmdType.Appearance.BackColor = Color.White
            End If

            'if missing reuired data display message and exit on save
            If lblErrorInfo.Visible = True Then
                Exit Sub
            End If

            'resert to hide info
            lblErrorInfo.Visible = False

            'copy the file, then update the attachment if it exists else insert
            strPath = MoveFileToProgramFolder()


            ' An empty path means the copy failed, so no record is written and the form stays
            ' open.
            If strPath.Length > 0 Then
                ' An ID of zero means a new attachment, and any other ID updates that record. Both
                ' branches link the record to the current contact.
                If gAttachmentID = 0 Then
                    gAttachmentForiegnID = gContactID
                    clsDatabaseFunctions.AttachmentInsert(strPath, cmdType.Value, gAttachmentForiegnID)
                Else 'update
                    gAttachmentForiegnID = gContactID
                    clsDatabaseFunctions.AttachmentUpdate(gAttachmentID, strPath, cmdType.Value, gAttachmentForiegnID)
                End If

                Me.Close()
            Else
                MsgBox("An error has occurred! Please see log file!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Insert/Update Attachment")
            End If


        Catch Ex As Exception
            MessageBox.Show("" & Ex.Message)
            clsGeneralMethods.WriteToLogFile("SaveAttchment", Ex.Message)
        End Try
    End Sub

#End Region

#Region "Form Events"

    Private Sub frmAttachmentEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            'populate attachment types
            PopulateAttachmentType()

            'populate form
            PopulateForm(gAttachmentID)

        Catch Ex As Exception
            MessageBox.Show("" & Ex.Message)
        End Try
    End Sub

#End Region

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim objBrowse As New OpenFileDialog

        objBrowse.Title = "Add Attachment"
        objBrowse.InitialDirectory = "c:\"
        objBrowse.Filter = "All files (*.*)|*.*|All files (*.*)|*.*"
        ' FilterIndex counts from 1, so this selects the second filter entry.
        objBrowse.FilterIndex = 2
        objBrowse.RestoreDirectory = True
        If objBrowse.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtFileName.Text = objBrowse.FileName
        End If

    End Sub

    Private Sub btnAttachmentType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttachmentType.Click
        Dim frmAttachment As Form
        frmAttachment = New frmAttachmentTypeEdit
        frmAttachment.ShowDialog()
        frmAttachment.Dispose()
        ' The list is reloaded after the type editor closes, so types added or changed there are
        ' shown at once.
        PopulateAttachmentType()
    End Sub


End Class
