''' <summary>
''' The address types (one a company or contact has is not deleted), added and renamed through frmAddressTypeEdit.
''' </summary>
Public Class frmAddressTypeView
    Inherits frmLookupView

    Public Sub New()
        MyBase.New("AddressType", "Address Type")
    End Sub

    Public Sub New(ByRef frm As Form)
        MyBase.New("AddressType", "Address Type", frm)
    End Sub

    ''' <summary>The first commit's edit dialog adds (ID 0) or renames the row.</summary>
    Protected Overrides Sub EditRow(ByVal lngID As Long)
        lblErrorInfo.Text = ""
        gAddressTypeID = lngID
        Using frm As New frmAddressTypeEdit
            frm.ShowDialog()
        End Using
        gAddressTypeID = 0
        LoadList()
    End Sub
End Class
