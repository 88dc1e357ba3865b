''' <summary>
''' Collects a day range and a select-all flag for the referral report and keeps them in shared
''' globals that update as each control changes, then opens the report viewer. Load sets the range
''' to all of today before moving the start picker back. Each date change rewrites its bound and
''' clears select-all, while the run button only checks the order of the dates.
''' </summary>
Public Class frmReportReferral

#Region "Form Events"
    Private Sub frmReportReferral_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        gCallStartDate = CDate(Format(Today.Date, "yyyy-MM-dd 00:00:00"))
        gCallEndDate = CDate(Format(Today.Date, "yyyy-MM-dd 23:59:59"))
        ClearCompanySelection()

        gRptFileName = "Reports\rptReferral.rpt"
        gSelectAll = False

        ' When this actually changes the value, it raises dtPkStartDate_ValueChanged, which
        ' replaces today's midnight start with the date one month back.
        dtPkStartDate.Value = Today.AddMonths(-1)
    End Sub

    Private Sub btnRunReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRunReport.Click
        Dim blValidInput As Boolean = True
        Dim tsStartEndDateDiff As New TimeSpan

        tsStartEndDateDiff = dtPkStartDate.Value.Subtract(dtPkEndDate.Value)

        ' A rejected range leaves the pickers and globals unchanged.
        If tsStartEndDateDiff.TotalHours > 0 Then
            blValidInput = False
            MsgBox("Start DateTime is greater than End Date Time !", MsgBoxStyle.Critical, "Invalid Date")
        End If

        If blValidInput = True Then
            Dim frm As New frmReportViewer
            frm.Show()
        End If
    End Sub

    Private Sub chkSelectAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelectAll.CheckedChanged
        If chkSelectAll.Checked Then
            gSelectAll = True
        Else
            gSelectAll = False
        End If
    End Sub

    Private Sub dtPkStartDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtPkStartDate.ValueChanged
        ' Time of day is dropped so the range begins at midnight.
        gCallStartDate = CDate(Format(dtPkStartDate.Value.Date, "yyyy-MM-dd 00:00:00"))

        If chkSelectAll.Checked Then
            chkSelectAll.Checked = False
            gSelectAll = False
        End If
    End Sub

    Private Sub dtPkEndDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtPkEndDate.ValueChanged
        ' The end bound becomes the last second of the chosen day.
        gCallEndDate = CDate(Format(dtPkEndDate.Value.Date, "yyyy-MM-dd 23:59:59"))

        If chkSelectAll.Checked Then
            chkSelectAll.Checked = False
            gSelectAll = False
        End If
    End Sub

#End Region

End Class
