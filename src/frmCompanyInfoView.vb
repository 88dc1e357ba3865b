Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' The program's own company (company type "Default", created on the first save) with its
''' details, and the client companies it trades as: the names the log-calls screen takes calls for.
''' </summary>
Public Class frmCompanyInfoView

    ''' <summary>
    ''' The form this view opens in; on load, its window state and height set this form's.
    ''' </summary>
    Private frmParent As Form
    Private m_objCompany As PhoneMonitoringBO.xCompanies

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Only this constructor loads the company and the trade-as list; the parameterless one shows
    ''' an empty form.
    ''' </summary>
    Public Sub New(ByRef frm As Form)
        InitializeComponent()
        InitFormData()
        frmParent = frm
    End Sub

    Private Sub frmCompanyInfoView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.WindowState = If(frmParent.WindowState = FormWindowState.Maximized, FormWindowState.Maximized, FormWindowState.Normal)
        ' The trade-as box gets the parent's height less the three boxes above it and 140 pixels.
        ' A parent 900 high with boxes of 100, 150 and 200 gives 310.
        UltraGroupBox4.Size = New Size(UltraGroupBox4.Width, frmParent.Size.Height - UltraGroupBox1.Height - UltraGroupBox2.Height - UltraGroupBox3.Height - 140)
    End Sub

    Private Sub InitFormData()
        BindCombo(cboState, StateGetDataset(""))
        BindCombo(cboCountry, CountryGetDataset("", ""))
        ' The fields are copied from the own company once, here, and btnSave_Click writes them
        ' back into this same object.
        m_objCompany = GetOwnCompany()
        With m_objCompany
            txtName.Text = .CompanyName
            txtPhone.Text = .CompanyPhone
            txtFax.Text = .CompanyFax
            txtEmail.Text = .CompanyEmail
            txtWebsite.Text = .CompanyWebsite
            txtAddress.Text = .CompanyAddress
            txtSuburb.Text = .CompanySuburb
            txtPostCode.Text = .CompanyPostCode
            cboState.Value = .StateID
            cboCountry.Value = .CountryID
        End With
        LoadTradeAs()
    End Sub

    ''' <summary>Binds an (ID, ..., name) list to a combo.</summary>
    Private Shared Sub BindCombo(ByVal cbo As UltraCombo, ByVal ds As DataSet)
        ' The first column is the key and the last is the shown name. CountryGetDataset's
        ' (CountryID, CountryCode, CountryDescription) keeps CountryID and shows
        ' CountryDescription. The members are set before the data source so the binding uses them.
        cbo.ValueMember = ds.Tables(0).Columns(0).ColumnName
        cbo.DisplayMember = ds.Tables(0).Columns(ds.Tables(0).Columns.Count - 1).ColumnName
        cbo.DataSource = ds
        cbo.DataBind()
    End Sub

    Private Sub LoadTradeAs()
        ' A fresh query each time, so adds and removes show at once.
        dgTradeAs.DataSource = CompanyTradeAsGetDataset()
        dgTradeAs.DataBind()
    End Sub

    Private Sub dgTradeAs_InitializeLayout(ByVal sender As Object, ByVal e As InitializeLayoutEventArgs) Handles dgTradeAs.InitializeLayout
        ' The ID column is hidden but stays in the row, where btnRemoveTradeAs_Click reads it.
        dgTradeAs.DisplayLayout.Bands(0).Columns("CompanyTradeAsID").Hidden = True
        dgTradeAs.DisplayLayout.Bands(0).Columns("CompanyName").Header.Caption = "Trading As"
    End Sub

    Private Sub SetTextResult(ByVal strText As String, ByVal color As Color)
        lblErrorInfo.ForeColor = color
        lblErrorInfo.Text = strText
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The colour is set before the check, so a field filled in after an error turns white
        ' again.
        txtName.Appearance.BackColor = If(txtName.Text.Trim = "", Color.Red, Color.White)
        If txtName.Text.Trim = "" Then
            SetTextResult("Please enter the company name.", Color.Red)
            Exit Sub
        End If
        With m_objCompany
            .CompanyName = txtName.Text.Trim
            .CompanyPhone = txtPhone.Text
            .CompanyFax = txtFax.Text
            .CompanyEmail = txtEmail.Text
            .CompanyWebsite = txtWebsite.Text
            .CompanyAddress = txtAddress.Text
            .CompanySuburb = txtSuburb.Text
            .CompanyPostCode = txtPostCode.Text
            ' An empty combo gives Nothing, which is stored as 0.
            .StateID = CLng(If(cboState.Value, 0))
            .CountryID = CLng(If(cboCountry.Value, 0))
            .Update()
        End With
        SetTextResult("Company details saved.", Color.Green)
    End Sub

    Private Sub btnAddTradeAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddTradeAs.Click
        txtTradeAs.Appearance.BackColor = If(txtTradeAs.Text.Trim = "", Color.Red, Color.White)
        ' A CompanyID of 0 is taken to mean the own company has not been saved, and a trade-as
        ' needs its ID.
        If m_objCompany.CompanyID = 0 Then
            SetTextResult("Please save the company details first.", Color.Red)
        ElseIf txtTradeAs.Text.Trim = "" Then
            SetTextResult("Please enter the trading-as name.", Color.Red)
        Else
            TradeAsAdd(m_objCompany.CompanyID, txtTradeAs.Text.Trim)
            txtTradeAs.Text = ""
            ' An empty text clears any earlier message.
            SetTextResult("", Color.Red)
            LoadTradeAs()
        End If
    End Sub

    Private Sub btnRemoveTradeAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveTradeAs.Click
        ' ActiveRow is Nothing when no grid row is selected.
        If IsNothing(dgTradeAs.ActiveRow) Then
            SetTextResult("Please select a trading-as name.", Color.Red)
        ElseIf MsgBox("Remove the selected trading-as name?", MsgBoxStyle.OkCancel, "Remove") = MsgBoxResult.Ok Then
            ' The text TradeAsRemove returns is shown as the result in red, and the list reloads
            ' after it either way.
            SetTextResult(TradeAsRemove(CLng(dgTradeAs.ActiveRow.Cells("CompanyTradeAsID").Value)), Color.Red)
            LoadTradeAs()
        End If
    End Sub

End Class
