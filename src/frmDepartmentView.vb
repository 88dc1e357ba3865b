Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' The departments of contacts: search, add, rename and delete (refused while a contact has it).
''' </summary>
Public Class frmDepartmentView

    Private frmParent As Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByRef frm As Form)
        InitializeComponent()
        LoadList()
        frmParent = frm
    End Sub

    Private Sub frmDepartmentView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        frmLookupEdit.FitList(Me, frmParent, UltraGroupBox1, dg, gridNav)
    End Sub

    Private Sub LoadList() Handles btnSearch.Click, gridNav.RefreshClick
        dg.DataSource = LookupGetDataset("Department", txtSearch.Text)
        dg.DataBind()
    End Sub

    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.Bands(0).Columns(0).Hidden = True
        dg.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Department"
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
        If frmLookupEdit.Ask("Department", strName, Function(s) LookupSave("Department", lngID, s)) Then LoadList()
    End Sub

    Private Sub gridNav_DeleteClick() Handles gridNav.DeleteClick
        If SelectedID() > 0 AndAlso MsgBox("Delete the selected department?", MsgBoxStyle.OkCancel, "Delete") = MsgBoxResult.Ok Then
            lblErrorInfo.Text = LookupDelete("Department", SelectedID())
            LoadList()
        End If
    End Sub

End Class
