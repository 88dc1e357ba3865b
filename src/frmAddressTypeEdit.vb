' Edits or creates an address type, driven by the shared gAddressTypeID: a value above zero loads
' and updates that record, otherwise a new one is inserted. Both save and exit reset the ID to
' zero before closing.
Imports PhoneMonitoringBF

Public Class frmAddressTypeEdit

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        gAddressTypeID = 0
        Me.Close()
    End Sub

    ''' <summary>
    ''' True when the lookup for strData returns at least one row; any exception counts as no match.
    ''' </summary>
    Private Function ValidateData(ByVal strData As String) As Boolean

        Try

            Dim dsAddressTypeData As DataSet = clsDatabaseFunctions.AddressTypeGetDataset(strData, True)

            If dsAddressTypeData.Tables(0).Rows.Count < 1 Then
                Return False
            Else : Return True

            End If

        Catch ex As Exception
            Return False
        End Try

    End Function

    Private Sub btnSaveExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveExit.Click

        ' An empty name blocks saving: the box turns red, the error label shows and the form stays
        ' open.
        If String.IsNullOrEmpty(txtAddressType.Text) Then

            If String.IsNullOrEmpty(txtAddressType.Text) Then
                txtAddressType.Appearance.BackColor = Color.Red
                lblErrorInfo.Visible = True
            Else
                txtAddressType.Appearance.BackColor = Color.White
                lblErrorInfo.Visible = False
            End If

        Else
            ' A positive ID updates the loaded record; zero or below inserts.
            If gAddressTypeID > 0 Then
                clsDatabaseFunctions.AddressTypeUpdate(gAddressTypeID, txtAddressType.Text)
            Else : clsDatabaseFunctions.AddressTypeInsert(txtAddressType.Text, True)

            End If
            gAddressTypeID = 0
            Me.Close()
        End If

    End Sub

    Private Sub frmAddressTypeEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If gAddressTypeID > 0 Then
            Dim objAddressTypeData As New xAddressTypesDataSet
            Dim da As New xAddressTypesDataAdapter

            da.Fill(objAddressTypeData, gAddressTypeID)
            ' Shows the second column of the first row returned for the ID.
            txtAddressType.Text = objAddressTypeData.Tables(0).Rows(0).Item(1)

        End If

    End Sub

End Class
