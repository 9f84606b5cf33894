Partial Class frmAssetEdit_V2
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeUserDefinedAndTabsLayout()
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim DateButton1 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim DateButton2 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim DateButton3 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim DateButton4 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim DateButton5 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab6 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab7 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab8 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem13 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem14 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem15 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup5 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem16 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem17 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem18 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup6 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem19 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem20 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem21 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem22 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup7 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem23 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem24 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem25 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance71 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup8 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem26 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem27 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance73 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance74 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem28 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance75 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem29 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance76 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        '
        'dsMaintenance
        '
        dsMaintenance.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        dsMaintenance.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance37.BackColor = System.Drawing.SystemColors.Window
        Appearance37.BorderColor = System.Drawing.Color.Silver
        dsMaintenance.DisplayLayout.Override.RowAppearance = Appearance37
        dsMaintenance.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance38.BackColor = System.Drawing.SystemColors.ControlLight
        dsMaintenance.DisplayLayout.Override.TemplateAddRowAppearance = Appearance38
        dsMaintenance.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        dsMaintenance.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        dsMaintenance.Dock = System.Windows.Forms.DockStyle.Fill
        dsMaintenance.Location = New System.Drawing.Point(0, 0)
        dsMaintenance.Name = "dsMaintenance"
        dsMaintenance.Size = New System.Drawing.Size(836, 508)
        dsMaintenance.TabIndex = 1
        dsMaintenance.Text = "UltraGrid1"
        '
        'UltraTabPageControl5
        '
        UltraTabPageControl5.Controls.Add(dgTransactionHistory)
        UltraTabPageControl5.Location = New System.Drawing.Point(-10000, -10000)
        UltraTabPageControl5.Name = "UltraTabPageControl5"
        UltraTabPageControl5.Size = New System.Drawing.Size(836, 508)
        '
        'dgTransactionHistory
        '
        Appearance39.BackColor = System.Drawing.SystemColors.Window
        Appearance39.BorderColor = System.Drawing.SystemColors.InactiveCaption
        dgTransactionHistory.DisplayLayout.Appearance = Appearance39
        dgTransactionHistory.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        dgTransactionHistory.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance40.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance40.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance40.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance40.BorderColor = System.Drawing.SystemColors.Window
        dgTransactionHistory.DisplayLayout.GroupByBox.Appearance = Appearance40
        Appearance41.ForeColor = System.Drawing.SystemColors.GrayText
        dgTransactionHistory.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance41
        dgTransactionHistory.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance42.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance42.BackColor2 = System.Drawing.SystemColors.Control
        Appearance42.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance42.ForeColor = System.Drawing.SystemColors.GrayText
        dgTransactionHistory.DisplayLayout.GroupByBox.PromptAppearance = Appearance42
        dgTransactionHistory.DisplayLayout.MaxColScrollRegions = 1
        dgTransactionHistory.DisplayLayout.MaxRowScrollRegions = 1
        Appearance43.BackColor = System.Drawing.SystemColors.Window
        Appearance43.ForeColor = System.Drawing.SystemColors.ControlText
        dgTransactionHistory.DisplayLayout.Override.ActiveCellAppearance = Appearance43
        Appearance44.BackColor = System.Drawing.SystemColors.Highlight
        Appearance44.ForeColor = System.Drawing.SystemColors.HighlightText
        dgTransactionHistory.DisplayLayout.Override.ActiveRowAppearance = Appearance44
        dgTransactionHistory.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        dgTransactionHistory.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance45.BackColor = System.Drawing.SystemColors.Window
        dgTransactionHistory.DisplayLayout.Override.CardAreaAppearance = Appearance45
        Appearance46.BorderColor = System.Drawing.Color.Silver
        Appearance46.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        dgTransactionHistory.DisplayLayout.Override.CellAppearance = Appearance46
        dgTransactionHistory.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        dgTransactionHistory.DisplayLayout.Override.CellPadding = 0
        Appearance47.BackColor = System.Drawing.SystemColors.Control
        Appearance47.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance47.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance47.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance47.BorderColor = System.Drawing.SystemColors.Window
        dgTransactionHistory.DisplayLayout.Override.GroupByRowAppearance = Appearance47
        Appearance48.TextHAlignAsString = "Left"
        dgTransactionHistory.DisplayLayout.Override.HeaderAppearance = Appearance48
        dgTransactionHistory.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        dgTransactionHistory.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance49.BackColor = System.Drawing.SystemColors.Window
        Appearance49.BorderColor = System.Drawing.Color.Silver
        dgTransactionHistory.DisplayLayout.Override.RowAppearance = Appearance49
        dgTransactionHistory.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance50.BackColor = System.Drawing.SystemColors.ControlLight
        dgTransactionHistory.DisplayLayout.Override.TemplateAddRowAppearance = Appearance50
        dgTransactionHistory.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        dgTransactionHistory.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        dgTransactionHistory.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        dgTransactionHistory.Dock = System.Windows.Forms.DockStyle.Fill
        dgTransactionHistory.Location = New System.Drawing.Point(0, 0)
        dgTransactionHistory.Name = "dgTransactionHistory"
        dgTransactionHistory.Size = New System.Drawing.Size(836, 508)
        dgTransactionHistory.TabIndex = 0
        dgTransactionHistory.Text = "UltraGrid1"
        '
        'UltraTabPageControl7
        '
        UltraTabPageControl7.Controls.Add(UltraGroupBox9)
        UltraTabPageControl7.Controls.Add(UltraGroupBox8)
        UltraTabPageControl7.Controls.Add(UltraGroupBox7)
        UltraTabPageControl7.Location = New System.Drawing.Point(-10000, -10000)
        UltraTabPageControl7.Name = "UltraTabPageControl7"
        UltraTabPageControl7.Size = New System.Drawing.Size(836, 508)
        '
        'UltraGroupBox9
        '
        UltraGroupBox9.Controls.Add(calUserDefined13)
        UltraGroupBox9.Controls.Add(calUserDefined15)
        UltraGroupBox9.Controls.Add(calUserDefined14)
        UltraGroupBox9.Controls.Add(calUserDefined12)
        UltraGroupBox9.Controls.Add(calUserDefined11)
        UltraGroupBox9.Controls.Add(lblUserDefined14)
        UltraGroupBox9.Controls.Add(lblUserDefined15)
        UltraGroupBox9.Controls.Add(lblUserDefined11)
        UltraGroupBox9.Controls.Add(lblUserDefined12)
        UltraGroupBox9.Controls.Add(lblUserDefined13)
        UltraGroupBox9.Location = New System.Drawing.Point(3, 265)
        UltraGroupBox9.Name = "UltraGroupBox9"
        UltraGroupBox9.Size = New System.Drawing.Size(830, 240)
        UltraGroupBox9.TabIndex = 40
        UltraGroupBox9.Text = "User Defined Dates"
        '
        'calUserDefined13
        '
        calUserDefined13.DateButtons.Add(DateButton1)
        calUserDefined13.Location = New System.Drawing.Point(143, 82)
        calUserDefined13.Name = "calUserDefined13"
        calUserDefined13.NonAutoSizeHeight = 21
        calUserDefined13.Size = New System.Drawing.Size(172, 21)
        calUserDefined13.TabIndex = 3
        calUserDefined13.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        '
        'calUserDefined15
        '
        calUserDefined15.DateButtons.Add(DateButton2)
        calUserDefined15.Location = New System.Drawing.Point(541, 59)
        calUserDefined15.Name = "calUserDefined15"
        calUserDefined15.NonAutoSizeHeight = 21
        calUserDefined15.Size = New System.Drawing.Size(172, 21)
        calUserDefined15.TabIndex = 5
        calUserDefined15.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        '
        'calUserDefined14
        '
        calUserDefined14.DateButtons.Add(DateButton3)
        calUserDefined14.Location = New System.Drawing.Point(541, 28)
        calUserDefined14.Name = "calUserDefined14"
        calUserDefined14.NonAutoSizeHeight = 21
        calUserDefined14.Size = New System.Drawing.Size(172, 21)
        calUserDefined14.TabIndex = 4
        calUserDefined14.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        '
        'calUserDefined12
        '
        calUserDefined12.DateButtons.Add(DateButton4)
        calUserDefined12.Location = New System.Drawing.Point(143, 55)
        calUserDefined12.Name = "calUserDefined12"
        calUserDefined12.NonAutoSizeHeight = 21
        calUserDefined12.Size = New System.Drawing.Size(172, 21)
        calUserDefined12.TabIndex = 2
        calUserDefined12.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        '
        'calUserDefined11
        '
        calUserDefined11.DateButtons.Add(DateButton5)
        calUserDefined11.Location = New System.Drawing.Point(143, 28)
        calUserDefined11.Name = "calUserDefined11"
        calUserDefined11.NonAutoSizeHeight = 21
        calUserDefined11.Size = New System.Drawing.Size(172, 21)
        calUserDefined11.TabIndex = 1
        calUserDefined11.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        '
        'lblUserDefined14
        '
        lblUserDefined14.Location = New System.Drawing.Point(414, 28)
        lblUserDefined14.Name = "lblUserDefined14"
        lblUserDefined14.Size = New System.Drawing.Size(110, 23)
        lblUserDefined14.TabIndex = 35
        lblUserDefined14.Text = "User Defined 4 :"
        '
        'lblUserDefined15
        '
        lblUserDefined15.Location = New System.Drawing.Point(414, 57)
        lblUserDefined15.Name = "lblUserDefined15"
        lblUserDefined15.Size = New System.Drawing.Size(95, 23)
        lblUserDefined15.TabIndex = 34
        lblUserDefined15.Text = "User Defined 5 :"
        '
        'lblUserDefined11
        '
        lblUserDefined11.Location = New System.Drawing.Point(16, 31)
        lblUserDefined11.Name = "lblUserDefined11"
        lblUserDefined11.Size = New System.Drawing.Size(121, 23)
        lblUserDefined11.TabIndex = 33
        lblUserDefined11.Text = "User Defined 1 :"
        '
        'lblUserDefined12
        '
        lblUserDefined12.Location = New System.Drawing.Point(16, 55)
        lblUserDefined12.Name = "lblUserDefined12"
        lblUserDefined12.Size = New System.Drawing.Size(121, 23)
        lblUserDefined12.TabIndex = 32
        lblUserDefined12.Text = "User Defined 2 :"
        '
        'lblUserDefined13
        '
        lblUserDefined13.Location = New System.Drawing.Point(16, 80)
        lblUserDefined13.Name = "lblUserDefined13"
        lblUserDefined13.Size = New System.Drawing.Size(110, 23)
        lblUserDefined13.TabIndex = 31
        lblUserDefined13.Text = "User Defined 3 :"
        '
        'UltraGroupBox8
        '
        UltraGroupBox8.Controls.Add(txtUserDefined9)
        UltraGroupBox8.Controls.Add(lblUserDefined9)
        UltraGroupBox8.Controls.Add(lblUserDefined6)
        UltraGroupBox8.Controls.Add(txtUserDefined8)
        UltraGroupBox8.Controls.Add(lblUserDefined7)
        UltraGroupBox8.Controls.Add(txtUserDefined7)
        UltraGroupBox8.Controls.Add(lblUserDefined8)
        UltraGroupBox8.Controls.Add(txtUserDefined6)
        UltraGroupBox8.Location = New System.Drawing.Point(401, 3)
        UltraGroupBox8.Name = "UltraGroupBox8"
        UltraGroupBox8.Size = New System.Drawing.Size(432, 256)
        UltraGroupBox8.TabIndex = 38
        UltraGroupBox8.Text = "User Defined Numbers"
        '
        'txtUserDefined9
        '
        txtUserDefined9.Location = New System.Drawing.Point(143, 115)
        txtUserDefined9.Name = "txtUserDefined9"
        txtUserDefined9.Size = New System.Drawing.Size(172, 21)
        txtUserDefined9.TabIndex = 4
        '
        'lblUserDefined9
        '
        lblUserDefined9.Location = New System.Drawing.Point(16, 113)
        lblUserDefined9.Name = "lblUserDefined9"
        lblUserDefined9.Size = New System.Drawing.Size(110, 23)
        lblUserDefined9.TabIndex = 35
        lblUserDefined9.Text = "User Defined 4 :"
        '
        'lblUserDefined6
        '
        lblUserDefined6.Location = New System.Drawing.Point(16, 31)
        lblUserDefined6.Name = "lblUserDefined6"
        lblUserDefined6.Size = New System.Drawing.Size(121, 23)
        lblUserDefined6.TabIndex = 33
        lblUserDefined6.Text = "User Defined 1 :"
        '
        'txtUserDefined8
        '
        txtUserDefined8.Location = New System.Drawing.Point(143, 85)
        txtUserDefined8.Name = "txtUserDefined8"
        txtUserDefined8.Size = New System.Drawing.Size(172, 21)
        txtUserDefined8.TabIndex = 3
        '
        'lblUserDefined7
        '
        lblUserDefined7.Location = New System.Drawing.Point(16, 56)
        lblUserDefined7.Name = "lblUserDefined7"
        lblUserDefined7.Size = New System.Drawing.Size(121, 23)
        lblUserDefined7.TabIndex = 32
        lblUserDefined7.Text = "User Defined 2 :"
        '
        'txtUserDefined7
        '
        txtUserDefined7.Location = New System.Drawing.Point(143, 58)
        txtUserDefined7.Name = "txtUserDefined7"
        txtUserDefined7.Size = New System.Drawing.Size(172, 21)
        txtUserDefined7.TabIndex = 2
        '
        'lblUserDefined8
        '
        lblUserDefined8.Location = New System.Drawing.Point(16, 85)
        lblUserDefined8.Name = "lblUserDefined8"
        lblUserDefined8.Size = New System.Drawing.Size(110, 23)
        lblUserDefined8.TabIndex = 31
        lblUserDefined8.Text = "User Defined 3 :"
        '
        'txtUserDefined6
        '
        txtUserDefined6.Location = New System.Drawing.Point(143, 31)
        txtUserDefined6.Name = "txtUserDefined6"
        txtUserDefined6.Size = New System.Drawing.Size(172, 21)
        txtUserDefined6.TabIndex = 1
        '
        'UltraGroupBox7
        '
        UltraGroupBox7.Controls.Add(txtUserDefined5)
        UltraGroupBox7.Controls.Add(txtUserDefined4)
        UltraGroupBox7.Controls.Add(lblUserDefined4)
        UltraGroupBox7.Controls.Add(lblUserDefined5)
        UltraGroupBox7.Controls.Add(lblUserDefined1)
        UltraGroupBox7.Controls.Add(txtUserDefined3)
        UltraGroupBox7.Controls.Add(lblUserDefined2)
        UltraGroupBox7.Controls.Add(txtUserDefined2)
        UltraGroupBox7.Controls.Add(lblUserDefined3)
        UltraGroupBox7.Controls.Add(txtUserDefined1)
        UltraGroupBox7.Location = New System.Drawing.Point(3, 3)
        UltraGroupBox7.Name = "UltraGroupBox7"
        UltraGroupBox7.Size = New System.Drawing.Size(392, 256)
        UltraGroupBox7.TabIndex = 34
        UltraGroupBox7.Text = "User Defined Strings"
        '
        'txtUserDefined5
        '
        txtUserDefined5.Location = New System.Drawing.Point(143, 139)
        txtUserDefined5.Name = "txtUserDefined5"
        txtUserDefined5.Size = New System.Drawing.Size(172, 21)
        txtUserDefined5.TabIndex = 5
        '
        'txtUserDefined4
        '
        txtUserDefined4.Location = New System.Drawing.Point(143, 112)
        txtUserDefined4.Name = "txtUserDefined4"
        txtUserDefined4.Size = New System.Drawing.Size(172, 21)
        txtUserDefined4.TabIndex = 4
        '
        'lblUserDefined4
        '
        lblUserDefined4.Location = New System.Drawing.Point(16, 110)
        lblUserDefined4.Name = "lblUserDefined4"
        lblUserDefined4.Size = New System.Drawing.Size(110, 23)
        lblUserDefined4.TabIndex = 35
        lblUserDefined4.Text = "User Defined 4 :"
        '
        'lblUserDefined5
        '
        lblUserDefined5.Location = New System.Drawing.Point(16, 139)
        lblUserDefined5.Name = "lblUserDefined5"
        lblUserDefined5.Size = New System.Drawing.Size(110, 23)
        lblUserDefined5.TabIndex = 34
        lblUserDefined5.Text = "User Defined 5 :"
        '
        'lblUserDefined1
        '
        lblUserDefined1.Location = New System.Drawing.Point(16, 31)
        lblUserDefined1.Name = "lblUserDefined1"
        lblUserDefined1.Size = New System.Drawing.Size(121, 23)
        lblUserDefined1.TabIndex = 33
        lblUserDefined1.Text = "User Defined 1 :"
        '
        'txtUserDefined3
        '
        txtUserDefined3.Location = New System.Drawing.Point(143, 85)
        txtUserDefined3.Name = "txtUserDefined3"
        txtUserDefined3.Size = New System.Drawing.Size(172, 21)
        txtUserDefined3.TabIndex = 3
        '
        'lblUserDefined2
        '
        lblUserDefined2.Location = New System.Drawing.Point(16, 60)
        lblUserDefined2.Name = "lblUserDefined2"
        lblUserDefined2.Size = New System.Drawing.Size(121, 23)
        lblUserDefined2.TabIndex = 32
        lblUserDefined2.Text = "User Defined 2 :"
        '
        'txtUserDefined2
        '
        txtUserDefined2.Location = New System.Drawing.Point(143, 58)
        txtUserDefined2.Name = "txtUserDefined2"
        txtUserDefined2.Size = New System.Drawing.Size(172, 21)
        txtUserDefined2.TabIndex = 2
        '
        'lblUserDefined3
        '
        lblUserDefined3.Location = New System.Drawing.Point(16, 83)
        lblUserDefined3.Name = "lblUserDefined3"
        lblUserDefined3.Size = New System.Drawing.Size(110, 23)
        lblUserDefined3.TabIndex = 31
        lblUserDefined3.Text = "User Defined 3 :"
        '
        'txtUserDefined1
        '
        txtUserDefined1.Location = New System.Drawing.Point(143, 31)
        txtUserDefined1.Name = "txtUserDefined1"
        txtUserDefined1.Size = New System.Drawing.Size(172, 21)
        txtUserDefined1.TabIndex = 1
        '
        'UltraTabPageControl6
        '
        UltraTabPageControl6.Location = New System.Drawing.Point(-10000, -10000)
        UltraTabPageControl6.Name = "UltraTabPageControl6"
        UltraTabPageControl6.Size = New System.Drawing.Size(745, 399)
        '
        'SplitContainer1
        '
        SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        SplitContainer1.Location = New System.Drawing.Point(0, 0)
        SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        SplitContainer1.Panel1.Controls.Add(lblResult)
        SplitContainer1.Panel1.Controls.Add(txtAssetTypeDescription)
        SplitContainer1.Panel1.Controls.Add(tabAsset)
        SplitContainer1.Panel1.Controls.Add(UltraGroupBox2)
        '
        'SplitContainer1.Panel2
        '
        SplitContainer1.Panel2.Controls.Add(lstbarAction)
        SplitContainer1.Panel2.Controls.Add(UltraPrintPreviewControl1)
        SplitContainer1.Size = New System.Drawing.Size(994, 673)
        SplitContainer1.SplitterDistance = 850
        SplitContainer1.TabIndex = 0
        '
        'lblResult
        '
        Appearance51.FontData.BoldAsString = "True"
        Appearance51.ForeColor = System.Drawing.Color.Red
        Appearance51.TextHAlignAsString = "Right"
        lblResult.Appearance = Appearance51
        lblResult.Dock = System.Windows.Forms.DockStyle.Bottom
        lblResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblResult.Location = New System.Drawing.Point(0, 646)
        lblResult.Name = "lblResult"
        lblResult.Size = New System.Drawing.Size(846, 23)
        lblResult.TabIndex = 24
        lblResult.Text = "."
        '
        'txtAssetTypeDescription
        '
        txtAssetTypeDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        txtAssetTypeDescription.Location = New System.Drawing.Point(3, 75)
        txtAssetTypeDescription.Name = "txtAssetTypeDescription"
        txtAssetTypeDescription.Size = New System.Drawing.Size(840, 21)
        txtAssetTypeDescription.TabIndex = 23
        txtAssetTypeDescription.Text = "UltraTextEditor6"
        txtAssetTypeDescription.Visible = False
        '
        'tabAsset
        '
        Appearance52.BackColor = System.Drawing.SystemColors.Control
        Appearance52.BackColor2 = System.Drawing.SystemColors.Control
        tabAsset.Appearance = Appearance52
        tabAsset.Controls.Add(UltraTabSharedControlsPage1)
        tabAsset.Controls.Add(UltraTabPageControl1)
        tabAsset.Controls.Add(UltraTabPageControl2)
        tabAsset.Controls.Add(UltraTabPageControl3)
        tabAsset.Controls.Add(UltraTabPageControl4)
        tabAsset.Controls.Add(UltraTabPageControl5)
        tabAsset.Controls.Add(UltraTabPageControl7)
        tabAsset.Controls.Add(UltraTabPageControl8)
        tabAsset.Controls.Add(UltraTabPageControl14)
        tabAsset.ImageTransparentColor = System.Drawing.Color.DimGray
        tabAsset.Location = New System.Drawing.Point(3, 102)
        tabAsset.Name = "tabAsset"
        tabAsset.SharedControlsPage = UltraTabSharedControlsPage1
        tabAsset.Size = New System.Drawing.Size(840, 534)
        tabAsset.TabIndex = 1
        Appearance53.BackColor = System.Drawing.SystemColors.Control
        UltraTab1.ActiveAppearance = Appearance53
        Appearance54.BackColor = System.Drawing.SystemColors.Control
        UltraTab1.Appearance = Appearance54
        UltraTab1.Key = "General"
        UltraTab1.TabPage = UltraTabPageControl1
        UltraTab1.Text = "General"
        UltraTab2.Key = "Financials"
        UltraTab2.TabPage = UltraTabPageControl8
        UltraTab2.Text = "Financials"
        UltraTab3.Key = "Attachments"
        UltraTab3.TabPage = UltraTabPageControl2
        UltraTab3.Text = "Attachments"
        Appearance55.BackColor = System.Drawing.SystemColors.Control
        UltraTab4.ActiveAppearance = Appearance55
        UltraTab4.Key = "Picture"
        UltraTab4.TabPage = UltraTabPageControl3
        UltraTab4.Text = "Picture"
        UltraTab5.Key = "Maintenance"
        UltraTab5.TabPage = UltraTabPageControl4
        UltraTab5.Text = "Maintenance"
        UltraTab6.Key = "Maintenance_Multiple"
        UltraTab6.TabPage = UltraTabPageControl14
        UltraTab6.Text = "Maintenance"
        UltraTab7.Key = "Transaction History"
        UltraTab7.TabPage = UltraTabPageControl5
        UltraTab7.Text = "Transaction History"
        UltraTab8.Key = "User Defined"
        UltraTab8.TabPage = UltraTabPageControl7
        UltraTab8.Text = "User Defined"
        tabAsset.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3, UltraTab4, UltraTab5, UltraTab6, UltraTab7, UltraTab8})
        '
        'UltraTabSharedControlsPage1
        '
        UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        UltraTabSharedControlsPage1.Size = New System.Drawing.Size(836, 508)
        '
        'UltraGroupBox2
        '
        Appearance56.BackColor = System.Drawing.SystemColors.Control
        UltraGroupBox2.Appearance = Appearance56
        UltraGroupBox2.Controls.Add(txtBarcode)
        UltraGroupBox2.Controls.Add(UltraLabel55)
        UltraGroupBox2.Controls.Add(btnAutoNumber)
        UltraGroupBox2.Controls.Add(btnReadTag)
        UltraGroupBox2.Controls.Add(txtAssetNo)
        UltraGroupBox2.Controls.Add(UltraLabel13)
        UltraGroupBox2.Location = New System.Drawing.Point(3, 3)
        UltraGroupBox2.Name = "UltraGroupBox2"
        UltraGroupBox2.Size = New System.Drawing.Size(840, 66)
        UltraGroupBox2.TabIndex = 0
        UltraGroupBox2.Text = "Asset"
        '
        'txtBarcode
        '
        txtBarcode.Location = New System.Drawing.Point(505, 21)
        txtBarcode.Name = "txtBarcode"
        txtBarcode.Size = New System.Drawing.Size(172, 21)
        txtBarcode.TabIndex = 1
        '
        'UltraLabel55
        '
        Appearance57.TextHAlignAsString = "Right"
        Appearance57.TextVAlignAsString = "Middle"
        UltraLabel55.Appearance = Appearance57
        UltraLabel55.Location = New System.Drawing.Point(441, 21)
        UltraLabel55.Name = "UltraLabel55"
        UltraLabel55.Size = New System.Drawing.Size(58, 23)
        UltraLabel55.TabIndex = 25
        UltraLabel55.Text = "Barcode :"
        '
        'btnAutoNumber
        '
        btnAutoNumber.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        btnAutoNumber.Location = New System.Drawing.Point(311, 19)
        btnAutoNumber.Name = "btnAutoNumber"
        btnAutoNumber.Size = New System.Drawing.Size(87, 23)
        btnAutoNumber.TabIndex = 2
        btnAutoNumber.Text = "Auto Number"
        '
        'btnReadTag
        '
        btnReadTag.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Borderless
        btnReadTag.Location = New System.Drawing.Point(749, 19)
        btnReadTag.Name = "btnReadTag"
        btnReadTag.Size = New System.Drawing.Size(85, 23)
        btnReadTag.TabIndex = 3
        btnReadTag.Text = "Read Tag"
        btnReadTag.Visible = False
        '
        'txtAssetNo
        '
        txtAssetNo.Location = New System.Drawing.Point(133, 19)
        txtAssetNo.Name = "txtAssetNo"
        txtAssetNo.Size = New System.Drawing.Size(172, 21)
        txtAssetNo.TabIndex = 0
        txtAssetNo.Text = "txtAssetNo"
        '
        'UltraLabel13
        '
        Appearance58.TextHAlignAsString = "Right"
        Appearance58.TextVAlignAsString = "Middle"
        UltraLabel13.Appearance = Appearance58
        UltraLabel13.Location = New System.Drawing.Point(69, 19)
        UltraLabel13.Name = "UltraLabel13"
        UltraLabel13.Size = New System.Drawing.Size(58, 23)
        UltraLabel13.TabIndex = 22
        UltraLabel13.Text = "Asset No :"
        '
        'lstbarAction
        '
        lstbarAction.Dock = System.Windows.Forms.DockStyle.Fill
        UltraExplorerBarItem13.Key = "Save"
        Appearance59.Image = Global.My.Resources.Resources.SelectSave
        UltraExplorerBarItem13.Settings.AppearancesLarge.Appearance = Appearance59
        UltraExplorerBarItem13.Text = "Save"
        UltraExplorerBarItem14.Key = "Print Label"
        Appearance60.Image = Global.My.Resources.Resources.SelectPrint
        UltraExplorerBarItem14.Settings.AppearancesLarge.Appearance = Appearance60
        UltraExplorerBarItem14.Text = "Print Label"
        UltraExplorerBarItem15.Key = "Exit"
        Appearance61.Image = Global.My.Resources.Resources.SelectLogout
        UltraExplorerBarItem15.Settings.AppearancesLarge.Appearance = Appearance61
        UltraExplorerBarItem15.Text = "Exit"
        UltraExplorerBarGroup4.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem13, UltraExplorerBarItem14, UltraExplorerBarItem15})
        UltraExplorerBarGroup4.Key = "Asset"
        UltraExplorerBarGroup4.Text = "Asset"
        UltraExplorerBarItem16.Key = "Add"
        Appearance62.Image = Global.My.Resources.Resources.SelectAdd
        UltraExplorerBarItem16.Settings.AppearancesLarge.Appearance = Appearance62
        UltraExplorerBarItem16.Text = "Add"
        UltraExplorerBarItem17.Key = "Delete"
        Appearance63.Image = Global.My.Resources.Resources.SelectDelete
        UltraExplorerBarItem17.Settings.AppearancesLarge.Appearance = Appearance63
        UltraExplorerBarItem17.Text = "Delete"
        UltraExplorerBarItem18.Key = "View"
        Appearance64.Image = Global.My.Resources.Resources.SelectSearch
        UltraExplorerBarItem18.Settings.AppearancesLarge.Appearance = Appearance64
        UltraExplorerBarItem18.Text = "View"
        UltraExplorerBarGroup5.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem16, UltraExplorerBarItem17, UltraExplorerBarItem18})
        UltraExplorerBarGroup5.Key = "Attachment"
        UltraExplorerBarGroup5.Text = "Attachment"
        UltraExplorerBarItem19.Key = "Add"
        Appearance65.Image = Global.My.Resources.Resources.SelectAdd
        UltraExplorerBarItem19.Settings.AppearancesLarge.Appearance = Appearance65
        UltraExplorerBarItem19.Text = "Add"
        UltraExplorerBarItem20.Key = "Delete"
        Appearance66.Image = Global.My.Resources.Resources.SelectDelete
        UltraExplorerBarItem20.Settings.AppearancesLarge.Appearance = Appearance66
        UltraExplorerBarItem20.Text = "Delete"
        UltraExplorerBarItem21.Key = "Save"
        Appearance67.Image = Global.My.Resources.Resources.SelectSave
        UltraExplorerBarItem21.Settings.AppearancesLarge.Appearance = Appearance67
        UltraExplorerBarItem21.Text = "Save"
        UltraExplorerBarItem22.Key = "Cancel"
        Appearance68.Image = Global.My.Resources.Resources.Select1
        UltraExplorerBarItem22.Settings.AppearancesLarge.Appearance = Appearance68
        UltraExplorerBarItem22.Text = "Cancel"
        UltraExplorerBarGroup6.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem19, UltraExplorerBarItem20, UltraExplorerBarItem21, UltraExplorerBarItem22})
        UltraExplorerBarGroup6.Key = "Picture"
        UltraExplorerBarGroup6.Text = "Picture"
        UltraExplorerBarItem23.Key = "Print History"
        Appearance69.Image = Global.My.Resources.Resources.SelectPrint
        UltraExplorerBarItem23.Settings.AppearancesLarge.Appearance = Appearance69
        UltraExplorerBarItem23.Text = "Print History"
        UltraExplorerBarItem24.Key = "Save"
        Appearance70.Image = Global.My.Resources.Resources.SelectSave
        UltraExplorerBarItem24.Settings.AppearancesLarge.Appearance = Appearance70
        UltraExplorerBarItem24.Text = "Save"
        UltraExplorerBarItem25.Key = "Cancel"
        Appearance71.Image = Global.My.Resources.Resources.Select1
        UltraExplorerBarItem25.Settings.AppearancesLarge.Appearance = Appearance71
        UltraExplorerBarItem25.Text = "Cancel"
        UltraExplorerBarGroup7.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem23, UltraExplorerBarItem24, UltraExplorerBarItem25})
        UltraExplorerBarGroup7.Key = "Maintenance"
        UltraExplorerBarGroup7.Text = "Maintenance"
        UltraExplorerBarItem26.Key = "Print Transactions"
        Appearance72.Image = Global.My.Resources.Resources.SelectPrint
        UltraExplorerBarItem26.Settings.AppearancesLarge.Appearance = Appearance72
        UltraExplorerBarItem26.Text = "Print Transactions"
        UltraExplorerBarItem27.Key = "Export Excel"
        Appearance73.ForeColor = System.Drawing.Color.Red
        UltraExplorerBarItem27.Settings.AppearancesLarge.ActiveAppearance = Appearance73
        Appearance74.Image = Global.My.Resources.Resources.SelectReport
        UltraExplorerBarItem27.Settings.AppearancesLarge.Appearance = Appearance74
        UltraExplorerBarItem27.Text = "Export Excel"
        UltraExplorerBarItem28.Key = "Save"
        Appearance75.Image = Global.My.Resources.Resources.SelectSave
        UltraExplorerBarItem28.Settings.AppearancesLarge.Appearance = Appearance75
        UltraExplorerBarItem28.Text = "Save"
        UltraExplorerBarItem29.Key = "Cancel"
        Appearance76.Image = Global.My.Resources.Resources.Select1
        UltraExplorerBarItem29.Settings.AppearancesLarge.Appearance = Appearance76
        UltraExplorerBarItem29.Text = "Cancel"
        UltraExplorerBarGroup8.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem26, UltraExplorerBarItem27, UltraExplorerBarItem28, UltraExplorerBarItem29})
        UltraExplorerBarGroup8.Key = "Transaction History"
        UltraExplorerBarGroup8.Text = "Transaction History"
        lstbarAction.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup4, UltraExplorerBarGroup5, UltraExplorerBarGroup6, UltraExplorerBarGroup7, UltraExplorerBarGroup8})
        lstbarAction.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.LargeImagesWithText
        lstbarAction.ImageSizeLarge = New System.Drawing.Size(60, 60)
        lstbarAction.Location = New System.Drawing.Point(0, 0)
        lstbarAction.Name = "lstbarAction"
        lstbarAction.Size = New System.Drawing.Size(136, 669)
        lstbarAction.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.Listbar
        lstbarAction.TabIndex = 1
        '
        'UltraPrintPreviewControl1
        '
        UltraPrintPreviewControl1.BackColorInternal = System.Drawing.SystemColors.ControlDark
        UltraPrintPreviewControl1.ForeColor = System.Drawing.SystemColors.ControlLightLight
        UltraPrintPreviewControl1.Location = New System.Drawing.Point(0, 0)
        UltraPrintPreviewControl1.Name = "UltraPrintPreviewControl1"
        UltraPrintPreviewControl1.Size = New System.Drawing.Size(100, 100)
        UltraPrintPreviewControl1.TabIndex = 2
        UltraPrintPreviewControl1.Text = "UltraPrintPreviewControl1"
        '
        'UltraTextEditor1
        '
        UltraTextEditor1.Location = New System.Drawing.Point(143, 202)
        UltraTextEditor1.Name = "UltraTextEditor1"
        UltraTextEditor1.Size = New System.Drawing.Size(172, 21)
        UltraTextEditor1.TabIndex = 37
        '
        'UltraTextEditor2
        '
        UltraTextEditor2.Location = New System.Drawing.Point(143, 155)
        UltraTextEditor2.Name = "UltraTextEditor2"
        UltraTextEditor2.Size = New System.Drawing.Size(172, 21)
        UltraTextEditor2.TabIndex = 36
        '
        'UltraLabel15
        '
        UltraLabel15.Location = New System.Drawing.Point(16, 155)
        UltraLabel15.Name = "UltraLabel15"
        UltraLabel15.Size = New System.Drawing.Size(110, 23)
        UltraLabel15.TabIndex = 35
        UltraLabel15.Text = "User Defined 4 :"
        '
        'UltraLabel16
        '
        UltraLabel16.Location = New System.Drawing.Point(16, 202)
        UltraLabel16.Name = "UltraLabel16"
        UltraLabel16.Size = New System.Drawing.Size(110, 23)
        UltraLabel16.TabIndex = 34
        UltraLabel16.Text = "User Defined 5 :"
        '
        'UltraLabel21
        '
        UltraLabel21.Location = New System.Drawing.Point(16, 31)
        UltraLabel21.Name = "UltraLabel21"
        UltraLabel21.Size = New System.Drawing.Size(121, 23)
        UltraLabel21.TabIndex = 33
        UltraLabel21.Text = "User Defined 1 :"
        '
        'UltraTextEditor3
        '
        UltraTextEditor3.Location = New System.Drawing.Point(143, 113)
        UltraTextEditor3.Name = "UltraTextEditor3"
        UltraTextEditor3.Size = New System.Drawing.Size(172, 21)
        UltraTextEditor3.TabIndex = 30
        '
        'UltraLabel22
        '
        UltraLabel22.Location = New System.Drawing.Point(16, 69)
        UltraLabel22.Name = "UltraLabel22"
        UltraLabel22.Size = New System.Drawing.Size(121, 23)
        UltraLabel22.TabIndex = 32
        UltraLabel22.Text = "User Defined 2 :"
        '
        'UltraTextEditor4
        '
        UltraTextEditor4.Location = New System.Drawing.Point(143, 69)
        UltraTextEditor4.Name = "UltraTextEditor4"
        UltraTextEditor4.Size = New System.Drawing.Size(172, 21)
        UltraTextEditor4.TabIndex = 29
        '
        'UltraLabel23
        '
        UltraLabel23.Location = New System.Drawing.Point(16, 113)
        UltraLabel23.Name = "UltraLabel23"
        UltraLabel23.Size = New System.Drawing.Size(110, 23)
        UltraLabel23.TabIndex = 31
        UltraLabel23.Text = "User Defined 3 :"
        '
        'UltraTextEditor5
        '
        UltraTextEditor5.Location = New System.Drawing.Point(143, 31)
        UltraTextEditor5.Name = "UltraTextEditor5"
        UltraTextEditor5.Size = New System.Drawing.Size(172, 21)
        UltraTextEditor5.TabIndex = 28
        '
        'UltraLabel24
        '
        UltraLabel24.Location = New System.Drawing.Point(330, 69)
        UltraLabel24.Name = "UltraLabel24"
        UltraLabel24.Size = New System.Drawing.Size(110, 23)
        UltraLabel24.TabIndex = 35
        UltraLabel24.Text = "User Defined 4 :"
        '
        'UltraLabel25
        '
        UltraLabel25.Location = New System.Drawing.Point(16, 105)
        UltraLabel25.Name = "UltraLabel25"
        UltraLabel25.Size = New System.Drawing.Size(110, 23)
        UltraLabel25.TabIndex = 34
        UltraLabel25.Text = "User Defined 5 :"
        '
        'UltraLabel26
        '
        UltraLabel26.Location = New System.Drawing.Point(16, 31)
    End Sub

#End Region

End Class
