' Sets the report file and the shared call date range for the contact-type call report, then opens
' frmReportViewer on demand. The pickers' change handlers keep gCallStartDate and gCallEndDate at
' whole-day bounds.
Imports PhoneMonitoringBF

Public Class frmReportContactTypeCall

    Private Sub frmReportContactTypeCall_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gCallStartDate = Format(Today.Date, "yyyy-MM-dd 00:00:00")
        gCallEndDate = Format(Today.Date, "yyyy-MM-dd 23:59:59")
        gRptFileName = "Reports\rptContactTypeCall.rpt"
        dtPkStartDate.Value = Date.Today.AddMonths(-1)


    End Sub


    ''' <summary>
    ''' No date-order check is made here, so the viewer opens with whatever range the globals hold.
    ''' </summary>
    Private Sub btnRunReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRunReport.Click
        Dim dlg As New frmReportViewer
        dlg.Show()

    End Sub


    Private Sub dtPkStartDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtPkStartDate.ValueChanged
        gCallStartDate = Format(dtPkStartDate.Value.Date, "yyyy-MM-dd 00:00:00")
    End Sub

    Private Sub dtPkEndDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtPkEndDate.ValueChanged
        gCallEndDate = Format(dtPkEndDate.Value.Date, "yyyy-MM-dd 23:59:59")
    End Sub

End Class
