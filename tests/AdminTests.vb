Imports System.Drawing
Imports PhoneMonitoringBO
Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' Each test starts from CreateSeeded and drives the admin forms by invoking their private handlers
''' by name, then checks the controls and the tables. The assertions take the seed to hold a user
''' named admin, with UserID 1, who acts as the current user, and the address types Physical and
''' Postal.
''' </summary>
Public Class AdminTests

    ''' <summary>Runs action; when a T dialog opens, hands it to answer, which closes it.</summary>
    Private Shared Sub WithDialog(Of T As Form)(ByVal action As Action, ByVal answer As Action(Of T))
        ' A forms timer's Tick runs on the UI thread only while messages are pumped. A modal
        ' dialog opened by action pumps them, so polling every 50 ms finds the dialog while action
        ' is still blocked inside it.
        Using tmr As New Timer With {.Interval = 50}
            AddHandler tmr.Tick, Sub()
                                     Dim d As T = Application.OpenForms.OfType(Of T).FirstOrDefault
                                     If d IsNot Nothing AndAlso d.Visible Then
                                         ' Stopping first keeps later ticks from handing the same
                                         ' still-open dialog to answer a second time while answer
                                         ' runs.
                                         tmr.Stop()
                                         answer(d)
                                     End If
                                 End Sub
            ' The timer must be running before action, because action does not return until the
            ' dialog closes. If no visible T ever opens, answer is never called and Using disposes
            ' the timer once action returns.
            tmr.Start()
            action()
        End Using
    End Sub

    ''' <summary>
    ''' Raises btnSaveExit_Click with the form as sender. The user, lookup and address-type edit
    ''' forms all carry a handler of that name, so one helper serves them all.
    ''' </summary>
    Private Shared Sub Save(ByVal frm As Form)
        RunPrivate(frm, "btnSaveExit_Click", frm, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Returns the text of cell intIndex for every row in display order, for example {"admin",
    ''' "bob"} for column 1 of the users grid. A cell whose Value is Nothing throws on ToString.
    ''' </summary>
    Private Shared Function Column(ByVal grid As UltraGrid, ByVal intIndex As Integer) As String()
        Return Enumerable.Range(0, grid.Rows.Count).Select(Function(i) grid.Rows(i).Cells(intIndex).Value.ToString).ToArray
    End Function

    ''' <summary>
    ''' Activates the first row whose column text equals strValue, so the value must be present. The
    ''' view handlers called afterwards are expected to act on that row.
    ''' </summary>
    Private Shared Sub SelectRow(ByVal grid As UltraGrid, ByVal intColumn As Integer, ByVal strValue As String)
        grid.ActiveRow = grid.Rows(Array.IndexOf(Column(grid, intColumn), strValue))
    End Sub

    ''' <summary>
    ''' ID 0 opens the form for a new user. The form is returned so callers can read its red fields,
    ''' its error label or its DialogResult after the save.
    ''' </summary>
    Private Shared Function SaveUser(ByVal strName As String, ByVal strPassword As String) As frmUserEdit
        Dim frm As New frmUserEdit(0)
        frm.txtUserName.Text = strName
        frm.txtPassword.Text = strPassword
        Save(frm)
        Return frm
    End Function

    Private Shared Function UserID(ByVal strName As String) As Long
        Return CLng(clsDatabaseFunctions.DbScalar("SELECT [UserID] FROM [xUsers] WHERE [UserName] = @p0", strName))
    End Function

    <Fact>
    Public Sub NewUserIsAnActiveGeneralUserWithAlertsOn()
        CreateSeeded()
        ' An empty name and an empty password are both refused, and each box turns red.
        Dim frm As frmUserEdit = SaveUser("", "")
        Assert.Equal({Color.Red, Color.Red}, {frm.txtUserName.Appearance.BackColor, frm.txtPassword.Appearance.BackColor})
        ' The seed already holds admin, so the same name is refused with this message.
        Assert.Equal("The user name 'admin' is taken.", SaveUser("admin", "x").lblErrorInfo.Text)
        Assert.Equal(DialogResult.OK, SaveUser("bob", "pw").DialogResult)
        Dim objBob As xUsers = GetUser(UserID("bob"))
        ' A saved user keeps the typed password, starts active and gets PrivilegeID 2, which is
        ' the Privilege entry the lookup test shows cannot be renamed.
        Assert.Equal({"pw", "True", "2"}, {objBob.UserPassword, objBob.UserIsActive.ToString, objBob.PrivilegeID.ToString})
        ' Saving the user also created a UserInfo row for them, with desktop alerts enabled.
        Assert.True(GetUserInfo(objBob.UserID).UserInfoEnableDesktopAlert)
    End Sub

    <Fact>
    Public Sub EditUpdatesTheUserItOpenedAndTheViewDeactivatesAndDeletes()
        CreateSeeded()
        SaveUser("bob", "pw")
        ' Opened with bob's ID, the form edits his row instead of inserting one: the count of 2
        ' below is admin plus bob.
        Dim frm As New frmUserEdit(UserID("bob"))
        frm.txtLastName.Text = "Brown"
        Save(frm)
        Assert.Equal({"2", "Brown"}, {Count("SELECT COUNT(*) FROM [xUsers]").ToString, GetUser(UserID("bob")).UserLastName})
        ' The view takes a throwaway Form as its constructor argument; column 1 of gridUserNav
        ' holds the user name.
        Dim view As New frmUsersView(New Form)
        SelectRow(view.gridUserNav, 1, "bob")
        RunPrivate(view, "btnActivate_Click", view, EventArgs.Empty)
        Assert.False(GetUser(UserID("bob")).UserIsActive)
        SelectRow(view.gridUserNav, 1, "bob")
        ' The tests run handlers that show message boxes inside Answer.
        Answer(Sub() RunPrivate(view, "gridNav_DeleteClick"))
        Assert.Equal({"admin"}, Column(view.gridUserNav, 1))
        ' Only admin's UserInfo row is left, so deleting bob also removed his row there.
        Assert.Equal(1, Count("SELECT COUNT(*) FROM [UserInfo]"))
    End Sub

    <Fact>
    Public Sub NobodyDeactivatesOrDeletesThemselvesNorDeletesAUserWithMessages()
        CreateSeeded()
        Dim view As New frmUsersView(New Form)
        SelectRow(view.gridUserNav, 1, "admin")
        ' admin is UserID 1 and the current user, so the view refuses to deactivate the selected
        ' admin row.
        RunPrivate(view, "btnActivate_Click", view, EventArgs.Empty)
        Assert.Equal("You cannot deactivate yourself.", view.lblErrorInfo.Text)
        Assert.Equal("You cannot delete yourself.", UserDelete(1))
        SaveUser("bob", "pw")
        Dim msg As New CallMessage With {.Title = "Hi", .FromUserID = 1, .ToUserID = UserID("bob"), .CallStatusID = 4}
        msg.Update()
        Assert.Equal("This user has calls or messages: deactivate the user instead.", UserDelete(UserID("bob")))
    End Sub

    <Fact>
    Public Sub LookupViewAddsRenamesSearchesAndDeletes()
        CreateSeeded()
        Dim view As New frmDepartmentView(New Form)
        ' The error text is captured inside the callback, because the dialog is closed by the time
        ' WithDialog returns.
        Dim strEmpty As String = Nothing
        ' Both saves happen in one dialog: the first, with an empty value, is refused and leaves
        ' the dialog open; the second, after Sales is typed, commits and closes it.
        WithDialog(Of frmLookupEdit)(Sub() RunPrivate(view, "gridNav_NewClick"), Sub(d)
                                                                                  Save(d)
                                                                                  strEmpty = d.lblErrorInfo.Text
                                                                                  d.txtValue.Text = "Sales"
                                                                                  Save(d)
                                                                              End Sub)
        Assert.Equal("Please enter a value.", strEmpty)
        SelectRow(view.dg, 1, "Sales")
        WithDialog(Of frmLookupEdit)(Sub() RunPrivate(view, "gridNav_EditClick"), Sub(d)
                                                                                   ' The edit dialog opens holding the selected value,
                                                                                   ' so appending " Team" gives "Sales Team".
                                                                                   d.txtValue.Text = d.txtValue.Text & " Team"
                                                                                   Save(d)
                                                                               End Sub)
        ' A lowercase term still finds "Sales Team"; LoadList reloads the grid with the search
        ' text applied.
        view.txtSearch.Text = "team"
        RunPrivate(view, "LoadList")
        Assert.Equal({"Sales Team"}, Column(view.dg, 1))
        view.dg.ActiveRow = view.dg.Rows(0)
        Answer(Sub() RunPrivate(view, "gridNav_DeleteClick"))
        Assert.Empty(Column(view.dg, 1))
    End Sub

    <Fact>
    Public Sub LookupsRefuseDuplicatesAndKeepSeededAndUsedEntries()
        CreateSeeded()
        ' Takes the first column of the first row of the Customer company-type dataset as that
        ' type's ID.
        Dim lngCustomer As Long = CLng(CompanyTypeGetDataset("Customer", True).Tables(0).Rows(0)(0))
        Assert.Equal("The program relies on this entry: it cannot be deleted.", LookupDelete("CompanyType", lngCustomer))
        ' Seeded entries the program relies on, such as Privilege 2 and the Customer company type,
        ' can be neither deleted nor renamed. An ID of 0 in the calls below means a new entry.
        Assert.Equal("The program relies on this entry: it cannot be renamed.", LookupSave("Privilege", 2, "Staff"))
        Assert.Equal("'Mr' is already in the list.", LookupSave("Salutation", 0, "Mr"))
        ' An empty string means the save succeeded.
        Assert.Equal("", LookupSave("Privilege", 0, "Supervisor"))
        Dim objUser As New xUsers With {.UserName = "sue", .PrivilegeID = 4}
        objUser.Update()
        ' sue holds Privilege 4, so deleting it gives the in-use message rather than the one for
        ' entries the program relies on.
        Assert.Equal("This entry is still in use: it cannot be deleted.", LookupDelete("Privilege", 4))
        Dim objContact As New xContacts With {.ContactFirstName = "Ann", .SalutationID = 1}
        objContact.Update()
        Assert.Equal("This entry is still in use: it cannot be deleted.", LookupDelete("Salutation", 1))
        Assert.Equal("", LookupDelete("Salutation", 2))
    End Sub

    <Fact>
    Public Sub AddressTypeViewAddsAndRenamesThroughTheFirstCommitDialog()
        CreateSeeded()
        Dim view As New frmAddressTypeView(New Form)
        WithDialog(Of frmAddressTypeEdit)(Sub() RunPrivate(view, "gridNav_NewClick"), Sub(d)
                                                                                       d.txtAddressType.Text = "Home"
                                                                                       Save(d)
                                                                                   End Sub)
        SelectRow(view.dg, 1, "Home")
        WithDialog(Of frmAddressTypeEdit)(Sub() RunPrivate(view, "gridNav_EditClick"), Sub(d)
                                                                                        d.txtAddressType.Text &= " Office"
                                                                                        Save(d)
                                                                                    End Sub)
        ' The grid lists names in ascending order, so the renamed "Home Office" comes before the
        ' seeded Physical and Postal.
        Assert.Equal({"Home Office", "Physical", "Postal"}, Column(view.dg, 1))
    End Sub

    <Fact>
    Public Sub DefaultAndConfigurationViewsEditTheSelectedValue()
        CreateSeeded()
        Dim view As New frmDefaultView(New Form)
        ' In the defaults grid, column 1 holds the description; DefaultGetDataset returns the
        ' value in column 2.
        SelectRow(view.dg, 1, "SmtpServer")
        WithDialog(Of frmLookupEdit)(Sub() RunPrivate(view, "gridNav_EditClick"), Sub(d)
                                                                                   d.txtValue.Text = "smtp.example.com"
                                                                                   Save(d)
                                                                               End Sub)
        Assert.Equal("smtp.example.com", DefaultGetDataset("SmtpServer").Tables(0).Rows(0)(2))
        ' The setting is read first and written back in Finally, so the test leaves it as it found
        ' it even when an assertion fails.
        Dim strOld As String = ReadSetting("MissedNotificationEmailFrom")
        Try
            WriteSetting("MissedNotificationEmailFrom", strOld)
            Dim config As New frmConfigurationView(New Form)
            ' In the configuration grid, column 0 is the key and column 1 is the value.
            SelectRow(config.dg, 0, "MissedNotificationEmailFrom")
            WithDialog(Of frmLookupEdit)(Sub() RunPrivate(config, "gridNav_EditClick"), Sub(d)
                                                                                         d.txtValue.Text = "desk@example.com"
                                                                                         Save(d)
                                                                                     End Sub)
            SelectRow(config.dg, 0, "MissedNotificationEmailFrom")
            Assert.Equal("desk@example.com", config.dg.ActiveRow.Cells(1).Value)
        Finally
            WriteSetting("MissedNotificationEmailFrom", strOld)
        End Try
    End Sub

    <Fact>
    Public Sub CompanyInfoCreatesTheOwnCompanyAndItsTradeAsNames()
        CreateSeeded()
        Dim view As New frmCompanyInfoView(New Form)
        view.txtTradeAs.Text = "Acme"
        ' Until the own company has been saved, adding a trade-as name is refused.
        RunPrivate(view, "btnAddTradeAs_Click", view, EventArgs.Empty)
        Assert.Equal("Please save the company details first.", view.lblErrorInfo.Text)
        RunPrivate(view, "btnSave_Click", view, EventArgs.Empty)
        Assert.Equal(Color.Red, view.txtName.Appearance.BackColor)
        view.txtName.Text = "Front Desk"
        RunPrivate(view, "btnSave_Click", view, EventArgs.Empty)
        RunPrivate(view, "btnAddTradeAs_Click", view, EventArgs.Empty)
        Assert.Equal("Front Desk", GetOwnCompany().CompanyName)
        ' Trade-as names are stored as companies of type TradingAs, with column 1 holding the
        ' name.
        Assert.Equal({"Acme"}, CompaniesGetDataset("TradingAs").Tables(0).Rows.Cast(Of DataRow).Select(Function(r) r(1).ToString))
        Assert.Equal({"Acme"}, Column(view.dgTradeAs, 1))
        view.dgTradeAs.ActiveRow = view.dgTradeAs.Rows(0)
        ' Column 0 of the trade-as grid is the link ID that a call records in CompanyTradeAsID.
        Dim objCall As New Calls With {.CompanyTradeAsID = CLng(view.dgTradeAs.ActiveRow.Cells(0).Value)}
        objCall.Update()
        Answer(Sub() RunPrivate(view, "btnRemoveTradeAs_Click", view, EventArgs.Empty))
        Assert.Equal("Calls were taken for this company: it cannot be removed.", view.lblErrorInfo.Text)
        ' Once the call is gone, the removal goes through and the Acme company row is removed as
        ' well.
        objCall.Delete()
        view.dgTradeAs.ActiveRow = view.dgTradeAs.Rows(0)
        Answer(Sub() RunPrivate(view, "btnRemoveTradeAs_Click", view, EventArgs.Empty))
        Assert.Equal(0, Count("SELECT COUNT(*) FROM [xCompanies] WHERE [CompanyName] = 'Acme'"))
    End Sub
End Class
