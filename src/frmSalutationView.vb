''' <summary>
''' The salutations of contacts (one a contact has is not deleted).
''' </summary>
Public Class frmSalutationView
    Inherits frmLookupView

    Public Sub New()
        MyBase.New("Salutation", "Salutation")
    End Sub

    Public Sub New(ByRef frm As Form)
        MyBase.New("Salutation", "Salutation", frm)
    End Sub
End Class
