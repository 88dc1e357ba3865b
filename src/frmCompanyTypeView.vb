Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' The company types: search, add, rename and delete. The seeded types the program finds by name
''' cannot be renamed or deleted, nor can a type that companies still have.
''' </summary>
Public Class frmCompanyTypeView

    Private frmParent As Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByRef frm As Form)
        InitializeComponent()
        LoadList()
        frmParent = frm
    End Sub

    Private Sub frmCompanyTypeView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        frmLookupEdit.FitList(Me, frmParent, UltraGroupBox1, dg, gridNav)
    End Sub

    Private Sub LoadList() Handles btnSearch.Click, gridNav.RefreshClick
        dg.DataSource = LookupGetDataset("CompanyType", txtSearch.Text)
        dg.DataBind()
    End Sub

    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.Bands(0).Columns(0).Hidden = True
        dg.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Company Type"
    End Sub

    ''' <summary>The selected row's ID; 0, with a message, when no row is selected.</summary>
    Private Function SelectedID() As Long
        lblErrorInfo.Text = If(IsNothing(dg.ActiveRow), "Please select a row.", "")
        Return If(IsNothing(dg.ActiveRow), 0, CLng(dg.ActiveRow.Cells(0).Value))
    End Function

    Private Sub gridNav_NewClick() Handles gridNav.NewClick
        EditRow(0)
    End Sub

    Private Sub gridNav_EditClick() Handles gridNav.EditClick
        If SelectedID() > 0 Then EditRow(SelectedID())
    End Sub

    Private Sub EditRow(ByVal lngID As Long)
        lblErrorInfo.Text = ""
        Dim strName As String = If(lngID = 0, "", dg.ActiveRow.Cells(1).Value.ToString)
        If frmLookupEdit.Ask("Company Type", strName, Function(s) LookupSave("CompanyType", lngID, s)) Then LoadList()
    End Sub

    Private Sub gridNav_DeleteClick() Handles gridNav.DeleteClick
        If SelectedID() > 0 AndAlso MsgBox("Delete the selected company type?", MsgBoxStyle.OkCancel, "Delete") = MsgBoxResult.Ok Then
            lblErrorInfo.Text = LookupDelete("CompanyType", SelectedID())
            LoadList()
        End If
    End Sub

End Class
