''' <summary>
''' The command bar under a list screen's grid: New, Edit, Delete and Refresh. Each screen hides
''' the commands it has no use for and handles the events of the others.
''' </summary>
Public Class ucGridNav
    Inherits UserControl

    Public Event NewClick As EventHandler
    Public Event EditClick As EventHandler
    Public Event DeleteClick As EventHandler
    Public Event RefreshClick As EventHandler

    Public ReadOnly btnNew As New Button With {.Text = "New", .Width = 75}
    Public ReadOnly btnEdit As New Button With {.Text = "Edit", .Width = 75}
    Public ReadOnly btnDelete As New Button With {.Text = "Delete", .Width = 75}
    Public ReadOnly btnRefresh As New Button With {.Text = "Refresh", .Width = 75}

    Public Sub New()
        Dim pnl As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .WrapContents = False}
        pnl.Controls.AddRange(New Control() {btnNew, btnEdit, btnDelete, btnRefresh})
        Controls.Add(pnl)
        Size = New Size(340, 32)
        AddHandler btnNew.Click, Sub(s, e) RaiseEvent NewClick(Me, e)
        AddHandler btnEdit.Click, Sub(s, e) RaiseEvent EditClick(Me, e)
        AddHandler btnDelete.Click, Sub(s, e) RaiseEvent DeleteClick(Me, e)
        AddHandler btnRefresh.Click, Sub(s, e) RaiseEvent RefreshClick(Me, e)
    End Sub
End Class
