Partial Class frmInventoryEdit
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeScheduleAndDetailsLayout()
        Dim Appearance136 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance137 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance138 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance139 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance140 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance141 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance142 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance143 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance144 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance145 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance147 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance148 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance149 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance150 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance151 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance152 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance153 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance154 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance155 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance156 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance157 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance158 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance159 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance160 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance161 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance94 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance95 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance96 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance97 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance98 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance99 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance100 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance101 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance102 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance103 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance104 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance105 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance93 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim DateButton1 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
        Dim DateButton2 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance130 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance131 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance132 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance133 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance134 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance135 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance129 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance114 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance115 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance116 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance117 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance118 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance119 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance120 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance121 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance122 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance123 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance124 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance125 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance126 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance108 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance109 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance110 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance111 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.cbMonthlyDay2.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance136.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cbMonthlyDay2.DisplayLayout.Override.TemplateAddRowAppearance = Appearance136
        Me.cbMonthlyDay2.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cbMonthlyDay2.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cbMonthlyDay2.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cbMonthlyDay2.Location = New System.Drawing.Point(29, 77)
        Me.cbMonthlyDay2.Name = "cbMonthlyDay2"
        Me.cbMonthlyDay2.Size = New System.Drawing.Size(50, 22)
        Me.cbMonthlyDay2.TabIndex = 12
        Me.cbMonthlyDay2.Text = "1st"
        '
        'UltraLabel36
        '
        Me.UltraLabel36.Location = New System.Drawing.Point(236, 83)
        Me.UltraLabel36.Name = "UltraLabel36"
        Me.UltraLabel36.Size = New System.Drawing.Size(50, 16)
        Me.UltraLabel36.TabIndex = 11
        Me.UltraLabel36.Text = "month(s)"
        '
        'cbMonthlyMonth2
        '
        Appearance137.BackColor = System.Drawing.SystemColors.Window
        Appearance137.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cbMonthlyMonth2.DisplayLayout.Appearance = Appearance137
        Me.cbMonthlyMonth2.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbMonthlyMonth2.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance138.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance138.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance138.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance138.BorderColor = System.Drawing.SystemColors.Window
        Me.cbMonthlyMonth2.DisplayLayout.GroupByBox.Appearance = Appearance138
        Appearance139.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbMonthlyMonth2.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance139
        Me.cbMonthlyMonth2.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance140.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance140.BackColor2 = System.Drawing.SystemColors.Control
        Appearance140.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance140.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbMonthlyMonth2.DisplayLayout.GroupByBox.PromptAppearance = Appearance140
        Me.cbMonthlyMonth2.DisplayLayout.MaxColScrollRegions = 1
        Me.cbMonthlyMonth2.DisplayLayout.MaxRowScrollRegions = 1
        Appearance141.BackColor = System.Drawing.SystemColors.Window
        Appearance141.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbMonthlyMonth2.DisplayLayout.Override.ActiveCellAppearance = Appearance141
        Appearance142.BackColor = System.Drawing.SystemColors.Highlight
        Appearance142.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cbMonthlyMonth2.DisplayLayout.Override.ActiveRowAppearance = Appearance142
        Me.cbMonthlyMonth2.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cbMonthlyMonth2.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance143.BackColor = System.Drawing.SystemColors.Window
        Me.cbMonthlyMonth2.DisplayLayout.Override.CardAreaAppearance = Appearance143
        Appearance144.BorderColor = System.Drawing.Color.Silver
        Appearance144.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cbMonthlyMonth2.DisplayLayout.Override.CellAppearance = Appearance144
        Me.cbMonthlyMonth2.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cbMonthlyMonth2.DisplayLayout.Override.CellPadding = 0
        Appearance145.BackColor = System.Drawing.SystemColors.Control
        Appearance145.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance145.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance145.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance145.BorderColor = System.Drawing.SystemColors.Window
        Me.cbMonthlyMonth2.DisplayLayout.Override.GroupByRowAppearance = Appearance145
        Appearance147.TextHAlignAsString = "Left"
        Me.cbMonthlyMonth2.DisplayLayout.Override.HeaderAppearance = Appearance147
        Me.cbMonthlyMonth2.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cbMonthlyMonth2.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance148.BackColor = System.Drawing.SystemColors.Window
        Appearance148.BorderColor = System.Drawing.Color.Silver
        Me.cbMonthlyMonth2.DisplayLayout.Override.RowAppearance = Appearance148
        Me.cbMonthlyMonth2.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance149.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cbMonthlyMonth2.DisplayLayout.Override.TemplateAddRowAppearance = Appearance149
        Me.cbMonthlyMonth2.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cbMonthlyMonth2.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cbMonthlyMonth2.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cbMonthlyMonth2.Location = New System.Drawing.Point(201, 77)
        Me.cbMonthlyMonth2.Name = "cbMonthlyMonth2"
        Me.cbMonthlyMonth2.Size = New System.Drawing.Size(34, 22)
        Me.cbMonthlyMonth2.TabIndex = 10
        Me.cbMonthlyMonth2.Text = "1"
        '
        'UltraLabel35
        '
        Me.UltraLabel35.Location = New System.Drawing.Point(167, 81)
        Me.UltraLabel35.Name = "UltraLabel35"
        Me.UltraLabel35.Size = New System.Drawing.Size(36, 16)
        Me.UltraLabel35.TabIndex = 9
        Me.UltraLabel35.Text = "every "
        '
        'UltraLabel34
        '
        Me.UltraLabel34.Location = New System.Drawing.Point(214, 46)
        Me.UltraLabel34.Name = "UltraLabel34"
        Me.UltraLabel34.Size = New System.Drawing.Size(50, 16)
        Me.UltraLabel34.TabIndex = 7
        Me.UltraLabel34.Text = "month(s)"
        '
        'cbMonthlyMonth1
        '
        Appearance150.BackColor = System.Drawing.SystemColors.Window
        Appearance150.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cbMonthlyMonth1.DisplayLayout.Appearance = Appearance150
        Me.cbMonthlyMonth1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbMonthlyMonth1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance151.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance151.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance151.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance151.BorderColor = System.Drawing.SystemColors.Window
        Me.cbMonthlyMonth1.DisplayLayout.GroupByBox.Appearance = Appearance151
        Appearance152.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbMonthlyMonth1.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance152
        Me.cbMonthlyMonth1.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance153.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance153.BackColor2 = System.Drawing.SystemColors.Control
        Appearance153.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance153.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbMonthlyMonth1.DisplayLayout.GroupByBox.PromptAppearance = Appearance153
        Me.cbMonthlyMonth1.DisplayLayout.MaxColScrollRegions = 1
        Me.cbMonthlyMonth1.DisplayLayout.MaxRowScrollRegions = 1
        Appearance154.BackColor = System.Drawing.SystemColors.Window
        Appearance154.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbMonthlyMonth1.DisplayLayout.Override.ActiveCellAppearance = Appearance154
        Appearance155.BackColor = System.Drawing.SystemColors.Highlight
        Appearance155.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cbMonthlyMonth1.DisplayLayout.Override.ActiveRowAppearance = Appearance155
        Me.cbMonthlyMonth1.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cbMonthlyMonth1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance156.BackColor = System.Drawing.SystemColors.Window
        Me.cbMonthlyMonth1.DisplayLayout.Override.CardAreaAppearance = Appearance156
        Appearance157.BorderColor = System.Drawing.Color.Silver
        Appearance157.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cbMonthlyMonth1.DisplayLayout.Override.CellAppearance = Appearance157
        Me.cbMonthlyMonth1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cbMonthlyMonth1.DisplayLayout.Override.CellPadding = 0
        Appearance158.BackColor = System.Drawing.SystemColors.Control
        Appearance158.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance158.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance158.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance158.BorderColor = System.Drawing.SystemColors.Window
        Me.cbMonthlyMonth1.DisplayLayout.Override.GroupByRowAppearance = Appearance158
        Appearance159.TextHAlignAsString = "Left"
        Me.cbMonthlyMonth1.DisplayLayout.Override.HeaderAppearance = Appearance159
        Me.cbMonthlyMonth1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cbMonthlyMonth1.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance160.BackColor = System.Drawing.SystemColors.Window
        Appearance160.BorderColor = System.Drawing.Color.Silver
        Me.cbMonthlyMonth1.DisplayLayout.Override.RowAppearance = Appearance160
        Me.cbMonthlyMonth1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance161.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cbMonthlyMonth1.DisplayLayout.Override.TemplateAddRowAppearance = Appearance161
        Me.cbMonthlyMonth1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cbMonthlyMonth1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cbMonthlyMonth1.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cbMonthlyMonth1.Location = New System.Drawing.Point(174, 43)
        Me.cbMonthlyMonth1.Name = "cbMonthlyMonth1"
        Me.cbMonthlyMonth1.Size = New System.Drawing.Size(34, 22)
        Me.cbMonthlyMonth1.TabIndex = 6
        Me.cbMonthlyMonth1.Text = "1"
        '
        'UltraLabel33
        '
        Me.UltraLabel33.Location = New System.Drawing.Point(118, 47)
        Me.UltraLabel33.Name = "UltraLabel33"
        Me.UltraLabel33.Size = New System.Drawing.Size(50, 16)
        Me.UltraLabel33.TabIndex = 5
        Me.UltraLabel33.Text = "of every "
        '
        'cbMonthlyDay1
        '
        Appearance94.BackColor = System.Drawing.SystemColors.Window
        Appearance94.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cbMonthlyDay1.DisplayLayout.Appearance = Appearance94
        Me.cbMonthlyDay1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbMonthlyDay1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance95.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance95.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance95.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance95.BorderColor = System.Drawing.SystemColors.Window
        Me.cbMonthlyDay1.DisplayLayout.GroupByBox.Appearance = Appearance95
        Appearance96.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbMonthlyDay1.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance96
        Me.cbMonthlyDay1.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance97.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance97.BackColor2 = System.Drawing.SystemColors.Control
        Appearance97.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance97.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbMonthlyDay1.DisplayLayout.GroupByBox.PromptAppearance = Appearance97
        Me.cbMonthlyDay1.DisplayLayout.MaxColScrollRegions = 1
        Me.cbMonthlyDay1.DisplayLayout.MaxRowScrollRegions = 1
        Appearance98.BackColor = System.Drawing.SystemColors.Window
        Appearance98.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbMonthlyDay1.DisplayLayout.Override.ActiveCellAppearance = Appearance98
        Appearance99.BackColor = System.Drawing.SystemColors.Highlight
        Appearance99.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cbMonthlyDay1.DisplayLayout.Override.ActiveRowAppearance = Appearance99
        Me.cbMonthlyDay1.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cbMonthlyDay1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance100.BackColor = System.Drawing.SystemColors.Window
        Me.cbMonthlyDay1.DisplayLayout.Override.CardAreaAppearance = Appearance100
        Appearance101.BorderColor = System.Drawing.Color.Silver
        Appearance101.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cbMonthlyDay1.DisplayLayout.Override.CellAppearance = Appearance101
        Me.cbMonthlyDay1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cbMonthlyDay1.DisplayLayout.Override.CellPadding = 0
        Appearance102.BackColor = System.Drawing.SystemColors.Control
        Appearance102.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance102.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance102.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance102.BorderColor = System.Drawing.SystemColors.Window
        Me.cbMonthlyDay1.DisplayLayout.Override.GroupByRowAppearance = Appearance102
        Appearance103.TextHAlignAsString = "Left"
        Me.cbMonthlyDay1.DisplayLayout.Override.HeaderAppearance = Appearance103
        Me.cbMonthlyDay1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cbMonthlyDay1.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance104.BackColor = System.Drawing.SystemColors.Window
        Appearance104.BorderColor = System.Drawing.Color.Silver
        Me.cbMonthlyDay1.DisplayLayout.Override.RowAppearance = Appearance104
        Me.cbMonthlyDay1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance105.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cbMonthlyDay1.DisplayLayout.Override.TemplateAddRowAppearance = Appearance105
        Me.cbMonthlyDay1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cbMonthlyDay1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cbMonthlyDay1.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cbMonthlyDay1.Location = New System.Drawing.Point(71, 44)
        Me.cbMonthlyDay1.Name = "cbMonthlyDay1"
        Me.cbMonthlyDay1.Size = New System.Drawing.Size(41, 22)
        Me.cbMonthlyDay1.TabIndex = 4
        Me.cbMonthlyDay1.Text = "1"
        '
        'UltraLabel32
        '
        Me.UltraLabel32.Location = New System.Drawing.Point(29, 47)
        Me.UltraLabel32.Name = "UltraLabel32"
        Me.UltraLabel32.Size = New System.Drawing.Size(36, 15)
        Me.UltraLabel32.TabIndex = 3
        Me.UltraLabel32.Text = "Day"
        '
        'osMonthType1
        '
        Me.osMonthType1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.osMonthType1.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Appearance93.TextHAlignAsString = "Center"
        Me.osMonthType1.ItemAppearance = Appearance93
        ValueListItem4.DataValue = "1"
        ValueListItem4.DisplayText = "  "
        ValueListItem5.DataValue = "2"
        ValueListItem5.DisplayText = "  "
        Me.osMonthType1.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem4, ValueListItem5})
        Me.osMonthType1.ItemSpacingVertical = 13
        Me.osMonthType1.Location = New System.Drawing.Point(7, 42)
        Me.osMonthType1.Name = "osMonthType1"
        Me.osMonthType1.Size = New System.Drawing.Size(19, 69)
        Me.osMonthType1.TabIndex = 2
        Me.osMonthType1.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        '
        'UltraLabel31
        '
        Me.UltraLabel31.Location = New System.Drawing.Point(7, 115)
        Me.UltraLabel31.Name = "UltraLabel31"
        Me.UltraLabel31.Size = New System.Drawing.Size(93, 23)
        Me.UltraLabel31.TabIndex = 1
        Me.UltraLabel31.Text = "Sched. Start:"
        '
        'calMonthlyStart
        '
        Me.calMonthlyStart.DateButtons.Add(DateButton1)
        Me.calMonthlyStart.Format = "dddd  , dd/MM/yyyy"
        Me.calMonthlyStart.Location = New System.Drawing.Point(106, 112)
        Me.calMonthlyStart.Name = "calMonthlyStart"
        Me.calMonthlyStart.NonAutoSizeHeight = 21
        Me.calMonthlyStart.Size = New System.Drawing.Size(152, 21)
        Me.calMonthlyStart.TabIndex = 0
        Me.calMonthlyStart.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        '
        'UltraTabPageControl11
        '
        Me.UltraTabPageControl11.Controls.Add(Me.gbAnnually)
        Me.UltraTabPageControl11.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl11.Name = "UltraTabPageControl11"
        Me.UltraTabPageControl11.Size = New System.Drawing.Size(290, 168)
        '
        'gbAnnually
        '
        Me.gbAnnually.Controls.Add(Me.UltraLabel42)
        Me.gbAnnually.Controls.Add(Me.calAnuallyStart)
        Me.gbAnnually.Location = New System.Drawing.Point(3, 3)
        Me.gbAnnually.Name = "gbAnnually"
        Me.gbAnnually.Size = New System.Drawing.Size(284, 162)
        Me.gbAnnually.TabIndex = 15
        Me.gbAnnually.Text = "Annually:"
        '
        'UltraLabel42
        '
        Me.UltraLabel42.Location = New System.Drawing.Point(6, 44)
        Me.UltraLabel42.Name = "UltraLabel42"
        Me.UltraLabel42.Size = New System.Drawing.Size(72, 23)
        Me.UltraLabel42.TabIndex = 1
        Me.UltraLabel42.Text = "Sched. Start:"
        '
        'calAnuallyStart
        '
        Me.calAnuallyStart.DateButtons.Add(DateButton2)
        Me.calAnuallyStart.Format = "dddd  , dd/MM/yyyy"
        Me.calAnuallyStart.Location = New System.Drawing.Point(84, 41)
        Me.calAnuallyStart.Name = "calAnuallyStart"
        Me.calAnuallyStart.NonAutoSizeHeight = 21
        Me.calAnuallyStart.Size = New System.Drawing.Size(186, 21)
        Me.calAnuallyStart.TabIndex = 0
        Me.calAnuallyStart.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        '
        'UltraTabPageControl12
        '
        Me.UltraTabPageControl12.Controls.Add(Me.UltraGroupBox3)
        Me.UltraTabPageControl12.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl12.Name = "UltraTabPageControl12"
        Me.UltraTabPageControl12.Size = New System.Drawing.Size(290, 168)
        '
        'UltraGroupBox3
        '
        Me.UltraGroupBox3.Controls.Add(Me.UltraLabel51)
        Me.UltraGroupBox3.Controls.Add(Me.txtMileage)
        Me.UltraGroupBox3.Location = New System.Drawing.Point(3, 3)
        Me.UltraGroupBox3.Name = "UltraGroupBox3"
        Me.UltraGroupBox3.Size = New System.Drawing.Size(284, 162)
        Me.UltraGroupBox3.TabIndex = 16
        '
        'UltraLabel51
        '
        Me.UltraLabel51.Location = New System.Drawing.Point(202, 44)
        Me.UltraLabel51.Name = "UltraLabel51"
        Me.UltraLabel51.Size = New System.Drawing.Size(43, 23)
        Me.UltraLabel51.TabIndex = 3
        Me.UltraLabel51.Text = "Kms"
        '
        'txtMileage
        '
        Me.txtMileage.Location = New System.Drawing.Point(55, 41)
        Me.txtMileage.Name = "txtMileage"
        Me.txtMileage.Size = New System.Drawing.Size(137, 21)
        Me.txtMileage.TabIndex = 2
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UltraTabPageControl1.Controls.Add(Me.UltraGroupBox1)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(1, 23)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(836, 466)
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance1.BackColor = System.Drawing.SystemColors.Control
        Appearance1.BackColor2 = System.Drawing.SystemColors.Control
        Me.UltraGroupBox1.Appearance = Appearance1
        Me.UltraGroupBox1.Controls.Add(Me.btnZone)
        Me.UltraGroupBox1.Controls.Add(Me.cmbZone)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel59)
        Me.UltraGroupBox1.Controls.Add(Me.btnArea)
        Me.UltraGroupBox1.Controls.Add(Me.cmbRegion)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel60)
        Me.UltraGroupBox1.Controls.Add(Me.grAsset)
        Me.UltraGroupBox1.Controls.Add(Me.btnSite)
        Me.UltraGroupBox1.Controls.Add(Me.btnLocation)
        Me.UltraGroupBox1.Controls.Add(Me.btnDeptCode)
        Me.UltraGroupBox1.Controls.Add(Me.btnAssetType)
        Me.UltraGroupBox1.Controls.Add(Me.gbTypeInfo)
        Me.UltraGroupBox1.Controls.Add(Me.txtAdditionalInfo)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel4)
        Me.UltraGroupBox1.Controls.Add(Me.cbCondition)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel10)
        Me.UltraGroupBox1.Controls.Add(Me.cbDeptCode)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel9)
        Me.UltraGroupBox1.Controls.Add(Me.cbLocation)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel8)
        Me.UltraGroupBox1.Controls.Add(Me.cbSite)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel7)
        Me.UltraGroupBox1.Controls.Add(Me.cbType)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel3)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(2, 3)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(831, 460)
        Me.UltraGroupBox1.TabIndex = 0
        Me.UltraGroupBox1.Text = "Details"
        '
        'btnZone
        '
        Me.btnZone.Location = New System.Drawing.Point(314, 101)
        Me.btnZone.Name = "btnZone"
        Me.btnZone.Size = New System.Drawing.Size(33, 22)
        Me.btnZone.TabIndex = 10
        Me.btnZone.Text = "..."
        '
        'cmbZone
        '
        Appearance130.BackColor = System.Drawing.SystemColors.Window
        Appearance130.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmbZone.DisplayLayout.Appearance = Appearance130
        Me.cmbZone.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cmbZone.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance131.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance131.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance131.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance131.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbZone.DisplayLayout.GroupByBox.Appearance = Appearance131
        Appearance132.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbZone.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance132
        Me.cmbZone.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance133.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance133.BackColor2 = System.Drawing.SystemColors.Control
        Appearance133.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance133.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbZone.DisplayLayout.GroupByBox.PromptAppearance = Appearance133
        Me.cmbZone.DisplayLayout.MaxColScrollRegions = 1
        Me.cmbZone.DisplayLayout.MaxRowScrollRegions = 1
        Appearance134.BackColor = System.Drawing.SystemColors.Window
        Appearance134.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbZone.DisplayLayout.Override.ActiveCellAppearance = Appearance134
        Appearance135.BackColor = System.Drawing.SystemColors.Highlight
        Appearance135.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmbZone.DisplayLayout.Override.ActiveRowAppearance = Appearance135
        Me.cmbZone.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cmbZone.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance9.BackColor = System.Drawing.SystemColors.Window
        Me.cmbZone.DisplayLayout.Override.CardAreaAppearance = Appearance9
        Appearance10.BorderColor = System.Drawing.Color.Silver
        Appearance10.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cmbZone.DisplayLayout.Override.CellAppearance = Appearance10
        Me.cmbZone.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cmbZone.DisplayLayout.Override.CellPadding = 0
        Appearance11.BackColor = System.Drawing.SystemColors.Control
        Appearance11.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance11.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance11.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbZone.DisplayLayout.Override.GroupByRowAppearance = Appearance11
        Appearance12.TextHAlignAsString = "Left"
        Me.cmbZone.DisplayLayout.Override.HeaderAppearance = Appearance12
        Me.cmbZone.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cmbZone.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance13.BackColor = System.Drawing.SystemColors.Window
        Appearance13.BorderColor = System.Drawing.Color.Silver
        Me.cmbZone.DisplayLayout.Override.RowAppearance = Appearance13
        Me.cmbZone.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance23.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmbZone.DisplayLayout.Override.TemplateAddRowAppearance = Appearance23
        Me.cmbZone.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cmbZone.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cmbZone.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cmbZone.Enabled = False
        Me.cmbZone.Location = New System.Drawing.Point(136, 101)
        Me.cmbZone.Name = "cmbZone"
        Me.cmbZone.Size = New System.Drawing.Size(172, 22)
        Me.cmbZone.TabIndex = 2
        '
        'UltraLabel59
        '
        Appearance129.ForeColor = System.Drawing.Color.Red
        Me.UltraLabel59.Appearance = Appearance129
        Me.UltraLabel59.Location = New System.Drawing.Point(19, 103)
        Me.UltraLabel59.Name = "UltraLabel59"
        Me.UltraLabel59.Size = New System.Drawing.Size(80, 23)
        Me.UltraLabel59.TabIndex = 47
        Me.UltraLabel59.Text = "Zone :"
        '
        'btnArea
        '
        Me.btnArea.Location = New System.Drawing.Point(314, 73)
        Me.btnArea.Name = "btnArea"
        Me.btnArea.Size = New System.Drawing.Size(33, 22)
        Me.btnArea.TabIndex = 9
        Me.btnArea.Text = "..."
        '
        'cmbRegion
        '
        Appearance114.BackColor = System.Drawing.SystemColors.Window
        Appearance114.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmbRegion.DisplayLayout.Appearance = Appearance114
        Me.cmbRegion.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cmbRegion.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance115.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance115.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance115.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance115.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbRegion.DisplayLayout.GroupByBox.Appearance = Appearance115
        Appearance116.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbRegion.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance116
        Me.cmbRegion.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance117.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance117.BackColor2 = System.Drawing.SystemColors.Control
        Appearance117.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance117.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbRegion.DisplayLayout.GroupByBox.PromptAppearance = Appearance117
        Me.cmbRegion.DisplayLayout.MaxColScrollRegions = 1
        Me.cmbRegion.DisplayLayout.MaxRowScrollRegions = 1
        Appearance118.BackColor = System.Drawing.SystemColors.Window
        Appearance118.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbRegion.DisplayLayout.Override.ActiveCellAppearance = Appearance118
        Appearance119.BackColor = System.Drawing.SystemColors.Highlight
        Appearance119.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmbRegion.DisplayLayout.Override.ActiveRowAppearance = Appearance119
        Me.cmbRegion.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cmbRegion.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance120.BackColor = System.Drawing.SystemColors.Window
        Me.cmbRegion.DisplayLayout.Override.CardAreaAppearance = Appearance120
        Appearance121.BorderColor = System.Drawing.Color.Silver
        Appearance121.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cmbRegion.DisplayLayout.Override.CellAppearance = Appearance121
        Me.cmbRegion.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cmbRegion.DisplayLayout.Override.CellPadding = 0
        Appearance122.BackColor = System.Drawing.SystemColors.Control
        Appearance122.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance122.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance122.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance122.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbRegion.DisplayLayout.Override.GroupByRowAppearance = Appearance122
        Appearance123.TextHAlignAsString = "Left"
        Me.cmbRegion.DisplayLayout.Override.HeaderAppearance = Appearance123
        Me.cmbRegion.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cmbRegion.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance124.BackColor = System.Drawing.SystemColors.Window
        Appearance124.BorderColor = System.Drawing.Color.Silver
        Me.cmbRegion.DisplayLayout.Override.RowAppearance = Appearance124
        Me.cmbRegion.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance125.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmbRegion.DisplayLayout.Override.TemplateAddRowAppearance = Appearance125
        Me.cmbRegion.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cmbRegion.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cmbRegion.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cmbRegion.Location = New System.Drawing.Point(136, 73)
        Me.cmbRegion.Name = "cmbRegion"
        Me.cmbRegion.Size = New System.Drawing.Size(172, 22)
        Me.cmbRegion.TabIndex = 1
        '
        'UltraLabel60
        '
        Appearance126.ForeColor = System.Drawing.Color.Red
        Me.UltraLabel60.Appearance = Appearance126
        Me.UltraLabel60.Location = New System.Drawing.Point(19, 75)
        Me.UltraLabel60.Name = "UltraLabel60"
        Me.UltraLabel60.Size = New System.Drawing.Size(80, 23)
        Me.UltraLabel60.TabIndex = 44
        Me.UltraLabel60.Text = "Region :"
        '
        'grAsset
        '
        Me.grAsset.Controls.Add(Me.txtUnit)
        Me.grAsset.Controls.Add(Me.UltraLabel58)
        Me.grAsset.Controls.Add(Me.txtQtyPack)
        Me.grAsset.Controls.Add(Me.UltraLabel57)
        Me.grAsset.Controls.Add(Me.txtQtyReOrder)
        Me.grAsset.Controls.Add(Me.UltraLabel56)
        Me.grAsset.Controls.Add(Me.txtQtyInStock)
        Me.grAsset.Controls.Add(Me.txtQtyMax)
        Me.grAsset.Controls.Add(Me.UltraLabel55)
        Me.grAsset.Controls.Add(Me.UltraLabel53)
        Me.grAsset.Controls.Add(Me.txtQtyMin)
        Me.grAsset.Controls.Add(Me.UltraLabel54)
        Me.grAsset.Location = New System.Drawing.Point(6, 245)
        Me.grAsset.Name = "grAsset"
        Me.grAsset.Size = New System.Drawing.Size(812, 90)
        Me.grAsset.TabIndex = 7
        Me.grAsset.Text = "Asset"
        '
        'txtUnit
        '
        Me.txtUnit.Location = New System.Drawing.Point(663, 48)
        Me.txtUnit.Name = "txtUnit"
        Me.txtUnit.Size = New System.Drawing.Size(137, 21)
        Me.txtUnit.TabIndex = 5
        '
        'UltraLabel58
        '
        Me.UltraLabel58.Location = New System.Drawing.Point(556, 48)
        Me.UltraLabel58.Name = "UltraLabel58"
        Me.UltraLabel58.Size = New System.Drawing.Size(91, 23)
        Me.UltraLabel58.TabIndex = 38
        Me.UltraLabel58.Text = "Unit of Measure :"
        '
        'txtQtyPack
        '
        Appearance108.TextHAlignAsString = "Right"
        Me.txtQtyPack.Appearance = Appearance108
        Me.txtQtyPack.Location = New System.Drawing.Point(402, 48)
        Me.txtQtyPack.Name = "txtQtyPack"
        Me.txtQtyPack.Size = New System.Drawing.Size(137, 21)
        Me.txtQtyPack.TabIndex = 3
        '
        'UltraLabel57
        '
        Me.UltraLabel57.Location = New System.Drawing.Point(308, 52)
        Me.UltraLabel57.Name = "UltraLabel57"
        Me.UltraLabel57.Size = New System.Drawing.Size(64, 23)
        Me.UltraLabel57.TabIndex = 36
        Me.UltraLabel57.Text = "Pack Qty :"
        '
        'txtQtyReOrder
        '
        Appearance109.TextHAlignAsString = "Right"
        Me.txtQtyReOrder.Appearance = Appearance109
        Me.txtQtyReOrder.Location = New System.Drawing.Point(141, 48)
        Me.txtQtyReOrder.Name = "txtQtyReOrder"
        Me.txtQtyReOrder.Size = New System.Drawing.Size(137, 21)
        Me.txtQtyReOrder.TabIndex = 1
        '
        'UltraLabel56
        '
        Me.UltraLabel56.Location = New System.Drawing.Point(20, 50)
        Me.UltraLabel56.Name = "UltraLabel56"
        Me.UltraLabel56.Size = New System.Drawing.Size(91, 23)
        Me.UltraLabel56.TabIndex = 34
        Me.UltraLabel56.Text = "ReOrder Qty :"
        '
        'txtQtyInStock
        '
        Appearance110.TextHAlignAsString = "Right"
        Me.txtQtyInStock.Appearance = Appearance110
        Me.txtQtyInStock.Location = New System.Drawing.Point(141, 19)
        Me.txtQtyInStock.Name = "txtQtyInStock"
        Me.txtQtyInStock.Size = New System.Drawing.Size(137, 21)
        Me.txtQtyInStock.TabIndex = 0
        '
        'txtQtyMax
        '
        Appearance111.TextHAlignAsString = "Right"
        Me.txtQtyMax.Appearance = Appearance111
        Me.txtQtyMax.Location = New System.Drawing.Point(663, 19)
        Me.txtQtyMax.Name = "txtQtyMax"
        Me.txtQtyMax.Size = New System.Drawing.Size(137, 21)
        Me.txtQtyMax.TabIndex = 4
        '
        'UltraLabel55
        '
        Me.UltraLabel55.Location = New System.Drawing.Point(569, 19)
        Me.UltraLabel55.Name = "UltraLabel55"
        Me.UltraLabel55.Size = New System.Drawing.Size(64, 23)
        Me.UltraLabel55.TabIndex = 32
        Me.UltraLabel55.Text = "Qty Max :"
    End Sub
End Class
