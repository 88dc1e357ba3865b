' Lists the current user's messages in a grid and shows the activated row's title, body and
' completed flag in a detail panel. From there the user can search, mark a message completed or
' unprocessed, delete the selected rows, reply, or write a new message. The constructor that takes
' a parent form loads all messages before Load runs, and Load sizes the layout from that parent.
' Status changes are saved through the CallMessage object, and the grid's Status cell is kept
' matching what was saved. The frm field holds the current compose or reply dialog, and the
' previous one is disposed before each new one opens.
Imports PhoneMonitoringBO


Imports Infragistics.Win.UltraWinGrid

Public Class frmMessageInbox

    'Common Section
    Private frm As Form
    ''' <summary>
    ''' Parent whose window state and height Load copies; only the constructor taking a form sets
    ''' it.
    ''' </summary>
    Private frmParent As Form
    '-----------------------

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' The grid is filled and the start date set before the parent is stored, so the form has data
    ''' before Load runs.
    ''' </summary>
    Public Sub New(ByRef frm As Form)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitFormData()
        frmParent = frm
    End Sub



    Private Sub frmMessageInbox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblErrorInfo.Text = ""
        If frmParent.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Maximized
            ' Grid box height is the parent height minus the top and bottom boxes and a fixed 135
            ' margin; a 900 parent with boxes of 100 and 80 gives 585.
            UltraGroupBox2.Size = New Size(UltraGroupBox2.Size.Width, frmParent.Size.Height - UltraGroupBox1.Height - UltraGroupBox6.Height - 135)
        Else
            Me.WindowState = FormWindowState.Normal
            UltraGroupBox2.Size = New Size(UltraGroupBox2.Size.Width, frmParent.Size.Height - UltraGroupBox1.Height - UltraGroupBox6.Height - 135)
        End If
    End Sub

    ''' <summary>
    ''' Fills the detail panel from the hidden Message cell and the Title cell of the activated row;
    ''' any error is swallowed, leaving the earlier panel values.
    ''' </summary>
    Private Sub dgMessages_AfterRowActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgMessages.AfterRowActivate

        If Not IsNothing(dgMessages.ActiveRow) Then
            With dgMessages.ActiveRow
                Try
                    txtMessage.Text = Convert.ToString(.Cells("Message").Value)
                    lblTitle.Text = Convert.ToString(.Cells("Title").Value)
                    ' Compared in lower case, so any capitalisation of completed ticks the box.
                    If Convert.ToString(.Cells("Status").Value).ToLower = "completed" Then
                        cbxCompleted.Checked = True
                    Else
                        cbxCompleted.Checked = False
                    End If
                Catch ex As Exception

                End Try


            End With
        End If


    End Sub

    ''' <summary>
    ''' Also fires when code sets Checked, as row activation does, so activating a row can write
    ''' that row's current status back to the database.
    ''' </summary>
    Private Sub cbxCompleted_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxCompleted.CheckedChanged
        If Not IsNothing(dgMessages.ActiveRow) Then
            With dgMessages.ActiveRow
                ' Kept so the catch block can restore the cell when the save fails.
                Dim objOldStatus As Object = .Cells("Status").Value
                Try


                    ' MessageID goes through its string form into a Long; a non-numeric value
                    ' throws into the catch.
                    Dim lngMessageID As Long = CLng((.Cells("MessageID").Value).ToString)
                    Dim objMessage As CallMessage = GetCallMessage(lngMessageID)
                    If cbxCompleted.Checked Then


                        ' The status ID is looked up by name on each change rather than cached.
                        objMessage.CallStatusID = GetCallStatus("Completed").CallStatusID
                        .Cells("Status").Value = "Completed"
                    Else

                        objMessage.CallStatusID = GetCallStatus("Unprocessed").CallStatusID
                        .Cells("Status").Value = "Unprocessed"
                    End If

                    ' The cell is already updated here; only a throw from this save or an earlier
                    ' step reverts it.
                    objMessage.Update()
                Catch ex As Exception
                    ' Nothing was saved, so the cell shows the status it had.
                    .Cells("Status").Value = objOldStatus
                    SetTextResult("Error: " & ex.Message, Color.Red)
                End Try

            End With

        Else
            SetTextResult("Please Select Message!", Color.Red)
            ' Clearing the box re-enters this handler, which takes this branch again and stops
            ' because the box is already clear.
            cbxCompleted.Checked = False
        End If

    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' The dates are round-tripped through strings before the search; the last argument is 0
        ' when neither status filter is chosen.
        dgMessages.DataSource = SearchMessage(ApplicationVariables.CurrentUser.UserID, cbxIsUseDateRange.Checked, DateTime.Parse(CStr(dtpStart.Value)), DateTime.Parse(CStr(dtpEnd.Value)), txtKeyword.Text, GetMessageStatusID)
        dgMessages.DataBind()
    End Sub

    ''' <summary>
    ''' Column keys must match the bound data's member names, otherwise the lookup fails; IDs, the
    ''' message body and row helper columns are hidden.
    ''' </summary>
    Private Sub dgMessages_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles dgMessages.InitializeLayout

        dgMessages.DisplayLayout.Bands(0).Columns("StatusID").Hidden = True
        dgMessages.DisplayLayout.Bands(0).Columns("FromUserID").Hidden = True
        dgMessages.DisplayLayout.Bands(0).Columns("ToUserID").Hidden = True
        dgMessages.DisplayLayout.Bands(0).Columns("ToUser").Hidden = True
        dgMessages.DisplayLayout.Bands(0).Columns("vwMessageDataSet").Hidden = True
        dgMessages.DisplayLayout.Bands(0).Columns("vwMessageRow").Hidden = True
        dgMessages.DisplayLayout.Bands(0).Columns("Message").Hidden = True
        dgMessages.DisplayLayout.Bands(0).Columns("MessageID").Hidden = True
        ' With ResizeAllColumns the widths below act as relative sizes scaled to fill the grid.
        dgMessages.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        dgMessages.DisplayLayout.Bands(0).Columns("Title").Width = 320
        dgMessages.DisplayLayout.Bands(0).Columns("MessageDate").Width = 90
        dgMessages.DisplayLayout.Bands(0).Columns("FromUser").Width = 70
        dgMessages.DisplayLayout.Bands(0).Columns("Status").Width = 70
        dgMessages.DisplayLayout.Bands(0).Columns("MessageDate").Header.Caption = "Message Date"
        dgMessages.DisplayLayout.Bands(0).Columns("FromUser").Header.Caption = "From"
        ' Day-first date with a 12-hour clock and AM/PM marker.
        dgMessages.DisplayLayout.Bands(0).Columns("MessageDate").Format = "dd/MM/yy hh:mm tt"

    End Sub

    Private Sub UltraExplorerBar1_ItemClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick

        ' Keys come from the explorer bar items; any other key does nothing.
        Select Case e.Item.Key

            Case "GeneralNewMessage"
                NewMessage()
            Case "GeneralDelete"
                DeleteMessage()
            Case "GeneralReply"
                Reply()
        End Select


    End Sub

    Private Sub InitFormData()
        InitDgMessage()
        ' Search starts one week back by default; the end picker keeps its designer value.
        dtpStart.DateTime = Date.Now.AddDays(-7)
    End Sub

    Private Sub InitDgMessage()
        ' Resets the filter so a later search ignores status until the user picks one.
        rdbAnyStatus.Checked = True
        dgMessages.DataSource = GetMessageViewListAll(ApplicationVariables.CurrentUser.UserID)
        dgMessages.DataBind()
    End Sub

    Private Sub NewMessage()

        If Not IsNothing(frm) Then
            frm.Dispose()
        End If
        frm = New frmMessageNew

        ' Modal; the grid is not reloaded after it closes.
        frm.ShowDialog()
    End Sub

    Private Sub DeleteMessage()
        Dim lngID As Long = 0
        Dim result As Boolean = True
        ' Acts on selected rows, not the active row.
        If dgMessages.Selected.Rows.Count > 0 Then
            If MsgBox("Are you sure to delete selected Message?", MsgBoxStyle.OkCancel, "Delete Message") = MsgBoxResult.Ok Then

                Dim rwSelected As UltraGridRow
                Dim iRowSelected As RowEnumerator = dgMessages.Selected.Rows.GetEnumerator
                ' Each row is deleted on its own; a failure does not stop the loop, but it leaves
                ' result False.
                While iRowSelected.MoveNext
                    rwSelected = iRowSelected.Current
                    With rwSelected

                        Try

                            lngID = CLng(.Cells("MessageID").Value)

                            If clsDatabaseFunctions.DeleteMessage(lngID) Then
                                ' Hidden rather than removed, so the enumeration stays intact; the
                                ' detail panel is cleared since the shown message may be gone.
                                .Hidden = True
                                dgMessages.ActiveRow = Nothing
                                lblTitle.Text = ""
                                cbxCompleted.Checked = False
                                txtMessage.Text = ""
                            Else
                                result = False
                            End If
                        Catch
                            SetTextResult("Failed to delete Message(s).", Color.Red)
                            result = False
                        End Try
                    End With
                End While

                ' The success text appears only when every deletion succeeded; a plain False
                ' return shows no message at all.
                If result Then SetTextResult("Message(s) Deleted.", Color.Green)

            End If
        Else
            MsgBox("Please select Message(s) to delete" & ControlChars.NewLine & "Click on Row's Button" & ControlChars.NewLine & "Use 'Ctrl' key to select multiple rows", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Delete Message")
        End If
    End Sub

    Private Sub Reply()

        If Not IsNothing(dgMessages.ActiveRow) Then

            With dgMessages.ActiveRow
                Try

                    If Not IsNothing(frm) Then
                        frm.Dispose()
                    End If
                    ' Passing the message ID opens the dialog as a reply to that message.
                    frm = New frmMessageNew(CLng((.Cells("MessageID").Value).ToString))
                    frm.ShowDialog()
                Catch ex As Exception
                    SetTextResult("Failed to Load.", Color.Red)
                End Try
            End With
        Else
            SetTextResult("Please Select Message!", Color.Red)
        End If

    End Sub

    ''' <summary>
    ''' 0 unless the Completed or Unprocessed option is chosen.
    ''' </summary>
    Private Function GetMessageStatusID() As Long
        GetMessageStatusID = 0
        If rdbCompleted.Checked Then
            GetMessageStatusID = GetCallStatus("Completed").CallStatusID
        ElseIf rdbUnprocesed.Checked Then
            GetMessageStatusID = GetCallStatus("Unprocessed").CallStatusID
        End If
    End Function


    Private Sub SetTextResult(ByVal strText As String, ByVal color As Color)

        lblErrorInfo.ForeColor = color
        lblErrorInfo.Text = strText
        ' Places the label under the grid box, 130 pixels in from its right edge and 5 pixels
        ' below it.
        lblErrorInfo.Location = New Point(UltraGroupBox2.Width - 130, UltraGroupBox2.Location.Y + UltraGroupBox2.Height + 5)
    End Sub
End Class
