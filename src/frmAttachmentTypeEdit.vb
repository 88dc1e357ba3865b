Option Explicit On

Imports PhoneMonitoringBF

''' <summary>
''' Adds or renames one attachment type. The global gAttachmentTypeID picks the record, with 0
''' meaning a new one, so it must be set before the form is shown.
''' </summary>
Public Class frmAttachmentTypeEdit

#Region " Button Click Events "

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        '----------------------------------------------------------------------------------------------------------
        ' Handles clicking the Close button
        '----------------------------------------------------------------------------------------------------------
        Me.Close()
    End Sub

#End Region

#Region " Form Control Code "

    Private Sub PopulateForm(ByVal intID As Integer)
        '-------------------------------------------------------------------------------------------------
        ' Populates the details of the AttachmentTyep
        '-------------------------------------------------------------------------------------------------
        If intID = 0 Then
            'adding new record
        Else 'not 0 then this is an existing AttachmentType
            Dim datDataSet As New xAttachmentTypeDataSet
            Dim datDataAdapter As New xAttachmentTypeDataAdapter

            datDataAdapter.Fill(datDataSet, intID)
            ' Column 1 of the first row holds the name; Rows(0) raises an exception if the ID
            ' matches no row.
            txtName.Text = datDataSet.Tables(0).Rows(0).Item(1)
        End If
    End Sub

    Private Sub btnSaveExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveExit.Click
        '----------------------------------------------------------------------------------------------
        'Code to check that the form has info before insert or apply updates and close form.
        '----------------------------------------------------------------------------------------------
        Dim blnMissingInfo As Boolean

        blnMissingInfo = False

        'check for any missing items in text boxes
        If String.IsNullOrEmpty(txtName.Text) Then
            blnMissingInfo = True
            txtName.Appearance.BackColor = Color.Red
        Else
            ' Clears the red left by an earlier failed attempt.
            txtName.Appearance.BackColor = Color.White
        End If
        'if missing info, display message
        If blnMissingInfo = True Then
            lblErrorInfo.Visible = True
        Else
            lblErrorInfo.Visible = False
            ' Same global that Load read, so insert versus update matches what was shown.
            If gAttachmentTypeID = 0 Then
                'this is a new record, insert values
                clsDatabaseFunctions.AttachmentTypeInsert(txtName.Text)
            Else
                'this is not a new record, update details
                clsDatabaseFunctions.AttachmentTypeUpdate(gAttachmentTypeID, txtName.Text)
            End If
            ' Reached only after saving; with missing info the form stays open.
            Me.Close()
        End If

    End Sub

    Private Sub frmAttachmentTypeEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '-------------------------------------------------------------------------------------------------
        ' Load the attachment type details
        '-------------------------------------------------------------------------------------------------
        PopulateForm(gAttachmentTypeID)
    End Sub

#End Region

End Class
