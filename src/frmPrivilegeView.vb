''' <summary>
''' The user privileges. Privileges 1-3 (the levels ClsUserPermission maps) cannot be renamed or deleted, nor can a privilege that users still have.
''' </summary>
Public Class frmPrivilegeView
    Inherits frmLookupView

    Public Sub New()
        MyBase.New("Privilege", "Privilege")
    End Sub

    Public Sub New(ByRef frm As Form)
        MyBase.New("Privilege", "Privilege", frm)
    End Sub

    ''' <summary>The search box, which the main window sizes under this name.</summary>
    Public ReadOnly Property Search() As Infragistics.Win.Misc.UltraGroupBox
        Get
            Return UltraGroupBox1
        End Get
    End Property
End Class
