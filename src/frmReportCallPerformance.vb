' Lets the user pick a company and a date range for the call performance report, then opens the
' report viewer. Load fills the company list, sets the report file and default dates, and the
' combo and picker change handlers keep gSelectedCompany, gSelectedCompanyID, gCallStartDate and
' gCallEndDate in step with the controls. The run button checks these values before showing
' frmReportViewer.
Imports PhoneMonitoringBF
Imports System.Windows.Forms.Form

Public Class frmReportCallPerformance

    Private Sub frmReportCallPerformance_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        PopulateCompanyCombo()
        gCallStartDate = Format(Today.Date, "yyyy-MM-dd 00:00:00")
        gCallEndDate = Format(Today.Date, "yyyy-MM-dd 23:59:59")
        ClearCompanySelection()
        gRptFileName = "Reports\rptCallPerformance.rpt"
        ' If this changes the picker's value, its ValueChanged handler replaces the gCallStartDate
        ' set above with the start of the day a month back.
        dtPkStartDate.Value = Date.Today.AddMonths(-1)

        If cbxCompany.Items.Count > 0 Then
            ' The selection is copied into the globals directly here rather than left to the
            ' change event.
            cbxCompany.SelectedIndex = 0
            gSelectedCompany = cbxCompany.Text
            gSelectedCompanyID = cbxCompany.SelectedValue.ToString
        End If


    End Sub

    Private Sub PopulateCompanyCombo()
        Dim CompanyDS As New PhoneMonitoringBF.xCompaniesDataSet
        Dim CompanyTA As New xCompaniesDataAdapter
        CompanyTA.Fill(CompanyDS)
        ' Rows are copied into a plain two-column table so the combo can show names and use IDs as
        ' its value.
        Dim dTable As New DataTable
        dTable.Columns.Add("CompanyName", GetType(String))
        dTable.Columns.Add("CompanyID", GetType(String))

        Dim newrow As DataRow
        For Each resultrow As DataRow In CompanyDS.Tables(0).Rows
            newrow = dTable.NewRow
            newrow("CompanyID") = resultrow("CompanyID")
            newrow("CompanyName") = resultrow("CompanyName")
            dTable.Rows.Add(newrow)
        Next

        With Me.cbxCompany
            .DropDownStyle = ComboBoxStyle.DropDownList
            .DataSource = dTable
            .DisplayMember = "CompanyName"
            .ValueMember = "CompanyID"
        End With

    End Sub

    Private Sub btnRunReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRunReport.Click

        Dim vIsFormValid As Boolean = True

        If gSelectedCompany.Length = 0 Or cbxCompany.SelectedIndex = -1 Then
            vIsFormValid = False
            MsgBox("Please select a Company", vbCritical, "Error Data")
        End If

        Dim CallTimeSpan As TimeSpan = New TimeSpan
        Dim StartDate As Date = dtPkStartDate.Value

        ' Start minus end: a start one day after the end gives +24 hours and is rejected, while
        ' equal values give zero and pass.
        CallTimeSpan = StartDate.Subtract(dtPkEndDate.Value)

        If CallTimeSpan.TotalHours > 0 Then
            vIsFormValid = False
            MsgBox("Start DateTime is greater than End Date Time !", vbCritical, "Invalid Date")
        End If


        If vIsFormValid = True Then
            Dim dlg As New frmReportViewer
            dlg.Show()
        End If
    End Sub

    Private Sub cbxCompany_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxCompany.SelectedIndexChanged
        ' While the combo is being bound, SelectedValue can be Nothing, and the empty Catch then
        ' leaves the previous globals unchanged.
        Try
            gSelectedCompany = cbxCompany.Text
            gSelectedCompanyID = cbxCompany.SelectedValue.ToString
        Catch ex As Exception

        End Try

    End Sub


    Private Sub dtPkStartDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtPkStartDate.ValueChanged
        ' The picker's time is dropped so the range starts at midnight, and with the end handler's
        ' 23:59:59 both end days are fully included.
        gCallStartDate = Format(dtPkStartDate.Value.Date, "yyyy-MM-dd 00:00:00")
    End Sub

    Private Sub dtPkEndDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtPkEndDate.ValueChanged
        gCallEndDate = Format(dtPkEndDate.Value.Date, "yyyy-MM-dd 23:59:59")
    End Sub

End Class
