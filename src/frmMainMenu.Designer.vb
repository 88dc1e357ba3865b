<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainMenu
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarItem1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem5 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim UltraExplorerBarItem6 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim UltraExplorerBarItem7 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim UltraExplorerBarGroup2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarItem8 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem9 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem10 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem11 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem12 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem13 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem14 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarGroup3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarItem15 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem16 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem17 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem18 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarGroup4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarItem19 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem20 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem21 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarGroup5 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarItem22 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem23 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem24 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem25 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarGroup6 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarItem26 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarGroup7 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarItem27 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem28 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainMenu))
        Dim UltraDesktopAlertButton3 As Infragistics.Win.Misc.UltraDesktopAlertButton = New Infragistics.Win.Misc.UltraDesktopAlertButton
        Dim UltraDesktopAlertButton2 As Infragistics.Win.Misc.UltraDesktopAlertButton = New Infragistics.Win.Misc.UltraDesktopAlertButton
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.MenuStrip = New System.Windows.Forms.MenuStrip
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.DBSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.DeactivateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.LogoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.exMainMenu = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
        Me.notifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.alertWindow = New Infragistics.Win.Misc.UltraDesktopAlert(Me.components)
        Me._frmMainMenu_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.toolbarManager = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._frmMainMenu_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmMainMenu_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmMainMenu_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.popUpMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mitOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.mitDBSettings = New System.Windows.Forms.ToolStripMenuItem
        Me.mitLogOut = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.DeactivateToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.mitAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mitExit = New System.Windows.Forms.ToolStripMenuItem
        Me.UltraToolbarsDockArea1 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.UltraToolbarsDockArea2 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.UltraToolbarsDockArea3 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.UltraToolbarsDockArea4 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.UltraToolbarsDockArea8 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.UltraToolbarsDockArea7 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.UltraToolbarsDockArea6 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.UltraToolbarsDockArea5 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.alertNewMessage = New Infragistics.Win.Misc.UltraDesktopAlert(Me.components)
        Me.UltraToolbarsDockArea9 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.UltraToolbarsDockArea10 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.UltraToolbarsDockArea11 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.UltraToolbarsDockArea12 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.SplitContainer1_Fill_Panel = New System.Windows.Forms.Panel
        Me.MenuStrip.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.exMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.alertWindow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.toolbarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popUpMenu.SuspendLayout()
        CType(Me.alertNewMessage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.HelpMenu})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(1022, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DBSettingsToolStripMenuItem, Me.ToolStripSeparator3, Me.DeactivateToolStripMenuItem, Me.ToolStripSeparator5, Me.LogoutToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileMenu.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(37, 20)
        Me.FileMenu.Text = "&File"
        '
        'DBSettingsToolStripMenuItem
        '
        Me.DBSettingsToolStripMenuItem.Name = "DBSettingsToolStripMenuItem"
        Me.DBSettingsToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.DBSettingsToolStripMenuItem.Text = "Database Settings"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(175, 6)
        '
        'DeactivateToolStripMenuItem
        '
        Me.DeactivateToolStripMenuItem.Name = "DeactivateToolStripMenuItem"
        Me.DeactivateToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.DeactivateToolStripMenuItem.Text = "Deactivate Program"
        Me.DeactivateToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(175, 6)
        Me.ToolStripSeparator5.Visible = False
        '
        'LogoutToolStripMenuItem
        '
        Me.LogoutToolStripMenuItem.Name = "LogoutToolStripMenuItem"
        Me.LogoutToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.LogoutToolStripMenuItem.Text = "&Logout"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator8, Me.AboutToolStripMenuItem})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(44, 20)
        Me.HelpMenu.Text = "&Help"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(116, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.AboutToolStripMenuItem.Text = "&About ..."
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 24)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.exMainMenu)
        Me.SplitContainer1.Size = New System.Drawing.Size(1022, 712)
        Me.SplitContainer1.SplitterDistance = 184
        Me.SplitContainer1.TabIndex = 9
        '
        'exMainMenu
        '
        Me.exMainMenu.Dock = System.Windows.Forms.DockStyle.Fill
        UltraExplorerBarItem1.Key = "Users"
        Appearance15.Image = Global.My.Resources.Resources.Users1
        UltraExplorerBarItem1.Settings.AppearancesLarge.Appearance = Appearance15
        UltraExplorerBarItem1.Text = "Users"
        UltraExplorerBarItem2.Key = "Company Information"
        Appearance1.Image = Global.My.Resources.Resources.Company_Info
        UltraExplorerBarItem2.Settings.AppearancesLarge.Appearance = Appearance1
        UltraExplorerBarItem2.Text = "Company Information"
        UltraExplorerBarItem2.Visible = True
        UltraExplorerBarItem3.Key = "Configurations"
        Appearance21.Image = Global.My.Resources.Resources.Configuration
        UltraExplorerBarItem3.Settings.AppearancesLarge.Appearance = Appearance21
        UltraExplorerBarItem3.Text = "Configurations"
        UltraExplorerBarItem4.Key = "Defaults"
        Appearance22.Image = Global.My.Resources.Resources._Default
        UltraExplorerBarItem4.Settings.AppearancesLarge.Appearance = Appearance22
        UltraExplorerBarItem4.Text = "Defaults"
        UltraExplorerBarItem5.Key = "Database Management"
        UltraExplorerBarItem5.Text = "Database Management"
        UltraExplorerBarItem5.Visible = False
        UltraExplorerBarItem6.Key = "Security"
        UltraExplorerBarItem6.Text = "Security"
        UltraExplorerBarItem6.Visible = False
        UltraExplorerBarItem7.Key = "Options"
        UltraExplorerBarItem7.Text = "Options"
        UltraExplorerBarItem7.Visible = False
        UltraExplorerBarGroup1.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem1, UltraExplorerBarItem2, UltraExplorerBarItem3, UltraExplorerBarItem4, UltraExplorerBarItem5, UltraExplorerBarItem6, UltraExplorerBarItem7})
        UltraExplorerBarGroup1.Key = "Administration"
        UltraExplorerBarGroup1.Text = "Administration"
        UltraExplorerBarItem8.Key = "Address Type"
        Appearance17.Image = Global.My.Resources.Resources.Address
        UltraExplorerBarItem8.Settings.AppearancesLarge.Appearance = Appearance17
        UltraExplorerBarItem8.Text = "Address Type"
        UltraExplorerBarItem9.Key = "Attachment Type"
        Appearance18.Image = Global.My.Resources.Resources.Attachment_Type
        UltraExplorerBarItem9.Settings.AppearancesLarge.Appearance = Appearance18
        UltraExplorerBarItem9.Text = "Attachment Type"
        UltraExplorerBarItem10.Key = "Company Type"
        Appearance19.Image = Global.My.Resources.Resources.Company_Type_2
        UltraExplorerBarItem10.Settings.AppearancesLarge.Appearance = Appearance19
        UltraExplorerBarItem10.Text = "Company Type"
        UltraExplorerBarItem11.Key = "Privileges"
        Appearance5.Image = Global.My.Resources.Resources.Privilege
        UltraExplorerBarItem11.Settings.AppearancesLarge.Appearance = Appearance5
        UltraExplorerBarItem11.Text = "Privileges"
        UltraExplorerBarItem12.Key = "Departments"
        Appearance6.Image = Global.My.Resources.Resources.Departments
        UltraExplorerBarItem12.Settings.AppearancesLarge.Appearance = Appearance6
        UltraExplorerBarItem12.Text = "Departments"
        UltraExplorerBarItem13.Key = "Salutation"
        Appearance7.Image = Global.My.Resources.Resources.Companies
        UltraExplorerBarItem13.Settings.AppearancesLarge.Appearance = Appearance7
        UltraExplorerBarItem13.Text = "Salutation"
        UltraExplorerBarItem14.Key = "Attachment"
        Appearance9.Image = Global.My.Resources.Resources.Attachment
        UltraExplorerBarItem14.Settings.AppearancesLarge.Appearance = Appearance9
        UltraExplorerBarItem14.Text = "Attachment"
        UltraExplorerBarItem14.Visible = False
        UltraExplorerBarGroup2.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem8, UltraExplorerBarItem9, UltraExplorerBarItem10, UltraExplorerBarItem11, UltraExplorerBarItem12, UltraExplorerBarItem13, UltraExplorerBarItem14})
        Appearance10.Image = Global.My.Resources.Resources.Save
        UltraExplorerBarGroup2.ItemSettings.AppearancesSmall.Appearance = Appearance10
        UltraExplorerBarGroup2.Key = "Maintenance"
        UltraExplorerBarGroup2.Text = "Maintenance"
        UltraExplorerBarGroup2.Visible = False
        UltraExplorerBarItem15.Key = "Performance Report"
        Appearance11.Image = Global.My.Resources.Resources.Report
        UltraExplorerBarItem15.Settings.AppearancesLarge.Appearance = Appearance11
        UltraExplorerBarItem15.Settings.ShowToolTips = Infragistics.Win.DefaultableBoolean.[True]
        UltraExplorerBarItem15.Settings.Style = CType(1, Infragistics.Win.UltraWinExplorerBar.ItemStyle)
        UltraExplorerBarItem15.Settings.UseDefaultImage = Infragistics.Win.DefaultableBoolean.[True]
        UltraExplorerBarItem15.Text = "Performance"
        UltraExplorerBarItem15.ToolTipText = "Performance report on each company, showing number of call in x month and x year " & _
            "in line chart"
        UltraExplorerBarItem16.Key = "Contact Type Call Report"
        Appearance24.Image = Global.My.Resources.Resources.Report
        UltraExplorerBarItem16.Settings.AppearancesLarge.Appearance = Appearance24
        UltraExplorerBarItem16.Settings.ShowToolTips = Infragistics.Win.DefaultableBoolean.[True]
        UltraExplorerBarItem16.Text = "Contact Type Call"
        UltraExplorerBarItem16.ToolTipText = "Report on total principle calls for all company"
        UltraExplorerBarItem17.Key = "Referral Report"
        Appearance23.Image = Global.My.Resources.Resources.Report
        UltraExplorerBarItem17.Settings.AppearancesLarge.Appearance = Appearance23
        UltraExplorerBarItem17.Text = "Referral Source"
        UltraExplorerBarItem18.Key = "Monthly Contact Type Call Report"
        Appearance16.Image = Global.My.Resources.Resources.Report
        UltraExplorerBarItem18.Settings.AppearancesLarge.Appearance = Appearance16
        UltraExplorerBarItem18.Text = "Monthly Contact Type Call"
        UltraExplorerBarGroup3.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem15, UltraExplorerBarItem16, UltraExplorerBarItem17, UltraExplorerBarItem18})
        UltraExplorerBarGroup3.Key = "Reports"
        UltraExplorerBarGroup3.Text = "Reports"
        UltraExplorerBarGroup3.Visible = False
        UltraExplorerBarItem19.Key = "Customers"
        Appearance2.Image = Global.My.Resources.Resources.Contact
        UltraExplorerBarItem19.Settings.AppearancesLarge.Appearance = Appearance2
        UltraExplorerBarItem19.Text = "Customers"
        UltraExplorerBarItem20.Key = "Suppliers"
        Appearance8.Image = Global.My.Resources.Resources.Contact
        UltraExplorerBarItem20.Settings.AppearancesLarge.Appearance = Appearance8
        UltraExplorerBarItem20.Text = "Suppliers"
        UltraExplorerBarItem21.Key = "Employees"
        Appearance3.Image = Global.My.Resources.Resources.Contact
        UltraExplorerBarItem21.Settings.AppearancesLarge.Appearance = Appearance3
        UltraExplorerBarItem21.Text = "Employees"
        UltraExplorerBarGroup4.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem19, UltraExplorerBarItem20, UltraExplorerBarItem21})
        UltraExplorerBarGroup4.Key = "Contacts"
        UltraExplorerBarGroup4.Text = "Contacts"
        UltraExplorerBarItem22.Key = "PhoneMonitoringCalls"
        Appearance4.Image = Global.My.Resources.Resources.phone2
        UltraExplorerBarItem22.Settings.AppearancesLarge.Appearance = Appearance4
        UltraExplorerBarItem22.Text = "Calls"
        UltraExplorerBarItem23.Key = "PhoneMonitoringLogCalls"
        Appearance13.Image = Global.My.Resources.Resources.Phone
        UltraExplorerBarItem23.Settings.AppearancesLarge.Appearance = Appearance13
        UltraExplorerBarItem23.Text = "Log Calls"
        UltraExplorerBarItem24.Key = "Inbox"
        Appearance12.Image = Global.My.Resources.Resources.office_mail
        UltraExplorerBarItem24.Settings.AppearancesLarge.Appearance = Appearance12
        UltraExplorerBarItem24.Text = "Inbox"
        UltraExplorerBarItem25.Key = "PhoneMonitoringCallStats"
        Appearance14.Image = Global.My.Resources.Resources.ChartPie256
        UltraExplorerBarItem25.Settings.AppearancesLarge.Appearance = Appearance14
        UltraExplorerBarItem25.Text = "Call Stats"
        UltraExplorerBarGroup5.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem22, UltraExplorerBarItem23, UltraExplorerBarItem24, UltraExplorerBarItem25})
        UltraExplorerBarGroup5.Key = "Calls"
        UltraExplorerBarGroup5.Text = "Calls"
        UltraExplorerBarItem26.Key = "MyAccountGeneral"
        Appearance30.Image = Global.My.Resources.Resources.UserInfo256
        UltraExplorerBarItem26.Settings.AppearancesLarge.Appearance = Appearance30
        UltraExplorerBarItem26.Text = "General"
        UltraExplorerBarGroup6.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem26})
        UltraExplorerBarGroup6.Key = "MyAccount"
        UltraExplorerBarGroup6.Text = "MyAccount"
        UltraExplorerBarItem27.Key = "SettingsGeneral"
        Appearance31.Image = Global.My.Resources.Resources.settings1
        UltraExplorerBarItem27.Settings.AppearancesLarge.Appearance = Appearance31
        UltraExplorerBarItem27.Text = "General"
        UltraExplorerBarItem28.Key = "SettingsCallAttributes"
        Appearance28.Image = Global.My.Resources.Resources.Settings
        UltraExplorerBarItem28.Settings.AppearancesLarge.Appearance = Appearance28
        UltraExplorerBarItem28.Text = "Call Attributes"
        UltraExplorerBarGroup7.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem27, UltraExplorerBarItem28})
        UltraExplorerBarGroup7.Key = "Settings"
        UltraExplorerBarGroup7.Text = "Settings"
        Me.exMainMenu.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup1, UltraExplorerBarGroup2, UltraExplorerBarGroup3, UltraExplorerBarGroup4, UltraExplorerBarGroup5, UltraExplorerBarGroup6, UltraExplorerBarGroup7})
        Me.exMainMenu.GroupSettings.Style = CType(5, Infragistics.Win.UltraWinExplorerBar.GroupStyle)
        Me.exMainMenu.ImageSizeLarge = New System.Drawing.Size(60, 60)
        Me.exMainMenu.Location = New System.Drawing.Point(0, 0)
        Me.exMainMenu.Name = "exMainMenu"
        Me.exMainMenu.Size = New System.Drawing.Size(180, 708)
        Me.exMainMenu.Style = CType(1, Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle)
        Me.exMainMenu.TabIndex = 0
        Me.exMainMenu.UseOsThemes = Infragistics.Win.DefaultableBoolean.[True]
        '
        'notifyIcon
        '
        Me.notifyIcon.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.notifyIcon.BalloonTipText = "Phone Manager"
        Me.notifyIcon.Icon = CType(resources.GetObject("notifyIcon.Icon"), System.Drawing.Icon)
        Me.notifyIcon.Text = "PhoneManager"
        '
        'alertWindow
        '
        UltraDesktopAlertButton3.Key = "OpenMissedCall"
        UltraDesktopAlertButton3.ToolTipText = "Open Missed Call"
        Me.alertWindow.AlertButtons.AddRange(New Infragistics.Win.Misc.UltraDesktopAlertButton() {UltraDesktopAlertButton3})
        Me.alertWindow.AllowMove = Infragistics.Win.DefaultableBoolean.[False]
        Me.alertWindow.AutoClose = Infragistics.Win.DefaultableBoolean.[True]
        Me.alertWindow.AutoCloseDelay = 60000
        Me.alertWindow.ButtonImageSize = New System.Drawing.Size(32, 32)
        Me.alertWindow.ButtonStyle = CType(10, Infragistics.Win.UIElementButtonStyle)
        Me.alertWindow.DropDownButtonVisible = Infragistics.Win.DefaultableBoolean.[True]
        '
        '_frmMainMenu_Toolbars_Dock_Area_Left
        '
        Me._frmMainMenu_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmMainMenu_Toolbars_Dock_Area_Left.BackColor = System.Drawing.SystemColors.Control
        Me._frmMainMenu_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmMainMenu_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmMainMenu_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 24)
        Me._frmMainMenu_Toolbars_Dock_Area_Left.Name = "_frmMainMenu_Toolbars_Dock_Area_Left"
        Me._frmMainMenu_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(0, 712)
        Me._frmMainMenu_Toolbars_Dock_Area_Left.ToolbarsManager = Me.toolbarManager
        '
        'toolbarManager
        '
        Me.toolbarManager.DesignerFlags = 1
        Me.toolbarManager.DockWithinContainer = Me
        Me.toolbarManager.DockWithinContainerBaseType = GetType(System.Windows.Forms.Form)
        Me.toolbarManager.MenuAnimationStyle = CType(1, Infragistics.Win.UltraWinToolbars.MenuAnimationStyle)
        '
        '_frmMainMenu_Toolbars_Dock_Area_Right
        '
        Me._frmMainMenu_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmMainMenu_Toolbars_Dock_Area_Right.BackColor = System.Drawing.SystemColors.Control
        Me._frmMainMenu_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmMainMenu_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmMainMenu_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(1022, 24)
        Me._frmMainMenu_Toolbars_Dock_Area_Right.Name = "_frmMainMenu_Toolbars_Dock_Area_Right"
        Me._frmMainMenu_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(0, 712)
        Me._frmMainMenu_Toolbars_Dock_Area_Right.ToolbarsManager = Me.toolbarManager
        '
        '_frmMainMenu_Toolbars_Dock_Area_Top
        '
        Me._frmMainMenu_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmMainMenu_Toolbars_Dock_Area_Top.BackColor = System.Drawing.SystemColors.Control
        Me._frmMainMenu_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmMainMenu_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmMainMenu_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmMainMenu_Toolbars_Dock_Area_Top.Name = "_frmMainMenu_Toolbars_Dock_Area_Top"
        Me._frmMainMenu_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(1022, 0)
        Me._frmMainMenu_Toolbars_Dock_Area_Top.ToolbarsManager = Me.toolbarManager
        '
        '_frmMainMenu_Toolbars_Dock_Area_Bottom
        '
        Me._frmMainMenu_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmMainMenu_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.SystemColors.Control
        Me._frmMainMenu_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmMainMenu_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmMainMenu_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 736)
        Me._frmMainMenu_Toolbars_Dock_Area_Bottom.Name = "_frmMainMenu_Toolbars_Dock_Area_Bottom"
        Me._frmMainMenu_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(1022, 0)
        Me._frmMainMenu_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.toolbarManager
        '
        'popUpMenu
        '
        Me.popUpMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mitOpen, Me.mitDBSettings, Me.mitLogOut, Me.ToolStripSeparator4, Me.DeactivateToolStripMenuItem1, Me.ToolStripSeparator2, Me.mitAbout, Me.ToolStripSeparator1, Me.mitExit})
        Me.popUpMenu.Name = "popUpMenu"
        Me.popUpMenu.Size = New System.Drawing.Size(179, 154)
        '
        'mitOpen
        '
        Me.mitOpen.Name = "mitOpen"
        Me.mitOpen.Size = New System.Drawing.Size(178, 22)
        Me.mitOpen.Text = "Open"
        '
        'mitDBSettings
        '
        Me.mitDBSettings.Name = "mitDBSettings"
        Me.mitDBSettings.Size = New System.Drawing.Size(178, 22)
        Me.mitDBSettings.Text = "Database Settings"
        '
        'mitLogOut
        '
        Me.mitLogOut.Name = "mitLogOut"
        Me.mitLogOut.Size = New System.Drawing.Size(178, 22)
        Me.mitLogOut.Text = "Log Out"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(175, 6)
        '
        'DeactivateToolStripMenuItem1
        '
        Me.DeactivateToolStripMenuItem1.Name = "DeactivateToolStripMenuItem1"
        Me.DeactivateToolStripMenuItem1.Size = New System.Drawing.Size(178, 22)
        Me.DeactivateToolStripMenuItem1.Text = "Deactivate Program"
        Me.DeactivateToolStripMenuItem1.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(175, 6)
        Me.ToolStripSeparator2.Visible = False
        '
        'mitAbout
        '
        Me.mitAbout.Name = "mitAbout"
        Me.mitAbout.Size = New System.Drawing.Size(178, 22)
        Me.mitAbout.Text = "About"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(175, 6)
        '
        'mitExit
        '
        Me.mitExit.Name = "mitExit"
        Me.mitExit.Size = New System.Drawing.Size(178, 22)
        Me.mitExit.Text = "Exit"
        '
        'UltraToolbarsDockArea1
        '
        Me.UltraToolbarsDockArea1.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea1.BackColor = System.Drawing.SystemColors.Control
        Me.UltraToolbarsDockArea1.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me.UltraToolbarsDockArea1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea1.Location = New System.Drawing.Point(0, 24)
        Me.UltraToolbarsDockArea1.Name = "UltraToolbarsDockArea1"
        Me.UltraToolbarsDockArea1.Size = New System.Drawing.Size(1022, 0)
        Me.UltraToolbarsDockArea1.ToolbarsManager = Me.toolbarManager
        '
        'UltraToolbarsDockArea2
        '
        Me.UltraToolbarsDockArea2.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea2.BackColor = System.Drawing.SystemColors.Control
        Me.UltraToolbarsDockArea2.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me.UltraToolbarsDockArea2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea2.Location = New System.Drawing.Point(0, 736)
        Me.UltraToolbarsDockArea2.Name = "UltraToolbarsDockArea2"
        Me.UltraToolbarsDockArea2.Size = New System.Drawing.Size(1022, 0)
        Me.UltraToolbarsDockArea2.ToolbarsManager = Me.toolbarManager
        '
        'UltraToolbarsDockArea3
        '
        Me.UltraToolbarsDockArea3.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea3.BackColor = System.Drawing.SystemColors.Control
        Me.UltraToolbarsDockArea3.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me.UltraToolbarsDockArea3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea3.Location = New System.Drawing.Point(0, 24)
        Me.UltraToolbarsDockArea3.Name = "UltraToolbarsDockArea3"
        Me.UltraToolbarsDockArea3.Size = New System.Drawing.Size(0, 712)
        Me.UltraToolbarsDockArea3.ToolbarsManager = Me.toolbarManager
        '
        'UltraToolbarsDockArea4
        '
        Me.UltraToolbarsDockArea4.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea4.BackColor = System.Drawing.SystemColors.Control
        Me.UltraToolbarsDockArea4.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me.UltraToolbarsDockArea4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea4.Location = New System.Drawing.Point(1022, 24)
        Me.UltraToolbarsDockArea4.Name = "UltraToolbarsDockArea4"
        Me.UltraToolbarsDockArea4.Size = New System.Drawing.Size(0, 712)
        Me.UltraToolbarsDockArea4.ToolbarsManager = Me.toolbarManager
        '
        'UltraToolbarsDockArea8
        '
        Me.UltraToolbarsDockArea8.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea8.BackColor = System.Drawing.SystemColors.Control
        Me.UltraToolbarsDockArea8.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me.UltraToolbarsDockArea8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea8.Location = New System.Drawing.Point(1022, 24)
        Me.UltraToolbarsDockArea8.Name = "UltraToolbarsDockArea8"
        Me.UltraToolbarsDockArea8.Size = New System.Drawing.Size(0, 712)
        Me.UltraToolbarsDockArea8.ToolbarsManager = Me.toolbarManager
        '
        'UltraToolbarsDockArea7
        '
        Me.UltraToolbarsDockArea7.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea7.BackColor = System.Drawing.SystemColors.Control
        Me.UltraToolbarsDockArea7.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me.UltraToolbarsDockArea7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea7.Location = New System.Drawing.Point(0, 24)
        Me.UltraToolbarsDockArea7.Name = "UltraToolbarsDockArea7"
        Me.UltraToolbarsDockArea7.Size = New System.Drawing.Size(0, 712)
        Me.UltraToolbarsDockArea7.ToolbarsManager = Me.toolbarManager
        '
        'UltraToolbarsDockArea6
        '
        Me.UltraToolbarsDockArea6.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea6.BackColor = System.Drawing.SystemColors.Control
        Me.UltraToolbarsDockArea6.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me.UltraToolbarsDockArea6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea6.Location = New System.Drawing.Point(0, 736)
        Me.UltraToolbarsDockArea6.Name = "UltraToolbarsDockArea6"
        Me.UltraToolbarsDockArea6.Size = New System.Drawing.Size(1022, 0)
        Me.UltraToolbarsDockArea6.ToolbarsManager = Me.toolbarManager
        '
        'UltraToolbarsDockArea5
        '
        Me.UltraToolbarsDockArea5.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea5.BackColor = System.Drawing.SystemColors.Control
        Me.UltraToolbarsDockArea5.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me.UltraToolbarsDockArea5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea5.Location = New System.Drawing.Point(0, 24)
        Me.UltraToolbarsDockArea5.Name = "UltraToolbarsDockArea5"
        Me.UltraToolbarsDockArea5.Size = New System.Drawing.Size(1022, 0)
        Me.UltraToolbarsDockArea5.ToolbarsManager = Me.toolbarManager
        '
        'alertNewMessage
        '
        Appearance33.Image = Global.My.Resources.Resources.office_mail
        UltraDesktopAlertButton2.Appearance = Appearance33
        UltraDesktopAlertButton2.Key = "OpenNewMessage"
        UltraDesktopAlertButton2.ToolTipText = "OpenNewMessage"
        Me.alertNewMessage.AlertButtons.AddRange(New Infragistics.Win.Misc.UltraDesktopAlertButton() {UltraDesktopAlertButton2})
        Me.alertNewMessage.AllowMove = Infragistics.Win.DefaultableBoolean.[False]
        Me.alertNewMessage.AutoClose = Infragistics.Win.DefaultableBoolean.[True]
        Me.alertNewMessage.AutoCloseDelay = 5000
        Me.alertNewMessage.ButtonImageSize = New System.Drawing.Size(32, 32)
        Me.alertNewMessage.ButtonStyle = CType(10, Infragistics.Win.UIElementButtonStyle)
        Me.alertNewMessage.DropDownButtonVisible = Infragistics.Win.DefaultableBoolean.[True]
        '
        'UltraToolbarsDockArea9
        '
        Me.UltraToolbarsDockArea9.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea9.BackColor = System.Drawing.SystemColors.Control
        Me.UltraToolbarsDockArea9.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me.UltraToolbarsDockArea9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea9.Location = New System.Drawing.Point(0, 24)
        Me.UltraToolbarsDockArea9.Name = "UltraToolbarsDockArea9"
        Me.UltraToolbarsDockArea9.Size = New System.Drawing.Size(1022, 0)
        Me.UltraToolbarsDockArea9.ToolbarsManager = Me.toolbarManager
        '
        'UltraToolbarsDockArea10
        '
        Me.UltraToolbarsDockArea10.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea10.BackColor = System.Drawing.SystemColors.Control
        Me.UltraToolbarsDockArea10.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me.UltraToolbarsDockArea10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea10.Location = New System.Drawing.Point(0, 736)
        Me.UltraToolbarsDockArea10.Name = "UltraToolbarsDockArea10"
        Me.UltraToolbarsDockArea10.Size = New System.Drawing.Size(1022, 0)
        Me.UltraToolbarsDockArea10.ToolbarsManager = Me.toolbarManager
        '
        'UltraToolbarsDockArea11
        '
        Me.UltraToolbarsDockArea11.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea11.BackColor = System.Drawing.SystemColors.Control
        Me.UltraToolbarsDockArea11.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me.UltraToolbarsDockArea11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea11.Location = New System.Drawing.Point(0, 24)
        Me.UltraToolbarsDockArea11.Name = "UltraToolbarsDockArea11"
        Me.UltraToolbarsDockArea11.Size = New System.Drawing.Size(0, 712)
        Me.UltraToolbarsDockArea11.ToolbarsManager = Me.toolbarManager
        '
        'UltraToolbarsDockArea12
        '
        Me.UltraToolbarsDockArea12.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me.UltraToolbarsDockArea12.BackColor = System.Drawing.SystemColors.Control
        Me.UltraToolbarsDockArea12.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me.UltraToolbarsDockArea12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UltraToolbarsDockArea12.Location = New System.Drawing.Point(1022, 24)
        Me.UltraToolbarsDockArea12.Name = "UltraToolbarsDockArea12"
        Me.UltraToolbarsDockArea12.Size = New System.Drawing.Size(0, 712)
        Me.UltraToolbarsDockArea12.ToolbarsManager = Me.toolbarManager
        '
        'SplitContainer1_Fill_Panel
        '
        Me.SplitContainer1_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.SplitContainer1_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1_Fill_Panel.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1_Fill_Panel.Name = "SplitContainer1_Fill_Panel"
        Me.SplitContainer1_Fill_Panel.Size = New System.Drawing.Size(1012, 708)
        Me.SplitContainer1_Fill_Panel.TabIndex = 0
        '
        'frmMainMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1022, 736)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.UltraToolbarsDockArea11)
        Me.Controls.Add(Me.UltraToolbarsDockArea12)
        Me.Controls.Add(Me.UltraToolbarsDockArea7)
        Me.Controls.Add(Me.UltraToolbarsDockArea8)
        Me.Controls.Add(Me.UltraToolbarsDockArea3)
        Me.Controls.Add(Me.UltraToolbarsDockArea4)
        Me.Controls.Add(Me._frmMainMenu_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmMainMenu_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me.UltraToolbarsDockArea9)
        Me.Controls.Add(Me.UltraToolbarsDockArea10)
        Me.Controls.Add(Me.UltraToolbarsDockArea5)
        Me.Controls.Add(Me.UltraToolbarsDockArea6)
        Me.Controls.Add(Me.UltraToolbarsDockArea1)
        Me.Controls.Add(Me.UltraToolbarsDockArea2)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me._frmMainMenu_Toolbars_Dock_Area_Top)
        Me.Controls.Add(Me._frmMainMenu_Toolbars_Dock_Area_Bottom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = False
        Me.MainMenuStrip = Me.MenuStrip
        Me.MinimumSize = New System.Drawing.Size(1022, 736)
        Me.Name = "frmMainMenu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ValvaRio"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.exMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.alertWindow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.toolbarManager, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popUpMenu.ResumeLayout(False)
        CType(Me.alertNewMessage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents LogoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents exMainMenu As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents notifyIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents alertWindow As Infragistics.Win.Misc.UltraDesktopAlert
    Friend WithEvents toolbarManager As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _frmMainMenu_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmMainMenu_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmMainMenu_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmMainMenu_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents popUpMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mitOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mitAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mitExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mitLogOut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DBSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mitDBSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeactivateToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeactivateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UltraToolbarsDockArea7 As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents UltraToolbarsDockArea8 As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents UltraToolbarsDockArea3 As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents UltraToolbarsDockArea4 As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents UltraToolbarsDockArea5 As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents UltraToolbarsDockArea6 As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents UltraToolbarsDockArea1 As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents UltraToolbarsDockArea2 As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents alertNewMessage As Infragistics.Win.Misc.UltraDesktopAlert
    Friend WithEvents UltraToolbarsDockArea11 As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents UltraToolbarsDockArea12 As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents UltraToolbarsDockArea9 As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents UltraToolbarsDockArea10 As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents SplitContainer1_Fill_Panel As System.Windows.Forms.Panel
End Class
