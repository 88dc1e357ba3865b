''' <summary>
''' The company types. The seeded types the program finds by name cannot be renamed or deleted, nor can a type that companies still have.
''' </summary>
Public Class frmCompanyTypeView
    Inherits frmLookupView

    Public Sub New()
        MyBase.New("CompanyType", "Company Type")
    End Sub

    Public Sub New(ByRef frm As Form)
        MyBase.New("CompanyType", "Company Type", frm)
    End Sub
End Class
