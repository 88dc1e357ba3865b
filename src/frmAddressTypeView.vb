Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' The address types: search, add and rename through frmAddressTypeEdit, and delete (refused while
''' a company or contact has it).
''' </summary>
Public Class frmAddressTypeView

    Private frmParent As Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByRef frm As Form)
        InitializeComponent()
        LoadList()
        frmParent = frm
    End Sub

    Private Sub frmAddressTypeView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        frmLookupEdit.FitList(Me, frmParent, UltraGroupBox1, dg, gridNav)
    End Sub

    Private Sub LoadList() Handles btnSearch.Click, gridNav.RefreshClick
        dg.DataSource = LookupGetDataset("AddressType", txtSearch.Text)
        dg.DataBind()
    End Sub

    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As InitializeLayoutEventArgs) Handles dg.InitializeLayout
        dg.DisplayLayout.Bands(0).Columns(0).Hidden = True
        dg.DisplayLayout.Bands(0).Columns(1).Header.Caption = "Address Type"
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

    ''' <summary>The first commit's edit dialog adds (ID 0) or renames the row.</summary>
    Private Sub EditRow(ByVal lngID As Long)
        lblErrorInfo.Text = ""
        gAddressTypeID = lngID
        Using frm As New frmAddressTypeEdit
            frm.ShowDialog()
        End Using
        gAddressTypeID = 0
        LoadList()
    End Sub

    Private Sub gridNav_DeleteClick() Handles gridNav.DeleteClick
        If SelectedID() > 0 AndAlso MsgBox("Delete the selected address type?", MsgBoxStyle.OkCancel, "Delete") = MsgBoxResult.Ok Then
            lblErrorInfo.Text = LookupDelete("AddressType", SelectedID())
            LoadList()
        End If
    End Sub

End Class
