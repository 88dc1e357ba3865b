Imports PhoneMonitoringBO

''' <summary>
''' Runs each report form against the calls Setup stores and compares the rows its viewer shows, or
''' the message boxes shown when the input is refused.
''' </summary>
Public Class ReportTests
    ''' <summary>
    ''' IDs of a trading-as client company and of the supplier company, kept for tests that pick a
    ''' company in the report.
    ''' </summary>
    Private m_lngAcme, m_lngParts As Long

    ''' <summary>
    ''' Saves a company whose type is the first row CompanyTypeGetDataset finds for the name and
    ''' flag; Rows(0) fails if none matches. Returns the ID that Update assigned.
    ''' </summary>
    Private Shared Function NewCompany(ByVal strName As String, ByVal strType As String, ByVal blnActive As Boolean) As Long
        Dim c As New xCompanies With {.CompanyName = strName, .CompanyTypeID = CLng(clsDatabaseFunctions.CompanyTypeGetDataset(strType, blnActive).Tables(0).Rows(0)(0))}
        c.Update()
        Return c.CompanyID
    End Function

    ''' <summary>
    ''' Links the own company to a client and returns the link's ID, which calls store as
    ''' CompanyTradeAsID.
    ''' </summary>
    Private Shared Function TradeAs(ByVal lngOwn As Long, ByVal lngClient As Long) As Long
        Dim ta As New xCompanyTradeAs With {.CompanyID = lngOwn, .TradeAsID = lngClient}
        ta.Update()
        Return ta.CompanyTradeAsID
    End Function

    ''' <summary>Calls taken for two client companies, from a customer and a supplier, on three days of two months.</summary>
    Private Sub Setup()
        CreateSeeded()
        Dim lngOwn As Long = NewCompany("Own", "Default", False)
        m_lngAcme = NewCompany("Acme", "TradingAs", False)
        Dim lngAcme As Long = TradeAs(lngOwn, m_lngAcme), lngBeta As Long = TradeAs(lngOwn, NewCompany("Beta", "TradingAs", False))
        Dim lngSmith As Long = NewCompany("Smith Ltd", "Customer", True)
        m_lngParts = NewCompany("Parts Co", "Supplier", True)
        Dim web As New CallReferral With {.CallReferralSource = "Web"}
        web.Update()
        ' Status 1 reports as Completed and 3 as Pending, and referral 1 reports as None. The
        ' first call comes from the customer through m_lngAcme's link; the other two come from the
        ' supplier, one through each client.
        For Each c In {New Calls With {.CallDate = #11/10/2026 10:00:00 AM#, .CompanyTradeAsID = lngAcme, .CustomerID = lngSmith, .CallStatusID = 1, .CallReferralID = 1},
                       New Calls With {.CallDate = #12/5/2026 3:00:00 PM#, .CompanyTradeAsID = lngBeta, .CustomerID = m_lngParts, .CallStatusID = 3, .CallReferralID = web.CallReferralID},
                       New Calls With {.CallDate = #12/6/2026 9:00:00 AM#, .CompanyTradeAsID = lngAcme, .CustomerID = m_lngParts, .CallStatusID = 3, .CallReferralID = 1}}
            ' All calls share contact, enquiry type, priority and users, so only date, company,
            ' status and referral split the report rows.
            c.ContactID = 1 : c.CallEnquiryTypeID = 1 : c.CallPriorityID = 1 : c.UserID = 1 : c.CallTakenByUserID = 1
            c.Update()
        Next
    End Sub

    ''' <summary>Clicks the run button; returns the message boxes' texts and the viewer's rows ("a|b|c"), Nothing when no viewer opened.</summary>
    Private Shared Function Run(ByVal btn As Button, ByRef texts As List(Of String)) As String()
        texts = Answer(Sub() btn.PerformClick())
        ' SingleOrDefault fails when two viewers are open, which is why each viewer is closed
        ' before returning.
        Dim viewer As frmReportViewer = Application.OpenForms.OfType(Of frmReportViewer).SingleOrDefault
        If viewer Is Nothing Then Return Nothing
        ' The viewer's rows are read from a DataGridView named "Rows" inside crvReport.
        Dim table As DataTable = CType(viewer.crvReport.Controls("Rows"), DataGridView).DataSource
        viewer.Close()
        Return table.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToArray
    End Function

    <Fact>
    Public Sub PerformanceReportCountsACompanysCallsPerUserAndStatusAndRefusesBadInput()
        Dim texts As List(Of String) = Nothing
        CreateSeeded()
        Using frmNoCompanies As New frmReportCallPerformance
            frmNoCompanies.Show()
            ' With no companies saved, the run is refused and no viewer opens.
            Assert.Null(Run(frmNoCompanies.btnRunReport, texts))
            Assert.Equal({"Please select a Company"}, texts)
        End Using

        Setup()
        Dim frm As New frmReportCallPerformance
        frm.Show()
        frm.dtPkStartDate.Value = #11/1/2026#
        frm.dtPkEndDate.Value = #12/31/2026 10:00:00 AM#
        frm.cbxCompany.SelectedValue = CStr(m_lngAcme)
        ' The client company's two calls give one row for each status, grouped by user.
        Assert.Equal({"admin|Completed|1", "admin|Pending|1"}, Run(frm.btnRunReport, texts))
        ' A caller's company counts its calls too.
        frm.cbxCompany.SelectedValue = CStr(m_lngParts)
        Assert.Equal({"admin|Pending|2"}, Run(frm.btnRunReport, texts))

        frm.dtPkStartDate.Value = #1/1/2027#
        Assert.Null(Run(frm.btnRunReport, texts))
        Assert.Equal({"Start DateTime is greater than End Date Time !"}, texts)
        frm.Close()
    End Sub

    <Fact>
    Public Sub ContactTypeReportCountsCallsByCallerTypeFromStartOfFirstDayToEndOfLast()
        Setup()
        Dim texts As List(Of String) = Nothing
        Dim frm As New frmReportContactTypeCall
        frm.Show()
        frm.dtPkStartDate.Value = #11/10/2026 11:00:00 AM#
        frm.dtPkEndDate.Value = #12/5/2026 8:00:00 AM#
        ' The start falls an hour after the first call and the end seven hours before the second,
        ' yet both count because the range widens to whole days; the third call, a day later, is
        ' left out.
        Assert.Equal({"Customer|1", "Supplier|1"}, Run(frm.btnRunReport, texts))
        frm.Close()
    End Sub

    <Fact>
    Public Sub ReferralReportCountsBySourceAndSelectAllTakesEveryDate()
        Setup()
        Dim texts As List(Of String) = Nothing
        Dim frm As New frmReportReferral
        frm.Show()
        frm.dtPkStartDate.Value = #12/1/2026#
        frm.dtPkEndDate.Value = #12/31/2026#
        ' December holds one call from each referral; with Select All the earlier call with
        ' referral 1 counts too, making None 2.
        Assert.Equal({"None|1", "Web|1"}, Run(frm.btnRunReport, texts))
        frm.chkSelectAll.Checked = True
        Assert.Equal({"None|2", "Web|1"}, Run(frm.btnRunReport, texts))
        frm.Close()
    End Sub

    <Fact>
    Public Sub MonthlyReportCoversWholeMonthsAndRefusesAStartMonthAfterTheEnd()
        Setup()
        Dim texts As List(Of String) = Nothing
        Dim frm As New frmReportMonthlyContactType
        frm.Show()
        frm.dtPkStartDate.Value = #11/15/2026#
        frm.dtPkEndDate.Value = #12/3/2026#
        ' The range widens to the whole start and end months, taking in the calls later in the end
        ' month; the widened bounds are left in the two global dates.
        Assert.Equal({"2026|11|Customer|1", "2026|12|Supplier|2"}, Run(frm.btnRun, texts))
        Assert.Equal({#11/1/2026#, #12/31/2026 11:59:59 PM#}, {ApplicationVariables.gCallStartDate, ApplicationVariables.gCallEndDate})

        ' Months are compared, so a start month after the end month is refused.
        frm.dtPkStartDate.Value = #1/15/2027#
        Assert.Null(Run(frm.btnRun, texts))
        Assert.Equal({"Start Date can not be greater than End Date!"}, texts)
        frm.Close()
    End Sub
End Class
