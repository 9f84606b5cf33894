Partial Class frmAssetEdit
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeScheduleAndDetailsLayout()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim DateButton4 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
        Dim DateButton3 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.UltraLabel36.Name = "UltraLabel36"
        Me.UltraLabel36.Size = New System.Drawing.Size(50, 16)
        Me.UltraLabel36.TabIndex = 11
        Me.UltraLabel36.Text = "month(s)"
        Appearance3.BackColor = System.Drawing.SystemColors.Window
        Appearance3.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cbMonthlyMonth2.DisplayLayout.Appearance = Appearance3
        Me.cbMonthlyMonth2.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbMonthlyMonth2.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance4.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance4.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance4.BorderColor = System.Drawing.SystemColors.Window
        Me.cbMonthlyMonth2.DisplayLayout.GroupByBox.Appearance = Appearance4
        Appearance5.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbMonthlyMonth2.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance5
        Me.cbMonthlyMonth2.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance13.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance13.BackColor2 = System.Drawing.SystemColors.Control
        Appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance13.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbMonthlyMonth2.DisplayLayout.GroupByBox.PromptAppearance = Appearance13
        Me.cbMonthlyMonth2.DisplayLayout.MaxColScrollRegions = 1
        Me.cbMonthlyMonth2.DisplayLayout.MaxRowScrollRegions = 1
        Appearance6.BackColor = System.Drawing.SystemColors.Window
        Appearance6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbMonthlyMonth2.DisplayLayout.Override.ActiveCellAppearance = Appearance6
        Appearance7.BackColor = System.Drawing.SystemColors.Highlight
        Appearance7.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cbMonthlyMonth2.DisplayLayout.Override.ActiveRowAppearance = Appearance7
        Me.cbMonthlyMonth2.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cbMonthlyMonth2.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance8.BackColor = System.Drawing.SystemColors.Window
        Me.cbMonthlyMonth2.DisplayLayout.Override.CardAreaAppearance = Appearance8
        Appearance2.BorderColor = System.Drawing.Color.Silver
        Appearance2.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cbMonthlyMonth2.DisplayLayout.Override.CellAppearance = Appearance2
        Me.cbMonthlyMonth2.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cbMonthlyMonth2.DisplayLayout.Override.CellPadding = 0
        Appearance9.BackColor = System.Drawing.SystemColors.Control
        Appearance9.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance9.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance9.BorderColor = System.Drawing.SystemColors.Window
        Me.cbMonthlyMonth2.DisplayLayout.Override.GroupByRowAppearance = Appearance9
        Appearance11.TextHAlignAsString = "Left"
        Me.cbMonthlyMonth2.DisplayLayout.Override.HeaderAppearance = Appearance11
        Me.cbMonthlyMonth2.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cbMonthlyMonth2.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance12.BackColor = System.Drawing.SystemColors.Window
        Appearance12.BorderColor = System.Drawing.Color.Silver
        Me.cbMonthlyMonth2.DisplayLayout.Override.RowAppearance = Appearance12
        Me.cbMonthlyMonth2.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance14.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cbMonthlyMonth2.DisplayLayout.Override.TemplateAddRowAppearance = Appearance14
        Me.cbMonthlyMonth2.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        Me.cbMonthlyMonth2.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cbMonthlyMonth2.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cbMonthlyMonth2.Location = New System.Drawing.Point(201, 77)
        Me.cbMonthlyMonth2.Name = "cbMonthlyMonth2"
        Me.cbMonthlyMonth2.Size = New System.Drawing.Size(34, 22)
        Me.cbMonthlyMonth2.TabIndex = 10
        Me.cbMonthlyMonth2.Text = "1"
        Me.UltraLabel35.Location = New System.Drawing.Point(167, 81)
        Me.UltraLabel35.Name = "UltraLabel35"
        Me.UltraLabel35.Size = New System.Drawing.Size(36, 16)
        Me.UltraLabel35.TabIndex = 9
        Me.UltraLabel35.Text = "every "
        Me.UltraLabel34.Location = New System.Drawing.Point(214, 46)
        Me.UltraLabel34.Name = "UltraLabel34"
        Me.UltraLabel34.Size = New System.Drawing.Size(50, 16)
        Me.UltraLabel34.TabIndex = 7
        Me.UltraLabel34.Text = "month(s)"
        Appearance20.BackColor = System.Drawing.SystemColors.Window
        Appearance20.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cbMonthlyMonth1.DisplayLayout.Appearance = Appearance20
        Me.cbMonthlyMonth1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbMonthlyMonth1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance21.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance21.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance21.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance21.BorderColor = System.Drawing.SystemColors.Window
        Me.cbMonthlyMonth1.DisplayLayout.GroupByBox.Appearance = Appearance21
        Appearance15.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbMonthlyMonth1.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance15
        Me.cbMonthlyMonth1.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance16.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance16.BackColor2 = System.Drawing.SystemColors.Control
        Appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance16.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbMonthlyMonth1.DisplayLayout.GroupByBox.PromptAppearance = Appearance16
        Me.cbMonthlyMonth1.DisplayLayout.MaxColScrollRegions = 1
        Me.cbMonthlyMonth1.DisplayLayout.MaxRowScrollRegions = 1
        Appearance17.BackColor = System.Drawing.SystemColors.Window
        Appearance17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbMonthlyMonth1.DisplayLayout.Override.ActiveCellAppearance = Appearance17
        Appearance18.BackColor = System.Drawing.SystemColors.Highlight
        Appearance18.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cbMonthlyMonth1.DisplayLayout.Override.ActiveRowAppearance = Appearance18
        Me.cbMonthlyMonth1.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cbMonthlyMonth1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance19.BackColor = System.Drawing.SystemColors.Window
        Me.cbMonthlyMonth1.DisplayLayout.Override.CardAreaAppearance = Appearance19
        Appearance1.BorderColor = System.Drawing.Color.Silver
        Appearance1.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cbMonthlyMonth1.DisplayLayout.Override.CellAppearance = Appearance1
        Me.cbMonthlyMonth1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cbMonthlyMonth1.DisplayLayout.Override.CellPadding = 0
        Appearance22.BackColor = System.Drawing.SystemColors.Control
        Appearance22.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance22.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance22.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance22.BorderColor = System.Drawing.SystemColors.Window
        Me.cbMonthlyMonth1.DisplayLayout.Override.GroupByRowAppearance = Appearance22
        Appearance23.TextHAlignAsString = "Left"
        Me.cbMonthlyMonth1.DisplayLayout.Override.HeaderAppearance = Appearance23
        Me.cbMonthlyMonth1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cbMonthlyMonth1.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance24.BackColor = System.Drawing.SystemColors.Window
        Appearance24.BorderColor = System.Drawing.Color.Silver
        Me.cbMonthlyMonth1.DisplayLayout.Override.RowAppearance = Appearance24
        Me.cbMonthlyMonth1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance25.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cbMonthlyMonth1.DisplayLayout.Override.TemplateAddRowAppearance = Appearance25
        Me.cbMonthlyMonth1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        Me.cbMonthlyMonth1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cbMonthlyMonth1.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cbMonthlyMonth1.Location = New System.Drawing.Point(174, 43)
        Me.cbMonthlyMonth1.Name = "cbMonthlyMonth1"
        Me.cbMonthlyMonth1.Size = New System.Drawing.Size(34, 22)
        Me.cbMonthlyMonth1.TabIndex = 6
        Me.cbMonthlyMonth1.Text = "1"
        Me.UltraLabel33.Location = New System.Drawing.Point(118, 47)
        Me.UltraLabel33.Name = "UltraLabel33"
        Me.UltraLabel33.Size = New System.Drawing.Size(50, 16)
        Me.UltraLabel33.TabIndex = 5
        Me.UltraLabel33.Text = "of every "
        Appearance26.BackColor = System.Drawing.SystemColors.Window
        Appearance26.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cbMonthlyDay1.DisplayLayout.Appearance = Appearance26
        Me.cbMonthlyDay1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbMonthlyDay1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance27.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance27.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance27.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance27.BorderColor = System.Drawing.SystemColors.Window
        Me.cbMonthlyDay1.DisplayLayout.GroupByBox.Appearance = Appearance27
        Appearance28.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbMonthlyDay1.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance28
        Me.cbMonthlyDay1.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance29.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance29.BackColor2 = System.Drawing.SystemColors.Control
        Appearance29.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance29.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbMonthlyDay1.DisplayLayout.GroupByBox.PromptAppearance = Appearance29
        Me.cbMonthlyDay1.DisplayLayout.MaxColScrollRegions = 1
        Me.cbMonthlyDay1.DisplayLayout.MaxRowScrollRegions = 1
        Appearance30.BackColor = System.Drawing.SystemColors.Window
        Appearance30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbMonthlyDay1.DisplayLayout.Override.ActiveCellAppearance = Appearance30
        Appearance31.BackColor = System.Drawing.SystemColors.Highlight
        Appearance31.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cbMonthlyDay1.DisplayLayout.Override.ActiveRowAppearance = Appearance31
        Me.cbMonthlyDay1.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cbMonthlyDay1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance32.BackColor = System.Drawing.SystemColors.Window
        Me.cbMonthlyDay1.DisplayLayout.Override.CardAreaAppearance = Appearance32
        Appearance33.BorderColor = System.Drawing.Color.Silver
        Appearance33.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cbMonthlyDay1.DisplayLayout.Override.CellAppearance = Appearance33
        Me.cbMonthlyDay1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cbMonthlyDay1.DisplayLayout.Override.CellPadding = 0
        Appearance34.BackColor = System.Drawing.SystemColors.Control
        Appearance34.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance34.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance34.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance34.BorderColor = System.Drawing.SystemColors.Window
        Me.cbMonthlyDay1.DisplayLayout.Override.GroupByRowAppearance = Appearance34
        Appearance35.TextHAlignAsString = "Left"
        Me.cbMonthlyDay1.DisplayLayout.Override.HeaderAppearance = Appearance35
        Me.cbMonthlyDay1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cbMonthlyDay1.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance36.BackColor = System.Drawing.SystemColors.Window
        Appearance36.BorderColor = System.Drawing.Color.Silver
        Me.cbMonthlyDay1.DisplayLayout.Override.RowAppearance = Appearance36
        Me.cbMonthlyDay1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance37.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cbMonthlyDay1.DisplayLayout.Override.TemplateAddRowAppearance = Appearance37
        Me.cbMonthlyDay1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        Me.cbMonthlyDay1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cbMonthlyDay1.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cbMonthlyDay1.Location = New System.Drawing.Point(71, 44)
        Me.cbMonthlyDay1.Name = "cbMonthlyDay1"
        Me.cbMonthlyDay1.Size = New System.Drawing.Size(41, 22)
        Me.cbMonthlyDay1.TabIndex = 4
        Me.cbMonthlyDay1.Text = "1"
        Me.UltraLabel32.Location = New System.Drawing.Point(29, 47)
        Me.UltraLabel32.Name = "UltraLabel32"
        Me.UltraLabel32.Size = New System.Drawing.Size(36, 15)
        Me.UltraLabel32.TabIndex = 3
        Me.UltraLabel32.Text = "Day"
        Me.osMonthType1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.osMonthType1.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Appearance10.TextHAlignAsString = "Center"
        Me.osMonthType1.ItemAppearance = Appearance10
        ValueListItem3.DataValue = "1"
        ValueListItem3.DisplayText = "  "
        ValueListItem4.DataValue = "2"
        ValueListItem4.DisplayText = "  "
        Me.osMonthType1.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem3, ValueListItem4})
        Me.osMonthType1.ItemSpacingVertical = 13
        Me.osMonthType1.Location = New System.Drawing.Point(7, 42)
        Me.osMonthType1.Name = "osMonthType1"
        Me.osMonthType1.Size = New System.Drawing.Size(19, 69)
        Me.osMonthType1.TabIndex = 2
        Me.osMonthType1.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.UltraLabel31.Location = New System.Drawing.Point(7, 115)
        Me.UltraLabel31.Name = "UltraLabel31"
        Me.UltraLabel31.Size = New System.Drawing.Size(93, 23)
        Me.UltraLabel31.TabIndex = 1
        Me.UltraLabel31.Text = "Sched. Start:"
        Me.calMonthlyStart.DateButtons.Add(DateButton4)
        Me.calMonthlyStart.Format = "dddd  , dd/MM/yyyy"
        Me.calMonthlyStart.Location = New System.Drawing.Point(106, 112)
        Me.calMonthlyStart.Name = "calMonthlyStart"
        Me.calMonthlyStart.NonAutoSizeHeight = 21
        Me.calMonthlyStart.Size = New System.Drawing.Size(152, 21)
        Me.calMonthlyStart.TabIndex = 0
        Me.calMonthlyStart.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        Me.UltraTabPageControl11.Controls.Add(Me.gbAnnually)
        Me.UltraTabPageControl11.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl11.Name = "UltraTabPageControl11"
        Me.UltraTabPageControl11.Size = New System.Drawing.Size(290, 168)
        Me.gbAnnually.Controls.Add(Me.UltraLabel42)
        Me.gbAnnually.Controls.Add(Me.calAnuallyStart)
        Me.gbAnnually.Location = New System.Drawing.Point(3, 3)
        Me.gbAnnually.Name = "gbAnnually"
        Me.gbAnnually.Size = New System.Drawing.Size(284, 162)
        Me.gbAnnually.TabIndex = 15
        Me.gbAnnually.Text = "Annually:"
        Me.UltraLabel42.Location = New System.Drawing.Point(6, 44)
        Me.UltraLabel42.Name = "UltraLabel42"
        Me.UltraLabel42.Size = New System.Drawing.Size(72, 23)
        Me.UltraLabel42.TabIndex = 1
        Me.UltraLabel42.Text = "Sched. Start:"
        Me.calAnuallyStart.DateButtons.Add(DateButton3)
        Me.calAnuallyStart.Format = "dddd  , dd/MM/yyyy"
        Me.calAnuallyStart.Location = New System.Drawing.Point(84, 41)
        Me.calAnuallyStart.Name = "calAnuallyStart"
        Me.calAnuallyStart.NonAutoSizeHeight = 21
        Me.calAnuallyStart.Size = New System.Drawing.Size(186, 21)
        Me.calAnuallyStart.TabIndex = 0
        Me.calAnuallyStart.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        Me.UltraTabPageControl12.Controls.Add(Me.UltraGroupBox3)
        Me.UltraTabPageControl12.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl12.Name = "UltraTabPageControl12"
        Me.UltraTabPageControl12.Size = New System.Drawing.Size(290, 168)
        Me.UltraGroupBox3.Controls.Add(Me.txtMileage)
        Me.UltraGroupBox3.Controls.Add(Me.UltraLabel51)
        Me.UltraGroupBox3.Location = New System.Drawing.Point(3, 3)
        Me.UltraGroupBox3.Name = "UltraGroupBox3"
        Me.UltraGroupBox3.Size = New System.Drawing.Size(284, 162)
        Me.UltraGroupBox3.TabIndex = 16
        Me.txtMileage.Location = New System.Drawing.Point(47, 40)
        Me.txtMileage.Name = "txtMileage"
        Me.txtMileage.Size = New System.Drawing.Size(149, 21)
        Me.txtMileage.TabIndex = 22
        Me.UltraLabel51.AutoSize = True
        Me.UltraLabel51.Location = New System.Drawing.Point(202, 44)
        Me.UltraLabel51.Name = "UltraLabel51"
        Me.UltraLabel51.Size = New System.Drawing.Size(27, 14)
        Me.UltraLabel51.TabIndex = 3
        Me.UltraLabel51.Text = "Kms"
        Me.UltraTabPageControl13.Controls.Add(Me.UltraGroupBox4)
        Me.UltraTabPageControl13.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl13.Name = "UltraTabPageControl13"
        Me.UltraTabPageControl13.Size = New System.Drawing.Size(290, 168)
        Me.UltraGroupBox4.Controls.Add(Me.txtHours)
        Me.UltraGroupBox4.Controls.Add(Me.UltraLabel11)
        Me.UltraGroupBox4.Location = New System.Drawing.Point(3, 3)
        Me.UltraGroupBox4.Name = "UltraGroupBox4"
        Me.UltraGroupBox4.Size = New System.Drawing.Size(284, 162)
        Me.UltraGroupBox4.TabIndex = 17
        Me.txtHours.Location = New System.Drawing.Point(47, 40)
        Me.txtHours.Name = "txtHours"
        Me.txtHours.Size = New System.Drawing.Size(149, 21)
        Me.txtHours.TabIndex = 21
        Me.UltraLabel11.AutoSize = True
        Me.UltraLabel11.Location = New System.Drawing.Point(202, 44)
        Me.UltraLabel11.Name = "UltraLabel11"
        Me.UltraLabel11.Size = New System.Drawing.Size(22, 14)
        Me.UltraLabel11.TabIndex = 3
        Me.UltraLabel11.Text = "Hrs"
        Me.UltraTabPageControl1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UltraTabPageControl1.Controls.Add(Me.UltraGroupBox1)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(1, 23)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(836, 508)
        Me.UltraGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance38.BackColor = System.Drawing.SystemColors.Control
        Appearance38.BackColor2 = System.Drawing.SystemColors.Control
        Me.UltraGroupBox1.Appearance = Appearance38
        Me.UltraGroupBox1.Controls.Add(Me.btnZone)
        Me.UltraGroupBox1.Controls.Add(Me.cmbZone)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel54)
        Me.UltraGroupBox1.Controls.Add(Me.btnRegion)
        Me.UltraGroupBox1.Controls.Add(Me.cmbRegion)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel53)
        Me.UltraGroupBox1.Controls.Add(Me.grAsset)
        Me.UltraGroupBox1.Controls.Add(Me.btnSite)
        Me.UltraGroupBox1.Controls.Add(Me.btnDeptCode)
        Me.UltraGroupBox1.Controls.Add(Me.btnAssetType)
        Me.UltraGroupBox1.Controls.Add(Me.btnLocation)
        Me.UltraGroupBox1.Controls.Add(Me.gbTypeInfo)
        Me.UltraGroupBox1.Controls.Add(Me.txtAdditionalInfo)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel7)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel4)
        Me.UltraGroupBox1.Controls.Add(Me.cbSite)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel8)
        Me.UltraGroupBox1.Controls.Add(Me.cbCondition)
        Me.UltraGroupBox1.Controls.Add(Me.cbLocation)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel10)
        Me.UltraGroupBox1.Controls.Add(Me.cmbDeptCode)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel9)
        Me.UltraGroupBox1.Controls.Add(Me.cbType)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel3)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(2, 3)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(831, 499)
        Me.UltraGroupBox1.TabIndex = 0
        Me.UltraGroupBox1.Text = "Details"
        Me.btnZone.Location = New System.Drawing.Point(308, 102)
        Me.btnZone.Name = "btnZone"
        Me.btnZone.Size = New System.Drawing.Size(33, 22)
        Me.btnZone.TabIndex = 9
        Me.btnZone.Text = "..."
        Appearance39.BackColor = System.Drawing.SystemColors.Window
        Appearance39.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmbZone.DisplayLayout.Appearance = Appearance39
        Me.cmbZone.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cmbZone.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance40.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance40.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance40.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance40.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbZone.DisplayLayout.GroupByBox.Appearance = Appearance40
        Appearance41.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbZone.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance41
        Me.cmbZone.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance42.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance42.BackColor2 = System.Drawing.SystemColors.Control
        Appearance42.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance42.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbZone.DisplayLayout.GroupByBox.PromptAppearance = Appearance42
        Me.cmbZone.DisplayLayout.MaxColScrollRegions = 1
        Me.cmbZone.DisplayLayout.MaxRowScrollRegions = 1
        Appearance43.BackColor = System.Drawing.SystemColors.Window
        Appearance43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbZone.DisplayLayout.Override.ActiveCellAppearance = Appearance43
        Appearance44.BackColor = System.Drawing.SystemColors.Highlight
        Appearance44.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmbZone.DisplayLayout.Override.ActiveRowAppearance = Appearance44
        Me.cmbZone.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cmbZone.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance45.BackColor = System.Drawing.SystemColors.Window
        Me.cmbZone.DisplayLayout.Override.CardAreaAppearance = Appearance45
        Appearance46.BorderColor = System.Drawing.Color.Silver
        Appearance46.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cmbZone.DisplayLayout.Override.CellAppearance = Appearance46
        Me.cmbZone.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cmbZone.DisplayLayout.Override.CellPadding = 0
        Appearance47.BackColor = System.Drawing.SystemColors.Control
        Appearance47.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance47.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance47.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance47.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbZone.DisplayLayout.Override.GroupByRowAppearance = Appearance47
        Appearance48.TextHAlignAsString = "Left"
        Me.cmbZone.DisplayLayout.Override.HeaderAppearance = Appearance48
        Me.cmbZone.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cmbZone.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance49.BackColor = System.Drawing.SystemColors.Window
        Appearance49.BorderColor = System.Drawing.Color.Silver
        Me.cmbZone.DisplayLayout.Override.RowAppearance = Appearance49
        Me.cmbZone.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance50.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmbZone.DisplayLayout.Override.TemplateAddRowAppearance = Appearance50
        Me.cmbZone.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        Me.cmbZone.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cmbZone.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cmbZone.Location = New System.Drawing.Point(130, 102)
        Me.cmbZone.Name = "cmbZone"
        Me.cmbZone.Size = New System.Drawing.Size(172, 22)
        Me.cmbZone.TabIndex = 2
        Appearance51.ForeColor = System.Drawing.Color.Red
        Me.UltraLabel54.Appearance = Appearance51
        Me.UltraLabel54.Location = New System.Drawing.Point(13, 104)
        Me.UltraLabel54.Name = "UltraLabel54"
        Me.UltraLabel54.Size = New System.Drawing.Size(80, 23)
        Me.UltraLabel54.TabIndex = 41
        Me.UltraLabel54.Text = "Zone :"
        Me.btnRegion.Location = New System.Drawing.Point(308, 74)
        Me.btnRegion.Name = "btnRegion"
        Me.btnRegion.Size = New System.Drawing.Size(33, 22)
        Me.btnRegion.TabIndex = 8
        Me.btnRegion.Text = "..."
        Appearance52.BackColor = System.Drawing.SystemColors.Window
        Appearance52.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmbRegion.DisplayLayout.Appearance = Appearance52
        Me.cmbRegion.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cmbRegion.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance53.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance53.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance53.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance53.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbRegion.DisplayLayout.GroupByBox.Appearance = Appearance53
        Appearance54.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbRegion.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance54
        Me.cmbRegion.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance55.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance55.BackColor2 = System.Drawing.SystemColors.Control
        Appearance55.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance55.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbRegion.DisplayLayout.GroupByBox.PromptAppearance = Appearance55
        Me.cmbRegion.DisplayLayout.MaxColScrollRegions = 1
        Me.cmbRegion.DisplayLayout.MaxRowScrollRegions = 1
        Appearance56.BackColor = System.Drawing.SystemColors.Window
        Appearance56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbRegion.DisplayLayout.Override.ActiveCellAppearance = Appearance56
        Appearance57.BackColor = System.Drawing.SystemColors.Highlight
        Appearance57.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmbRegion.DisplayLayout.Override.ActiveRowAppearance = Appearance57
        Me.cmbRegion.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cmbRegion.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance58.BackColor = System.Drawing.SystemColors.Window
        Me.cmbRegion.DisplayLayout.Override.CardAreaAppearance = Appearance58
        Appearance59.BorderColor = System.Drawing.Color.Silver
        Appearance59.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cmbRegion.DisplayLayout.Override.CellAppearance = Appearance59
        Me.cmbRegion.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cmbRegion.DisplayLayout.Override.CellPadding = 0
        Appearance60.BackColor = System.Drawing.SystemColors.Control
        Appearance60.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance60.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance60.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance60.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbRegion.DisplayLayout.Override.GroupByRowAppearance = Appearance60
        Appearance61.TextHAlignAsString = "Left"
        Me.cmbRegion.DisplayLayout.Override.HeaderAppearance = Appearance61
        Me.cmbRegion.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cmbRegion.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance62.BackColor = System.Drawing.SystemColors.Window
        Appearance62.BorderColor = System.Drawing.Color.Silver
        Me.cmbRegion.DisplayLayout.Override.RowAppearance = Appearance62
        Me.cmbRegion.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance63.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmbRegion.DisplayLayout.Override.TemplateAddRowAppearance = Appearance63
        Me.cmbRegion.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        Me.cmbRegion.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cmbRegion.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cmbRegion.Location = New System.Drawing.Point(130, 74)
        Me.cmbRegion.Name = "cmbRegion"
        Me.cmbRegion.Size = New System.Drawing.Size(172, 22)
        Me.cmbRegion.TabIndex = 1
        Appearance64.ForeColor = System.Drawing.Color.Red
        Me.UltraLabel53.Appearance = Appearance64
        Me.UltraLabel53.Location = New System.Drawing.Point(13, 76)
        Me.UltraLabel53.Name = "UltraLabel53"
        Me.UltraLabel53.Size = New System.Drawing.Size(80, 23)
        Me.UltraLabel53.TabIndex = 38
        Me.UltraLabel53.Text = "Region :"
        Me.grAsset.Controls.Add(Me.txtSerialNo)
        Me.grAsset.Controls.Add(Me.lblSerialNumber)
        Me.grAsset.Controls.Add(Me.txtUserDefined10)
        Me.grAsset.Controls.Add(Me.UltraLabel52)
        Me.grAsset.Controls.Add(Me.UltraLabel49)
        Me.grAsset.Location = New System.Drawing.Point(13, 244)
        Me.grAsset.Name = "grAsset"
        Me.grAsset.Size = New System.Drawing.Size(812, 55)
        Me.grAsset.TabIndex = 35
        Me.grAsset.Text = "Asset"
        Me.txtSerialNo.Location = New System.Drawing.Point(132, 19)
        Me.txtSerialNo.Name = "txtSerialNo"
        Me.txtSerialNo.Size = New System.Drawing.Size(172, 21)
        Me.txtSerialNo.TabIndex = 0
        Me.lblSerialNumber.Location = New System.Drawing.Point(15, 21)
        Me.lblSerialNumber.Name = "lblSerialNumber"
        Me.lblSerialNumber.Size = New System.Drawing.Size(111, 23)
        Me.lblSerialNumber.TabIndex = 19
        Me.lblSerialNumber.Text = "Serial No :"
        Me.txtUserDefined10.Location = New System.Drawing.Point(548, 21)
        Me.txtUserDefined10.Name = "txtUserDefined10"
        Me.txtUserDefined10.Size = New System.Drawing.Size(172, 21)
        Me.txtUserDefined10.TabIndex = 1
        Me.UltraLabel52.Location = New System.Drawing.Point(726, 23)
        Me.UltraLabel52.Name = "UltraLabel52"
        Me.UltraLabel52.Size = New System.Drawing.Size(33, 23)
        Me.UltraLabel52.TabIndex = 2
        Me.UltraLabel52.Text = "Kms"
        Me.UltraLabel49.Location = New System.Drawing.Point(431, 23)
        Me.UltraLabel49.Name = "UltraLabel49"
        Me.UltraLabel49.Size = New System.Drawing.Size(111, 23)
        Me.UltraLabel49.TabIndex = 23
        Me.UltraLabel49.Text = "Mileage / Odometer :"
        Me.btnSite.Location = New System.Drawing.Point(308, 130)
        Me.btnSite.Name = "btnSite"
        Me.btnSite.Size = New System.Drawing.Size(33, 22)
        Me.btnSite.TabIndex = 10
        Me.btnSite.Text = "..."
        Me.btnDeptCode.Location = New System.Drawing.Point(308, 186)
        Me.btnDeptCode.Name = "btnDeptCode"
        Me.btnDeptCode.Size = New System.Drawing.Size(33, 21)
        Me.btnDeptCode.TabIndex = 12
        Me.btnDeptCode.Text = "..."
        Me.btnAssetType.Location = New System.Drawing.Point(308, 45)
        Me.btnAssetType.Name = "btnAssetType"
        Me.btnAssetType.Size = New System.Drawing.Size(33, 22)
        Me.btnAssetType.TabIndex = 7
        Me.btnAssetType.Text = "..."
        Me.btnLocation.Location = New System.Drawing.Point(308, 158)
        Me.btnLocation.Name = "btnLocation"
        Me.btnLocation.Size = New System.Drawing.Size(33, 22)
        Me.btnLocation.TabIndex = 11
        Me.btnLocation.Text = "..."
        Me.gbTypeInfo.Controls.Add(Me.lblSupplier)
        Me.gbTypeInfo.Controls.Add(Me.UltraLabel50)
        Me.gbTypeInfo.Controls.Add(Me.lblCategory)
        Me.gbTypeInfo.Controls.Add(Me.lblModel)
        Me.gbTypeInfo.Controls.Add(Me.lblManufacturer)
        Me.gbTypeInfo.Controls.Add(Me.lblDescription)
        Me.gbTypeInfo.Controls.Add(Me.UltraLabel12)
        Me.gbTypeInfo.Controls.Add(Me.UltraLabel5)
        Me.gbTypeInfo.Controls.Add(Me.UltraLabel2)
        Me.gbTypeInfo.Controls.Add(Me.UltraLabel1)
    End Sub

End Class
