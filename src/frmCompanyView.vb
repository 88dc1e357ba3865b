Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' The companies of the type the navigation bar chose (gCompanyType "Customers", "Suppliers" or
''' "Employees") and the contacts of the selected company, each list with New, Edit and Delete.
''' </summary>
Public Class frmCompanyView

    ''' <summary>
    ''' The main window, set by the second constructor and read by the Load handler to size this
    ''' screen to it.
    ''' </summary>
    Private frmParent As Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByRef frm As Form)
        InitializeComponent()
        ' gCompanyType is read in three places: here as the title, in LoadCompanies to pick the
        ' companies, and in ActiveID as the caption of its message.
        lblTitle.Text = gCompanyType
        ' Only the company list keeps Refresh. The contacts list is reloaded through LoadContacts
        ' when a company row activates, and after a contact is edited or deleted.
        gridNavContact.btnRefresh.Visible = False
        ' No company is asked for here. LoadContacts then lists the contacts of whatever row the
        ' bind left active, or of ID 0 when there is none.
        LoadCompanies(0)
        frmParent = frm
    End Sub

    Private Sub frmCompanyView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The same layout frmMainMenu_Resize gives, for the parent's size at opening.
        Me.WindowState = If(frmParent.WindowState = FormWindowState.Maximized, FormWindowState.Maximized, FormWindowState.Normal)
        ' The group box fills the main window below the top box. For example, a parent height of
        ' 800, a top box of 100 and a gridNav of 40 give 800 - 100 + 40 - 125 = 615.
        UltraGroupBox2.Height = frmParent.Height - UltraGroupBox1.Height + gridNav.Height - 125
        UltraGroupBox3.Height = UltraGroupBox2.Height
        ' Continuing the example, the grid gets 615 - 40 - 30 = 545, leaving room for the commands
        ' below it. The contacts grid takes the same height.
        dg.Height = UltraGroupBox2.Height - gridNav.Height - 30
        dgEmployee.Height = dg.Height
        gridNav.Top = dg.Bottom + 5
    End Sub

    ''' <summary>Lists the companies and activates the one with lngSelectID, if it is there.</summary>
    Private Sub LoadCompanies(ByVal lngSelectID As Long)
        ' CompanyTypeOfView turns the navigation bar's choice into the type CompaniesGetDataset
        ' filters by.
        dg.DataSource = CompaniesGetDataset(CompanyTypeOfView(gCompanyType))
        dg.DataBind()
        ' This is a linear search of the new rows. When lngSelectID is 0 or is gone, no row
        ' matches and the active row stays as the bind left it.
        For Each row As UltraGridRow In dg.Rows
            If CLng(row.Cells("CompanyID").Value) = lngSelectID Then dg.ActiveRow = row
        Next
        ' The contacts are reloaded even when no row matched, so they always follow the active
        ' company after a reload.
        LoadContacts()
    End Sub

    Private Sub LoadContacts()
        ' Passing "" means no message is shown. With no active company, ID 0 is passed and an
        ' empty or unrelated contact list comes back.
        dgEmployee.DataSource = CompanyContactsGetDataset(ActiveID(dg, "CompanyID", ""))
        dgEmployee.DataBind()
    End Sub

    ''' <summary>The ID of the grid's active row; 0 when there is none, after asking for one when strWhat is given.</summary>
    Private Function ActiveID(ByVal grid As UltraGrid, ByVal strKey As String, ByVal strWhat As String) As Long
        ' The key column is read from the active row, so that column must stay in the grid, even
        ' if hidden.
        If grid.ActiveRow IsNot Nothing Then Return CLng(grid.ActiveRow.Cells(strKey).Value)
        ' The message uses the view's company type as its caption, for example "Customers".
        If strWhat <> "" Then MsgBox("Please select a " & strWhat & ".", MsgBoxStyle.Exclamation, gCompanyType)
        Return 0
    End Function

    Private Sub dg_AfterRowActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.AfterRowActivate
        ' Each change of company row refreshes that company's contacts.
        LoadContacts()
    End Sub

    Private Sub dg_InitializeLayout(ByVal sender As Object, ByVal e As InitializeLayoutEventArgs) Handles dg.InitializeLayout
        ' CompanyID is hidden but still read by ActiveID and by the search in LoadCompanies.
        dg.DisplayLayout.Bands(0).Columns("CompanyID").Hidden = True
        dg.DisplayLayout.Bands(0).Columns("CompanyName").Header.Caption = "Company"
        dg.DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns
    End Sub

    Private Sub dgEmployee_InitializeLayout(ByVal sender As Object, ByVal e As InitializeLayoutEventArgs) Handles dgEmployee.InitializeLayout
        With dgEmployee.DisplayLayout.Bands(0)
            .Columns("ContactID").Hidden = True
            .Columns("ContactFirstName").Header.Caption = "First Name"
            .Columns("ContactLastName").Header.Caption = "Last Name"
            .Columns("ContactPhone").Header.Caption = "Phone"
            .Columns("ContactMobile").Header.Caption = "Mobile"
            .Columns("ContactEmail").Header.Caption = "E-mail"
        End With
        dgEmployee.DisplayLayout.AutoFitStyle = AutoFitStyle.ResizeAllColumns
    End Sub

    Private Sub gridNav_NewClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridNav.NewClick
        ' ID 0 opens the edit form for a new company.
        EditCompany(0)
    End Sub

    Private Sub gridNav_EditClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridNav.EditClick
        Dim lngID As Long = ActiveID(dg, "CompanyID", "company")
        ' ActiveID returns 0 when no row is active, after its message, so nothing opens.
        If lngID > 0 Then EditCompany(lngID)
    End Sub

    Private Sub EditCompany(ByVal lngCompanyID As Long)
        ' The list is reloaded however the dialog closed. The row for the ID frm.Company holds at
        ' that point is then reactivated, so a newly saved company ends up selected.
        Using frm As New frmCompanyEdit(lngCompanyID)
            frm.ShowDialog()
            LoadCompanies(frm.Company.CompanyID)
        End Using
    End Sub

    ''' <summary>A company is deleted only when it has no contacts left.</summary>
    Private Sub gridNav_DeleteClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridNav.DeleteClick
        Dim lngID As Long = ActiveID(dg, "CompanyID", "company")
        ' OrElse skips the confirmation when no company is selected, because ActiveID has already
        ' told the user.
        If lngID = 0 OrElse MsgBox("Are you sure to delete the selected company?", MsgBoxStyle.OkCancel, "Delete Company") <> MsgBoxResult.Ok Then Exit Sub
        ' CompanyDelete returns False when it refuses. A deleted company's row is gone, so the
        ' reload asks for no row.
        If CompanyDelete(lngID) Then
            LoadCompanies(0)
        Else
            MsgBox("Please delete the company's contacts first.", MsgBoxStyle.Exclamation, "Delete Company")
        End If
    End Sub

    Private Sub gridNav_RefreshClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridNav.RefreshClick
        ' The active company survives the refresh. For example, if company 12 is active, it is
        ' reactivated if it is still in the new list.
        LoadCompanies(ActiveID(dg, "CompanyID", ""))
    End Sub

    Private Sub gridNavContact_NewClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridNavContact.NewClick
        ' ID 0 makes frmContactEdit create a new contact of the active company.
        EditContact(0)
    End Sub

    Private Sub gridNavContact_EditClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridNavContact.EditClick
        Dim lngID As Long = ActiveID(dgEmployee, "ContactID", "contact")
        If lngID > 0 Then EditContact(lngID)
    End Sub

    Private Sub EditContact(ByVal lngContactID As Long)
        ' Each contact is edited under the active company. Without one, the user is told and no
        ' dialog opens.
        Dim lngCompanyID As Long = ActiveID(dg, "CompanyID", "company")
        If lngCompanyID = 0 Then Exit Sub
        Using frm As New frmContactEdit(lngContactID, lngCompanyID)
            frm.ShowDialog()
        End Using
        ' Contacts are reloaded after the dialog whether or not anything was saved.
        LoadContacts()
    End Sub

    ''' <summary>A contact is deleted, with its attachment rows, only when no call was logged for it.</summary>
    Private Sub gridNavContact_DeleteClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridNavContact.DeleteClick
        Dim lngID As Long = ActiveID(dgEmployee, "ContactID", "contact")
        If lngID = 0 OrElse MsgBox("Are you sure to delete the selected contact?", MsgBoxStyle.OkCancel, "Delete Contact") <> MsgBoxResult.Ok Then Exit Sub
        If ContactDelete(lngID) Then
            ' Only the contacts list changes. The company list and its active row stay as they
            ' were.
            LoadContacts()
        Else
            MsgBox("Calls were logged for this contact: it cannot be deleted.", MsgBoxStyle.Exclamation, "Delete Contact")
        End If
    End Sub

End Class
