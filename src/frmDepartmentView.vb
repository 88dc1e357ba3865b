''' <summary>
''' The departments of contacts (one a contact has is not deleted).
''' </summary>
Public Class frmDepartmentView
    Inherits frmLookupView

    Public Sub New()
        MyBase.New("Department", "Department")
    End Sub

    Public Sub New(ByRef frm As Form)
        MyBase.New("Department", "Department", frm)
    End Sub
End Class
