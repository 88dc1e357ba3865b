''' <summary>
''' The attachment types (one an attachment has is not deleted), added and renamed through frmAttachmentTypeEdit.
''' </summary>
Public Class frmAttachmentTypeView
    Inherits frmLookupView

    Public Sub New()
        MyBase.New("AttachmentType", "Attachment Type")
    End Sub

    Public Sub New(ByRef frm As Form)
        MyBase.New("AttachmentType", "Attachment Type", frm)
    End Sub

    ''' <summary>The first commit's edit dialog adds (ID 0) or renames the row.</summary>
    Protected Overrides Sub EditRow(ByVal lngID As Long)
        lblErrorInfo.Text = ""
        gAttachmentTypeID = lngID
        Using frm As New frmAttachmentTypeEdit
            frm.ShowDialog()
        End Using
        gAttachmentTypeID = 0
        LoadList()
    End Sub
End Class
