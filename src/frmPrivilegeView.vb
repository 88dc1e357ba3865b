Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' The user privileges: search, add, rename and delete. Privileges 1-3 (the levels ClsUserPermission
''' maps) cannot be renamed or deleted, nor can a privilege that users still have.
''' </summary>
Public Class frmPrivilegeView

    Private frmParent As Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByRef frm As Form)
        InitializeComponent()
        LoadList()
        frmParent = frm
    End Sub

    Private Sub frmPrivilegeView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        frmLookupEdit.FitList(Me, frmParent, Search, dg, gridNav)
    End Sub

    Private Sub LoadList() Handles btnSearch.Click, gridNav.RefreshClick
        dg.DataSource = LookupGetDataset("Privilege", txtSearch.Text)
        dg.DataBind()
    End Sub

    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.Bands(0).Columns(0).Hidden = True
        dg.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Privilege"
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
        If frmLookupEdit.Ask("Privilege", strName, Function(s) LookupSave("Privilege", lngID, s)) Then LoadList()
    End Sub

    Private Sub gridNav_DeleteClick() Handles gridNav.DeleteClick
        If SelectedID() > 0 AndAlso MsgBox("Delete the selected privilege?", MsgBoxStyle.OkCancel, "Delete") = MsgBoxResult.Ok Then
            lblErrorInfo.Text = LookupDelete("Privilege", SelectedID())
            LoadList()
        End If
    End Sub

End Class
