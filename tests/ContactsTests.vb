Imports System.IO
Imports System.Drawing
Imports PhoneMonitoringBO
Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' The tests drive the company, contact, attachment, settings, account and call-attribute forms
''' through their private handlers. The global gCompanyType decides which kind of company the
''' company forms create and list.
''' </summary>
Public Class ContactsTests

    ''' <summary>
    ''' gCompanyType is set before the form is built, so the new company gets the type for strView.
    ''' ID 0 means a new company, and frm.Company holds the saved record.
    ''' </summary>
    Private Shared Function AddCompany(ByVal strView As String, ByVal strName As String) As Long
        ApplicationVariables.gCompanyType = strView
        Dim frm As New frmCompanyEdit(0)
        frm.txtCompanyName.Text = strName
        RunPrivate(frm, "btnSaveExit_Click", frm, EventArgs.Empty)
        Return frm.Company.CompanyID
    End Function

    ''' <summary>
    ''' ID 0 together with lngCompanyID makes a new contact under that company; its ID is read from
    ''' frm.Contact after the save.
    ''' </summary>
    Private Shared Function AddContact(ByVal lngCompanyID As Long, ByVal strFirstName As String) As Long
        Dim frm As New frmContactEdit(0, lngCompanyID)
        frm.txtFirstName.Text = strFirstName
        RunPrivate(frm, "btnSaveExit_Click", frm, EventArgs.Empty)
        Return frm.Contact.ContactID
    End Function

    ''' <summary>
    ''' Reads cell strKey of each row as text, in row order; a cell whose Value is Nothing throws.
    ''' </summary>
    Private Shared Function Column(ByVal grid As UltraGrid, ByVal strKey As String) As String()
        Return Enumerable.Range(0, grid.Rows.Count).Select(Function(i) grid.Rows(i).Cells(strKey).Value.ToString).ToArray
    End Function

    <Fact>
    Public Sub CustomerWithTwoContactsIsAddedEditedAndOneContactDeleted()
        CreateSeeded()
        ApplicationVariables.gCompanyType = "Customers"
        Dim frmCompany As New frmCompanyEdit(0)
        ' An empty company name is refused with a red box, and no row is written.
        RunPrivate(frmCompany, "btnSaveExit_Click", frmCompany, EventArgs.Empty)
        Assert.Equal(Color.Red, frmCompany.txtCompanyName.Appearance.BackColor)
        Assert.Equal(0, Count("SELECT COUNT(*) FROM [xCompanies]"))
        Dim lngCompany As Long = AddCompany("Customers", "Smith Ltd")
        Dim lngAnn As Long = AddContact(lngCompany, "Ann")
        Dim lngBob As Long = AddContact(lngCompany, "Bob")
        ' Reopened by ID, the form edits Smith Ltd instead of adding another company.
        frmCompany = New frmCompanyEdit(lngCompany)
        frmCompany.txtPhone.Text = "555 0000"
        RunPrivate(frmCompany, "btnSaveExit_Click", frmCompany, EventArgs.Empty)
        ' An existing contact is opened by its own ID, with 0 as the company argument.
        Dim frmContact As New frmContactEdit(lngBob, 0)
        Assert.Equal("Bob", frmContact.txtFirstName.Text)
        frmContact.txtFirstName.Text = "Robert"
        frmContact.txtMobile.Text = "0400 000 000"
        RunPrivate(frmContact, "btnSaveExit_Click", frmContact, EventArgs.Empty)

        ' gCompanyType is still Customers from AddCompany, so the view lists customer companies.
        Dim frm As New frmCompanyView(New Form)
        Assert.Equal({"Smith Ltd"}, Column(frm.dg, "CompanyName"))
        Assert.Equal("555 0000", GetCompany(lngCompany).CompanyPhone)
        ' Activating the company fills dgEmployee with its contacts, Ann first and then Robert.
        frm.dg.ActiveRow = frm.dg.Rows(0)
        Assert.Equal({"Ann", "Robert"}, Column(frm.dgEmployee, "ContactFirstName"))
        Assert.Equal("0400 000 000", frm.dgEmployee.Rows(1).Cells("ContactMobile").Value)
        frm.dgEmployee.ActiveRow = frm.dgEmployee.Rows(0)
        ' The contact delete gets the contact navigator as sender and acts on the active row,
        ' which is Ann.
        Answer(Sub() RunPrivate(frm, "gridNavContact_DeleteClick", frm.gridNavContact, EventArgs.Empty))
        Assert.Equal({"Robert"}, Column(frm.dgEmployee, "ContactFirstName"))
        Assert.Null(GetContactsByID(lngAnn))
    End Sub

    <Fact>
    Public Sub EachContactTypeListsOnlyItsOwnCompaniesAndACompanyWithContactsIsKept()
        CreateSeeded()
        Dim lngSupplier As Long = AddCompany("Suppliers", "Parts Co")
        AddCompany("Employees", "Staff")
        AddCompany("Customers", "Smith Ltd")
        ' For each type, the view lists only the single company created with that type.
        For Each strView As String In {"Customers", "Suppliers", "Employees"}
            ApplicationVariables.gCompanyType = strView
            Dim strExpected As String = If(strView = "Customers", "Smith Ltd", If(strView = "Suppliers", "Parts Co", "Staff"))
            Assert.Equal({strExpected}, Column(New frmCompanyView(New Form).dg, "CompanyName"))
        Next
        Dim lngContact As Long = AddContact(lngSupplier, "Sue")
        ' A company that has a contact cannot be deleted, and a contact that a call refers to
        ' cannot be deleted until the call is gone.
        Assert.False(CompanyDelete(lngSupplier))
        Dim c As New Calls With {.CustomerID = lngSupplier, .ContactID = lngContact}
        c.Update()
        Assert.False(ContactDelete(lngContact))
        c.Delete()
        Assert.True(ContactDelete(lngContact))
        ' The company delete succeeds only after the call and then the contact have been removed.
        Assert.True(CompanyDelete(lngSupplier))
    End Sub

    <Fact>
    Public Sub AttachmentIsCopiedIntoTheContactsFolderAndAChangeUpdatesItsRow()
        CreateSeeded()
        ' The tick count gives each run its own folder name, and the Document Path default is then
        ' pointed at that folder.
        Dim strRoot As String = Path.Combine(Path.GetTempPath, "att" & Environment.TickCount)
        DbExecute("UPDATE [xDefault] SET [DefaultValue] = @p0 WHERE [DefaultDescription] = @p1", strRoot, "Document Path")
        AttachmentTypeInsert("Letter")
        Dim lngContact As Long = AddContact(AddCompany("Customers", "Smith Ltd"), "Ann")
        ' Pass 0 adds a new attachment; pass 1 edits attachment 1, which is taken to be the one
        ' pass 0 created.
        For Each lngAttachmentID As Long In {0, 1}
            ApplicationVariables.gContactID = lngContact
            ApplicationVariables.gAttachmentID = lngAttachmentID
            Dim frm As New frmAttachmentEdit
            frm.Show()
            frm.cmdType.Value = 1
            ' With no file name the save is refused and the box turns red.
            frm.txtFileName.Text = ""
            RunPrivate(frm, "btnSaveExit_Click", frm, EventArgs.Empty)
            Assert.Equal(Color.Red, frm.txtFileName.Appearance.BackColor)
            Dim strFile As String = Path.GetTempFileName
            frm.txtFileName.Text = strFile
            RunPrivate(frm, "btnSaveExit_Click", frm, EventArgs.Empty)
            ' The file is copied, under its own name, into a folder named after the contact ID
            ' below the document root.
            Assert.True(File.Exists(Path.Combine(strRoot, lngContact.ToString, Path.GetFileName(strFile))))
            Dim frmContact As New frmContactEdit(lngContact, 0)
            ' Each pass leaves one row, which shows that pass 1 replaced the attachment rather
            ' than adding a second.
            Assert.Equal(1, frmContact.dgAttachment.Rows.Count)
            Assert.EndsWith(Path.GetFileName(strFile), frmContact.dgAttachment.Rows(0).Cells("AttachmentFileName").Value.ToString)
        Next
        ' Saving again without picking another file keeps the one already in the contact's folder.
        Dim frmAgain As New frmAttachmentEdit
        ' gAttachmentID is still 1, so this form opens the existing attachment; no message is
        ' shown and the form closes itself.
        frmAgain.Show()
        Assert.Empty(Answer(Sub() RunPrivate(frmAgain, "btnSaveExit_Click", frmAgain, EventArgs.Empty)))
        Assert.True(frmAgain.IsDisposed)
        ' Removes the temporary folder and the copied files.
        Directory.Delete(strRoot, True)
    End Sub

    <Fact>
    Public Sub SettingsAreSavedToTheConfigFileAndWrongLoopTimesRefused()
        CreateSeeded()
        Dim strKeys As String() = {"DesktopAlertLoopTime", "DesktopNewMessageAlertLoopTime", "DefaultEnquiryTypeID", "DefaultReferToID"}
        ' All four settings are read first so that Finally can write back each original value,
        ' whatever the assertions do.
        Dim strOld As String() = strKeys.Select(AddressOf ReadSetting).ToArray
        Try
            Dim frm As New frmGeneralSetting(New Form)
            ' A loop time that is not a number turns the box red and writes none of the four
            ' settings.
            frm.txtDesktopAlertLoopTime.Text = "soon"
            RunPrivate(frm, "btnSave_Click", frm, EventArgs.Empty)
            Assert.Equal(Color.Red, frm.txtDesktopAlertLoopTime.Appearance.BackColor)
            Assert.Equal(strOld, strKeys.Select(AddressOf ReadSetting))
            frm.txtDesktopAlertLoopTime.Text = "3"
            frm.cboEnquiryType.Value = 1
            frm.cboReferTo.Value = 1
            RunPrivate(frm, "btnSave_Click", frm, EventArgs.Empty)
            Assert.Equal("Settings saved.", frm.lblErrorInfo.Text)
            ' The file holds the new values, which the next start reads (Mono keeps AppSettings as first read).
            Assert.Equal({"3", strOld(1), "1", "1"}, strKeys.Select(AddressOf ReadSetting))
        Finally
            For i As Integer = 0 To strKeys.Length - 1
                ClsAppData.WriteAppSettingKey(strKeys(i), strOld(i))
            Next
        End Try
    End Sub

    <Fact>
    Public Sub MyAccountSavesTheDetailsAndTurningTheAlertOffStopsTheTimers()
        CreateSeeded()
        ' With no UserInfo row, the alert box starts unchecked.
        DbExecute("DELETE FROM [UserInfo]")
        ' Two running timers are placed in the menu form's private Shared fields, so the test can
        ' see the save stopping and starting them.
        Dim timers As Timers.Timer() = {New Timers.Timer(60000), New Timers.Timer(60000)}
        Dim fields As String() = {"timerDesktopAlert", "timerDeskTopNewMessageAlert"}
        For i As Integer = 0 To 1
            GetType(frmMainMenu).GetField(fields(i), Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, timers(i))
            timers(i).Start()
        Next
        Dim frm As New frmUserGeneralInfoView(New Form)
        Assert.False(frm.chkEnableDesktopAlert.Checked)
        frm.txtPassword.Text = ""
        RunPrivate(frm, "btnSave_Click", frm, EventArgs.Empty)
        Assert.Equal(Color.Red, frm.txtPassword.Appearance.BackColor)
        frm.txtPassword.Text = "secret"
        frm.txtEmail.Text = "admin@example.com"
        RunPrivate(frm, "btnSave_Click", frm, EventArgs.Empty)
        Dim objUser As xUsers = DbObject(Of xUsers)("SELECT * FROM [xUsers] WHERE [UserID] = 1")
        Assert.Equal({"secret", "admin@example.com"}, {objUser.UserPassword, objUser.UserEmail})
        ' Saving with alerts off writes false to UserInfo and stops both timers; ticking the box
        ' and saving again starts them.
        Assert.False(GetUserInfo(1).UserInfoEnableDesktopAlert)
        Assert.False(timers(0).Enabled OrElse timers(1).Enabled)
        frm.chkEnableDesktopAlert.Checked = True
        RunPrivate(frm, "btnSave_Click", frm, EventArgs.Empty)
        Assert.True(timers(0).Enabled AndAlso timers(1).Enabled)
        ' Disposes the timers and clears the fields so that no later test finds them.
        For i As Integer = 0 To 1
            timers(i).Dispose()
            GetType(frmMainMenu).GetField(fields(i), Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, Nothing)
        Next
    End Sub

    <Fact>
    Public Sub NewPriorityShowsInLogCallsAndAnEntryInUseIsKept()
        CreateSeeded()
        Dim frm As New frmPhoneMonitoringAttributesView(New Form)
        ' A new click on the priority navigator with an empty name turns the box red; with a name,
        ' the same click adds the priority.
        RunPrivate(frm, "gridNav_NewClick", frm.gridNavPriority, EventArgs.Empty)
        Assert.Equal(Color.Red, frm.txtPriority.Appearance.BackColor)
        frm.txtPriority.Text = "Urgent"
        RunPrivate(frm, "gridNav_NewClick", frm.gridNavPriority, EventArgs.Empty)
        Assert.Contains("Urgent", Column(frm.dgPriority, "CallPriority"))
        Dim lngID As Long = GetCallPriority("Urgent").CallPriorityID
        ' A log-calls form opened afterwards offers the new priority by its ID.
        Dim frmLog As New frmPhoneMonitoringLogCalls(New Form)
        frmLog.cboPriority.Value = lngID
        Assert.Equal("Urgent", frmLog.cboPriority.Text)
        Dim c As New Calls With {.CallPriorityID = lngID}
        c.Update()
        ' A priority that a call uses is kept, while the seeded priority 1, unused here, is
        ' deleted.
        Assert.False(CallAttributeDelete("CallPriority", lngID))
        Assert.True(CallAttributeDelete("CallPriority", 1))
    End Sub

End Class
