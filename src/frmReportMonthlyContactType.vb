' Collects a month range for the monthly contact-type report, turns it into whole-month boundary
' times in shared globals, and opens the report viewer. Load sets the picker defaults first. The
' run button validates the range before writing the globals, so the globals keep their earlier
' values whenever validation fails.
Partial Public Class frmReportMonthlyContactType

    Public Sub New()
        InitializeComponent()
        ' Click is wired here instead of with a Handles clause, so adding Handles to btnRun_Click
        ' as well would make it run twice per click.
        AddHandler btnRun.Click, AddressOf btnRun_Click
    End Sub

#Region "Form Events"

    Private Sub frmReportMonthlyContactType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.InitSearchCriteria()

        gRptFileName = "Reports\rptMonthlyContactTypeCall.rpt"

        ' This runs after InitSearchCriteria, so it replaces that method's six-month-back default
        ' with one month back.
        dtPkStartDate.Value = Today.AddMonths(-1)
    End Sub

    Private Sub btnRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not ValidateInput() Then Exit Sub

        ' From the first day of the start month 00:00:00 to the last day of the end month 23:59:59.
        gCallStartDate = New Date(dtPkStartDate.Value.Year, dtPkStartDate.Value.Month, 1)
        ' Day 1 of the end month, plus one month, minus one second; an April end month gives 30
        ' April 23:59:59, whatever the month's length.
        gCallEndDate = New Date(dtPkEndDate.Value.Year, dtPkEndDate.Value.Month, 1).AddMonths(1).AddSeconds(-1)

        Dim frm As New frmReportViewer
        frm.Show()
    End Sub

#End Region

#Region "Private Methods"
    Private Sub InitSearchCriteria()
        dtPkStartDate.Value = Today.AddMonths(-6)
        dtPkEndDate.Value = Today

        dtPkStartDate.Format = DateTimePickerFormat.Custom
        dtPkStartDate.CustomFormat = "MMMM yyyy"

        dtPkEndDate.Format = DateTimePickerFormat.Custom
        dtPkEndDate.CustomFormat = "MMMM yyyy"
    End Sub
    Private Function ValidateInput() As Boolean
        Dim blValidInput As Boolean = True
        Dim tsStartEndDateDiff As New TimeSpan

        tsStartEndDateDiff = dtPkStartDate.Value.Subtract(dtPkEndDate.Value)

        ' Positive only when the start is later than the end; equal values pass.
        If tsStartEndDateDiff.TotalHours > 0 Then
            blValidInput = False
            MsgBox("Start Date can not be greater than End Date!", MsgBoxStyle.Critical, "Invalid Date")

            ' After a rejection both pickers go back to today, so the user must choose the range
            ' again.
            dtPkStartDate.Value = Today
            dtPkEndDate.Value = Today
        End If

        Return blValidInput
    End Function

#End Region
End Class
