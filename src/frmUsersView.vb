Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' The users who can log in: add and edit through frmUserEdit, activate or deactivate, and delete
''' (refused for the logged-in user and for a user named on calls or messages).
''' </summary>
Public Class frmUsersView

    ''' <summary>
    ''' Window that Load fits this screen to; set only by the constructor taking a form.
    ''' </summary>
    Private frmParent As Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByRef frm As Form)
        InitializeComponent()
        LoadList()
        frmParent = frm
    End Sub

    Private Sub frmUsersView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        frmLookupEdit.FitList(Me, frmParent, UltraGroupBox1, gridUserNav, gridNav)
    End Sub

    ''' <summary>
    ''' Runs from the constructor, from Refresh and after each change, rereading the whole user list
    ''' each time.
    ''' </summary>
    Private Sub LoadList() Handles gridNav.RefreshClick
        gridUserNav.DataSource = UsersListGetDataset()
        gridUserNav.DataBind()
    End Sub

    Private Sub gridUserNav_InitializeLayout(ByVal sender As Object, ByVal e As InitializeLayoutEventArgs) Handles gridUserNav.InitializeLayout
        With gridUserNav.DisplayLayout.Bands(0)
            ' The ID column stays hidden, but SelectedID still reads it.
            .Columns("UserID").Hidden = True
            .Columns("UserName").Header.Caption = "User Name"
            .Columns("UserFirstName").Header.Caption = "First Name"
            .Columns("UserLastName").Header.Caption = "Last Name"
            .Columns("UserEmail").Header.Caption = "E-mail"
            .Columns("UserIsActive").Header.Caption = "Active"
        End With
    End Sub

    ''' <summary>The selected user's ID; 0, with a message, when no row is selected.</summary>
    Private Function SelectedID() As Long
        ' Each call also resets the message, so selecting a row and acting clears an earlier
        ' error.
        lblErrorInfo.Text = If(IsNothing(gridUserNav.ActiveRow), "Please select a user.", "")
        Return If(IsNothing(gridUserNav.ActiveRow), 0, CLng(gridUserNav.ActiveRow.Cells("UserID").Value))
    End Function

    Private Sub gridNav_NewClick() Handles gridNav.NewClick
        EditUser(0)
    End Sub

    Private Sub gridNav_EditClick() Handles gridNav.EditClick
        ' SelectedID is read twice, and both calls see the same active row.
        If SelectedID() > 0 Then EditUser(SelectedID())
    End Sub

    Private Sub EditUser(ByVal lngUserID As Long)
        lblErrorInfo.Text = ""
        Using frm As New frmUserEdit(lngUserID)
            ' The list reloads only when the edit dialog returns OK; Using disposes the dialog
            ' either way.
            If frm.ShowDialog() = DialogResult.OK Then LoadList()
        End Using
    End Sub

    Private Sub btnActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivate.Click
        If SelectedID() > 0 Then
            Dim objUser As PhoneMonitoringBO.xUsers = GetUser(SelectedID())
            ' Activate flips the flag, so the same button deactivates an active user and
            ' reactivates an inactive one.
            objUser.UserIsActive = Not objUser.UserIsActive
            ' UserSave's text, empty on success, is shown as the result.
            lblErrorInfo.Text = UserSave(objUser)
            LoadList()
        End If
    End Sub

    Private Sub gridNav_DeleteClick() Handles gridNav.DeleteClick
        If SelectedID() > 0 AndAlso MsgBox("Delete the selected user?", MsgBoxStyle.OkCancel, "Delete") = MsgBoxResult.Ok Then
            ' UserDelete's returned text is shown, and the list reloads whether or not the delete
            ' went through.
            lblErrorInfo.Text = UserDelete(SelectedID())
            LoadList()
        End If
    End Sub

End Class
