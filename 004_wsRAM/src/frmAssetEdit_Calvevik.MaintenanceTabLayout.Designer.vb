Partial Class frmAssetEdit_Calvevik
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeMaintenanceTabLayout()
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim DateButton7 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim DateButton8 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab16 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab17 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab18 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab19 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab20 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab21 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance71 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance73 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance74 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance75 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance76 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance77 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance78 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance79 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance80 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim DateButton9 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim DateButton10 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim DateButton11 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim DateButton12 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim DateButton13 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        '
        'ceCurrentDepreciation
        '
        Me.ceCurrentDepreciation.Visible = False
        '
        'ceBookValue
        '
        Me.ceBookValue.Location = New System.Drawing.Point(510, 321)
        Me.ceBookValue.Name = "ceBookValue"
        Me.ceBookValue.Size = New System.Drawing.Size(152, 21)
        Me.ceBookValue.TabIndex = 9
        Me.ceBookValue.Visible = False
        '
        'ceSalvageValue
        '
        Me.ceSalvageValue.Location = New System.Drawing.Point(520, 80)
        Me.ceSalvageValue.Name = "ceSalvageValue"
        Me.ceSalvageValue.Size = New System.Drawing.Size(152, 21)
        Me.ceSalvageValue.TabIndex = 4
        '
        'cePurchaseCost
        '
        Me.cePurchaseCost.Location = New System.Drawing.Point(126, 107)
        Me.cePurchaseCost.Name = "cePurchaseCost"
        Me.cePurchaseCost.Size = New System.Drawing.Size(152, 21)
        Me.cePurchaseCost.TabIndex = 2
        '
        'txtDepreciationPO
        '
        Me.txtDepreciationPO.Location = New System.Drawing.Point(126, 53)
        Me.txtDepreciationPO.Name = "txtDepreciationPO"
        Me.txtDepreciationPO.Size = New System.Drawing.Size(152, 21)
        Me.txtDepreciationPO.TabIndex = 0
        '
        'gbDepreciationClassInfo
        '
        Me.gbDepreciationClassInfo.Controls.Add(Me.lblDepreciationLife)
        Me.gbDepreciationClassInfo.Controls.Add(Me.lblDepreciationMethod)
        Me.gbDepreciationClassInfo.Controls.Add(Me.lblDepreciationClass)
        Me.gbDepreciationClassInfo.Location = New System.Drawing.Point(20, 203)
        Me.gbDepreciationClassInfo.Name = "gbDepreciationClassInfo"
        Me.gbDepreciationClassInfo.Size = New System.Drawing.Size(249, 139)
        Me.gbDepreciationClassInfo.TabIndex = 10
        Me.gbDepreciationClassInfo.Text = "Class Info"
        Me.gbDepreciationClassInfo.Visible = False
        '
        'lblDepreciationLife
        '
        Me.lblDepreciationLife.Location = New System.Drawing.Point(18, 87)
        Me.lblDepreciationLife.Name = "lblDepreciationLife"
        Me.lblDepreciationLife.Size = New System.Drawing.Size(210, 23)
        Me.lblDepreciationLife.TabIndex = 2
        Me.lblDepreciationLife.Text = "Life: 0 year(s) 0 month(s)"
        '
        'lblDepreciationMethod
        '
        Me.lblDepreciationMethod.Location = New System.Drawing.Point(19, 58)
        Me.lblDepreciationMethod.Name = "lblDepreciationMethod"
        Me.lblDepreciationMethod.Size = New System.Drawing.Size(210, 23)
        Me.lblDepreciationMethod.TabIndex = 1
        Me.lblDepreciationMethod.Text = "Depreciation Method: 0"
        '
        'lblDepreciationClass
        '
        Me.lblDepreciationClass.Location = New System.Drawing.Point(18, 29)
        Me.lblDepreciationClass.Name = "lblDepreciationClass"
        Me.lblDepreciationClass.Size = New System.Drawing.Size(210, 23)
        Me.lblDepreciationClass.TabIndex = 0
        Me.lblDepreciationClass.Text = "Class:"
        '
        'UltraLabel48
        '
        Me.UltraLabel48.Location = New System.Drawing.Point(366, 321)
        Me.UltraLabel48.Name = "UltraLabel48"
        Me.UltraLabel48.Size = New System.Drawing.Size(138, 20)
        Me.UltraLabel48.TabIndex = 9
        Me.UltraLabel48.Text = "Book Value :"
        Me.UltraLabel48.Visible = False
        '
        'UltraLabel47
        '
        Me.UltraLabel47.Location = New System.Drawing.Point(366, 294)
        Me.UltraLabel47.Name = "UltraLabel47"
        Me.UltraLabel47.Size = New System.Drawing.Size(138, 20)
        Me.UltraLabel47.TabIndex = 8
        Me.UltraLabel47.Text = "Current Depreciation :"
        Me.UltraLabel47.Visible = False
        '
        'UltraLabel46
        '
        Me.UltraLabel46.Location = New System.Drawing.Point(366, 267)
        Me.UltraLabel46.Name = "UltraLabel46"
        Me.UltraLabel46.Size = New System.Drawing.Size(138, 20)
        Me.UltraLabel46.TabIndex = 7
        Me.UltraLabel46.Text = "Total Depreciation :"
        Me.UltraLabel46.Visible = False
        '
        'UltraLabel45
        '
        Me.UltraLabel45.Location = New System.Drawing.Point(376, 134)
        Me.UltraLabel45.Name = "UltraLabel45"
        Me.UltraLabel45.Size = New System.Drawing.Size(138, 20)
        Me.UltraLabel45.TabIndex = 6
        Me.UltraLabel45.Text = "Last Depreciation Date:"
        '
        'UltraLabel44
        '
        Me.UltraLabel44.Location = New System.Drawing.Point(366, 213)
        Me.UltraLabel44.Name = "UltraLabel44"
        Me.UltraLabel44.Size = New System.Drawing.Size(138, 20)
        Me.UltraLabel44.TabIndex = 5
        Me.UltraLabel44.Text = "Depreciation Begin Date:"
        Me.UltraLabel44.Visible = False
        '
        'UltraLabel41
        '
        Me.UltraLabel41.Location = New System.Drawing.Point(414, 80)
        Me.UltraLabel41.Name = "UltraLabel41"
        Me.UltraLabel41.Size = New System.Drawing.Size(100, 20)
        Me.UltraLabel41.TabIndex = 3
        Me.UltraLabel41.Text = "Salvage Value:"
        '
        'UltraLabel40
        '
        Me.UltraLabel40.Location = New System.Drawing.Point(20, 107)
        Me.UltraLabel40.Name = "UltraLabel40"
        Me.UltraLabel40.Size = New System.Drawing.Size(100, 20)
        Me.UltraLabel40.TabIndex = 2
        Me.UltraLabel40.Text = "Purchase Cost:"
        '
        'UltraLabel39
        '
        Me.UltraLabel39.Location = New System.Drawing.Point(20, 80)
        Me.UltraLabel39.Name = "UltraLabel39"
        Me.UltraLabel39.Size = New System.Drawing.Size(100, 20)
        Me.UltraLabel39.TabIndex = 1
        Me.UltraLabel39.Text = "Purchase Date:"
        '
        'UltraLabel38
        '
        Me.UltraLabel38.Location = New System.Drawing.Point(20, 53)
        Me.UltraLabel38.Name = "UltraLabel38"
        Me.UltraLabel38.Size = New System.Drawing.Size(100, 20)
        Me.UltraLabel38.TabIndex = 0
        Me.UltraLabel38.Text = "Purchase Order:"
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.dgAttachment)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(836, 508)
        '
        'dgAttachment
        '
        Appearance33.BackColor = System.Drawing.SystemColors.Window
        Appearance33.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.dgAttachment.DisplayLayout.Appearance = Appearance33
        Me.dgAttachment.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.dgAttachment.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance34.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance34.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance34.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance34.BorderColor = System.Drawing.SystemColors.Window
        Me.dgAttachment.DisplayLayout.GroupByBox.Appearance = Appearance34
        Appearance35.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgAttachment.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance35
        Me.dgAttachment.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance36.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance36.BackColor2 = System.Drawing.SystemColors.Control
        Appearance36.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance36.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgAttachment.DisplayLayout.GroupByBox.PromptAppearance = Appearance36
        Me.dgAttachment.DisplayLayout.MaxColScrollRegions = 1
        Me.dgAttachment.DisplayLayout.MaxRowScrollRegions = 1
        Appearance37.BackColor = System.Drawing.SystemColors.Window
        Appearance37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dgAttachment.DisplayLayout.Override.ActiveCellAppearance = Appearance37
        Appearance38.BackColor = System.Drawing.SystemColors.Highlight
        Appearance38.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgAttachment.DisplayLayout.Override.ActiveRowAppearance = Appearance38
        Me.dgAttachment.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.dgAttachment.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance39.BackColor = System.Drawing.SystemColors.Window
        Me.dgAttachment.DisplayLayout.Override.CardAreaAppearance = Appearance39
        Appearance40.BorderColor = System.Drawing.Color.Silver
        Appearance40.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.dgAttachment.DisplayLayout.Override.CellAppearance = Appearance40
        Me.dgAttachment.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        Me.dgAttachment.DisplayLayout.Override.CellPadding = 0
        Appearance41.BackColor = System.Drawing.SystemColors.Control
        Appearance41.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance41.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance41.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance41.BorderColor = System.Drawing.SystemColors.Window
        Me.dgAttachment.DisplayLayout.Override.GroupByRowAppearance = Appearance41
        Appearance42.TextHAlignAsString = "Left"
        Me.dgAttachment.DisplayLayout.Override.HeaderAppearance = Appearance42
        Me.dgAttachment.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.dgAttachment.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance43.BackColor = System.Drawing.SystemColors.Window
        Appearance43.BorderColor = System.Drawing.Color.Silver
        Me.dgAttachment.DisplayLayout.Override.RowAppearance = Appearance43
        Me.dgAttachment.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance44.BackColor = System.Drawing.SystemColors.ControlLight
        Me.dgAttachment.DisplayLayout.Override.TemplateAddRowAppearance = Appearance44
        Me.dgAttachment.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.dgAttachment.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.dgAttachment.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.dgAttachment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgAttachment.Location = New System.Drawing.Point(0, 0)
        Me.dgAttachment.Name = "dgAttachment"
        Me.dgAttachment.Size = New System.Drawing.Size(836, 508)
        Me.dgAttachment.TabIndex = 0
        Me.dgAttachment.Text = "UltraGrid1"
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.pbAssetPicture)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(836, 508)
        '
        'pbAssetPicture
        '
        Me.pbAssetPicture.BorderShadowColor = System.Drawing.Color.Empty
        Me.pbAssetPicture.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbAssetPicture.Location = New System.Drawing.Point(0, 0)
        Me.pbAssetPicture.Name = "pbAssetPicture"
        Me.pbAssetPicture.Size = New System.Drawing.Size(836, 508)
        Me.pbAssetPicture.TabIndex = 0
        '
        'UltraTabPageControl4
        '
        Me.UltraTabPageControl4.Controls.Add(Me.GroupBox2)
        Me.UltraTabPageControl4.Controls.Add(Me.GroupBox1)
        Me.UltraTabPageControl4.Controls.Add(Me.gbSchedule)
        Me.UltraTabPageControl4.Controls.Add(Me.gbHistory)
        Me.UltraTabPageControl4.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        Me.UltraTabPageControl4.Size = New System.Drawing.Size(836, 508)
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkMaintainAsset)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(306, 42)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        '
        'chkMaintainAsset
        '
        Me.chkMaintainAsset.Location = New System.Drawing.Point(6, 16)
        Me.chkMaintainAsset.Name = "chkMaintainAsset"
        Me.chkMaintainAsset.Size = New System.Drawing.Size(102, 20)
        Me.chkMaintainAsset.TabIndex = 1
        Me.chkMaintainAsset.Text = "Maintain Asset"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.UltraLabel17)
        Me.GroupBox1.Controls.Add(Me.txtInstructions)
        Me.GroupBox1.Controls.Add(Me.txtProvider)
        Me.GroupBox1.Controls.Add(Me.UltraLabel19)
        Me.GroupBox1.Controls.Add(Me.UltraLabel6)
        Me.GroupBox1.Controls.Add(Me.UltraLabel18)
        Me.GroupBox1.Controls.Add(Me.calWarrantyEnds)
        Me.GroupBox1.Controls.Add(Me.calWarrantyBegins)
        Me.GroupBox1.Location = New System.Drawing.Point(315, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(518, 151)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        '
        'UltraLabel17
        '
        Me.UltraLabel17.Location = New System.Drawing.Point(6, 19)
        Me.UltraLabel17.Name = "UltraLabel17"
        Me.UltraLabel17.Size = New System.Drawing.Size(79, 23)
        Me.UltraLabel17.TabIndex = 11
        Me.UltraLabel17.Text = "Instructions:"
        '
        'txtInstructions
        '
        Me.txtInstructions.Location = New System.Drawing.Point(115, 19)
        Me.txtInstructions.Multiline = True
        Me.txtInstructions.Name = "txtInstructions"
        Me.txtInstructions.Size = New System.Drawing.Size(397, 63)
        Me.txtInstructions.TabIndex = 2
        '
        'txtProvider
        '
        Me.txtProvider.Location = New System.Drawing.Point(115, 115)
        Me.txtProvider.Name = "txtProvider"
        Me.txtProvider.Size = New System.Drawing.Size(397, 21)
        Me.txtProvider.TabIndex = 5
        '
        'UltraLabel19
        '
        Me.UltraLabel19.Location = New System.Drawing.Point(303, 88)
        Me.UltraLabel19.Name = "UltraLabel19"
        Me.UltraLabel19.Size = New System.Drawing.Size(94, 23)
        Me.UltraLabel19.TabIndex = 7
        Me.UltraLabel19.Text = "Warranty Ends:"
        '
        'UltraLabel6
        '
        Me.UltraLabel6.Location = New System.Drawing.Point(6, 117)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(103, 23)
        Me.UltraLabel6.TabIndex = 10
        Me.UltraLabel6.Text = "Warranty Provider:"
        '
        'UltraLabel18
        '
        Me.UltraLabel18.Location = New System.Drawing.Point(6, 88)
        Me.UltraLabel18.Name = "UltraLabel18"
        Me.UltraLabel18.Size = New System.Drawing.Size(94, 23)
        Me.UltraLabel18.TabIndex = 6
        Me.UltraLabel18.Text = "Warranty Begins:"
        '
        'calWarrantyEnds
        '
        Me.calWarrantyEnds.DateButtons.Add(DateButton7)
        Me.calWarrantyEnds.Location = New System.Drawing.Point(412, 88)
        Me.calWarrantyEnds.Name = "calWarrantyEnds"
        Me.calWarrantyEnds.NonAutoSizeHeight = 21
        Me.calWarrantyEnds.Size = New System.Drawing.Size(100, 21)
        Me.calWarrantyEnds.TabIndex = 4
        Me.calWarrantyEnds.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        '
        'calWarrantyBegins
        '
        Me.calWarrantyBegins.DateButtons.Add(DateButton8)
        Me.calWarrantyBegins.Location = New System.Drawing.Point(115, 88)
        Me.calWarrantyBegins.Name = "calWarrantyBegins"
        Me.calWarrantyBegins.NonAutoSizeHeight = 21
        Me.calWarrantyBegins.Size = New System.Drawing.Size(100, 21)
        Me.calWarrantyBegins.TabIndex = 3
        Me.calWarrantyBegins.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        '
        'gbSchedule
        '
        Me.gbSchedule.Controls.Add(Me.lblAssignedTo)
        Me.gbSchedule.Controls.Add(Me.btnEmployee)
        Me.gbSchedule.Controls.Add(Me.cbAssignedTo)
        Me.gbSchedule.Controls.Add(Me.UltraLabel37)
        Me.gbSchedule.Controls.Add(Me.tcMaintainancePeriod)
        Me.gbSchedule.Controls.Add(Me.txtNextDate)
        Me.gbSchedule.Controls.Add(Me.UltraLabel20)
        Me.gbSchedule.Location = New System.Drawing.Point(3, 48)
        Me.gbSchedule.Name = "gbSchedule"
        Me.gbSchedule.Size = New System.Drawing.Size(306, 457)
        Me.gbSchedule.TabIndex = 2
        Me.gbSchedule.Text = "Schedule"
        '
        'lblAssignedTo
        '
        Me.lblAssignedTo.Location = New System.Drawing.Point(97, 314)
        Me.lblAssignedTo.Name = "lblAssignedTo"
        Me.lblAssignedTo.Size = New System.Drawing.Size(161, 23)
        Me.lblAssignedTo.TabIndex = 20
        Me.lblAssignedTo.Text = "UnAssigned"
        '
        'btnEmployee
        '
        Me.btnEmployee.Location = New System.Drawing.Point(264, 286)
        Me.btnEmployee.Name = "btnEmployee"
        Me.btnEmployee.Size = New System.Drawing.Size(33, 22)
        Me.btnEmployee.TabIndex = 19
        Me.btnEmployee.Text = "..."
        '
        'cbAssignedTo
        '
        Appearance45.BackColor = System.Drawing.SystemColors.Window
        Appearance45.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cbAssignedTo.DisplayLayout.Appearance = Appearance45
        Me.cbAssignedTo.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbAssignedTo.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance46.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance46.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance46.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance46.BorderColor = System.Drawing.SystemColors.Window
        Me.cbAssignedTo.DisplayLayout.GroupByBox.Appearance = Appearance46
        Appearance47.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbAssignedTo.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance47
        Me.cbAssignedTo.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance48.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance48.BackColor2 = System.Drawing.SystemColors.Control
        Appearance48.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance48.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbAssignedTo.DisplayLayout.GroupByBox.PromptAppearance = Appearance48
        Me.cbAssignedTo.DisplayLayout.MaxColScrollRegions = 1
        Me.cbAssignedTo.DisplayLayout.MaxRowScrollRegions = 1
        Appearance49.BackColor = System.Drawing.SystemColors.Window
        Appearance49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbAssignedTo.DisplayLayout.Override.ActiveCellAppearance = Appearance49
        Appearance50.BackColor = System.Drawing.SystemColors.Highlight
        Appearance50.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cbAssignedTo.DisplayLayout.Override.ActiveRowAppearance = Appearance50
        Me.cbAssignedTo.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cbAssignedTo.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance51.BackColor = System.Drawing.SystemColors.Window
        Me.cbAssignedTo.DisplayLayout.Override.CardAreaAppearance = Appearance51
        Appearance52.BorderColor = System.Drawing.Color.Silver
        Appearance52.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cbAssignedTo.DisplayLayout.Override.CellAppearance = Appearance52
        Me.cbAssignedTo.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        Me.cbAssignedTo.DisplayLayout.Override.CellPadding = 0
        Appearance53.BackColor = System.Drawing.SystemColors.Control
        Appearance53.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance53.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance53.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance53.BorderColor = System.Drawing.SystemColors.Window
        Me.cbAssignedTo.DisplayLayout.Override.GroupByRowAppearance = Appearance53
        Appearance54.TextHAlignAsString = "Left"
        Me.cbAssignedTo.DisplayLayout.Override.HeaderAppearance = Appearance54
        Me.cbAssignedTo.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cbAssignedTo.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance55.BackColor = System.Drawing.SystemColors.Window
        Appearance55.BorderColor = System.Drawing.Color.Silver
        Me.cbAssignedTo.DisplayLayout.Override.RowAppearance = Appearance55
        Me.cbAssignedTo.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance56.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cbAssignedTo.DisplayLayout.Override.TemplateAddRowAppearance = Appearance56
        Me.cbAssignedTo.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cbAssignedTo.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cbAssignedTo.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cbAssignedTo.Location = New System.Drawing.Point(97, 286)
        Me.cbAssignedTo.Name = "cbAssignedTo"
        Me.cbAssignedTo.Size = New System.Drawing.Size(161, 22)
        Me.cbAssignedTo.TabIndex = 18
        '
        'UltraLabel37
        '
        Me.UltraLabel37.Location = New System.Drawing.Point(14, 286)
        Me.UltraLabel37.Name = "UltraLabel37"
        Me.UltraLabel37.Size = New System.Drawing.Size(71, 15)
        Me.UltraLabel37.TabIndex = 17
        Me.UltraLabel37.Text = "Assigned To:"
        '
        'tcMaintainancePeriod
        '
        Me.tcMaintainancePeriod.Controls.Add(Me.UltraTabSharedControlsPage2)
        Me.tcMaintainancePeriod.Controls.Add(Me.tabSchedule)
        Me.tcMaintainancePeriod.Controls.Add(Me.UltraTabPageControl9)
        Me.tcMaintainancePeriod.Controls.Add(Me.UltraTabPageControl10)
        Me.tcMaintainancePeriod.Controls.Add(Me.UltraTabPageControl11)
        Me.tcMaintainancePeriod.Controls.Add(Me.UltraTabPageControl12)
        Me.tcMaintainancePeriod.Controls.Add(Me.UltraTabPageControl13)
        Me.tcMaintainancePeriod.Location = New System.Drawing.Point(9, 62)
        Me.tcMaintainancePeriod.Name = "tcMaintainancePeriod"
        Me.tcMaintainancePeriod.SharedControlsPage = Me.UltraTabSharedControlsPage2
        Me.tcMaintainancePeriod.Size = New System.Drawing.Size(294, 194)
        Me.tcMaintainancePeriod.TabIndex = 16
        UltraTab16.Key = "Date"
        UltraTab16.TabPage = Me.tabSchedule
        UltraTab16.Text = "Date"
        UltraTab17.Key = "Weekly"
        UltraTab17.TabPage = Me.UltraTabPageControl9
        UltraTab17.Text = "3 Monthly"
        UltraTab18.Key = "Monthly"
        UltraTab18.TabPage = Me.UltraTabPageControl10
        UltraTab18.Text = "6 Monthly"
        UltraTab19.Key = "Annually"
        UltraTab19.TabPage = Me.UltraTabPageControl11
        UltraTab19.Text = "Annually"
        UltraTab20.Key = "Mileage"
        UltraTab20.TabPage = Me.UltraTabPageControl12
        UltraTab20.Text = "Bi-Annually"
        UltraTab21.Key = "Hours"
        UltraTab21.TabPage = Me.UltraTabPageControl13
        UltraTab21.Text = "Hours"
        UltraTab21.Visible = False
        Me.tcMaintainancePeriod.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab16, UltraTab17, UltraTab18, UltraTab19, UltraTab20, UltraTab21})
        '
        'UltraTabSharedControlsPage2
        '
        Me.UltraTabSharedControlsPage2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage2.Name = "UltraTabSharedControlsPage2"
        Me.UltraTabSharedControlsPage2.Size = New System.Drawing.Size(290, 168)
        '
        'txtNextDate
        '
        Me.txtNextDate.Location = New System.Drawing.Point(97, 16)
        Me.txtNextDate.Name = "txtNextDate"
        Me.txtNextDate.ReadOnly = True
        Me.txtNextDate.Size = New System.Drawing.Size(190, 21)
        Me.txtNextDate.TabIndex = 1
        Me.txtNextDate.TabStop = False
        Me.txtNextDate.Text = "22/01/2005"
        '
        'UltraLabel20
        '
        Me.UltraLabel20.Location = New System.Drawing.Point(14, 19)
        Me.UltraLabel20.Name = "UltraLabel20"
        Me.UltraLabel20.Size = New System.Drawing.Size(71, 15)
        Me.UltraLabel20.TabIndex = 0
        Me.UltraLabel20.Text = "Next Date:"
        '
        'gbHistory
        '
        Me.gbHistory.Controls.Add(Me.dgMaintenanceHistory)
        Me.gbHistory.Location = New System.Drawing.Point(312, 160)
        Me.gbHistory.Name = "gbHistory"
        Me.gbHistory.Size = New System.Drawing.Size(524, 345)
        Me.gbHistory.TabIndex = 1
        Me.gbHistory.Text = "History"
        '
        'dgMaintenanceHistory
        '
        Appearance57.BackColor = System.Drawing.SystemColors.Window
        Appearance57.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.dgMaintenanceHistory.DisplayLayout.Appearance = Appearance57
        Me.dgMaintenanceHistory.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.dgMaintenanceHistory.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance58.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance58.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance58.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance58.BorderColor = System.Drawing.SystemColors.Window
        Me.dgMaintenanceHistory.DisplayLayout.GroupByBox.Appearance = Appearance58
        Appearance59.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgMaintenanceHistory.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance59
        Me.dgMaintenanceHistory.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance60.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance60.BackColor2 = System.Drawing.SystemColors.Control
        Appearance60.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance60.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgMaintenanceHistory.DisplayLayout.GroupByBox.PromptAppearance = Appearance60
        Me.dgMaintenanceHistory.DisplayLayout.MaxColScrollRegions = 1
        Me.dgMaintenanceHistory.DisplayLayout.MaxRowScrollRegions = 1
        Appearance61.BackColor = System.Drawing.SystemColors.Window
        Appearance61.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dgMaintenanceHistory.DisplayLayout.Override.ActiveCellAppearance = Appearance61
        Appearance62.BackColor = System.Drawing.SystemColors.Highlight
        Appearance62.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgMaintenanceHistory.DisplayLayout.Override.ActiveRowAppearance = Appearance62
        Me.dgMaintenanceHistory.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.dgMaintenanceHistory.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance63.BackColor = System.Drawing.SystemColors.Window
        Me.dgMaintenanceHistory.DisplayLayout.Override.CardAreaAppearance = Appearance63
        Appearance64.BorderColor = System.Drawing.Color.Silver
        Appearance64.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.dgMaintenanceHistory.DisplayLayout.Override.CellAppearance = Appearance64
        Me.dgMaintenanceHistory.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        Me.dgMaintenanceHistory.DisplayLayout.Override.CellPadding = 0
        Appearance65.BackColor = System.Drawing.SystemColors.Control
        Appearance65.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance65.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance65.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance65.BorderColor = System.Drawing.SystemColors.Window
        Me.dgMaintenanceHistory.DisplayLayout.Override.GroupByRowAppearance = Appearance65
        Appearance66.TextHAlignAsString = "Left"
        Me.dgMaintenanceHistory.DisplayLayout.Override.HeaderAppearance = Appearance66
        Me.dgMaintenanceHistory.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.dgMaintenanceHistory.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance67.BackColor = System.Drawing.SystemColors.Window
        Appearance67.BorderColor = System.Drawing.Color.Silver
        Me.dgMaintenanceHistory.DisplayLayout.Override.RowAppearance = Appearance67
        Me.dgMaintenanceHistory.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance68.BackColor = System.Drawing.SystemColors.ControlLight
        Me.dgMaintenanceHistory.DisplayLayout.Override.TemplateAddRowAppearance = Appearance68
        Me.dgMaintenanceHistory.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.dgMaintenanceHistory.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.dgMaintenanceHistory.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.dgMaintenanceHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgMaintenanceHistory.Location = New System.Drawing.Point(3, 16)
        Me.dgMaintenanceHistory.Name = "dgMaintenanceHistory"
        Me.dgMaintenanceHistory.Size = New System.Drawing.Size(518, 326)
        Me.dgMaintenanceHistory.TabIndex = 0
        Me.dgMaintenanceHistory.Text = "UltraGrid1"
        '
        'UltraTabPageControl5
        '
        Me.UltraTabPageControl5.Controls.Add(Me.dgTransactionHistory)
        Me.UltraTabPageControl5.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl5.Name = "UltraTabPageControl5"
        Me.UltraTabPageControl5.Size = New System.Drawing.Size(836, 508)
        '
        'dgTransactionHistory
        '
        Appearance69.BackColor = System.Drawing.SystemColors.Window
        Appearance69.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.dgTransactionHistory.DisplayLayout.Appearance = Appearance69
        Me.dgTransactionHistory.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.dgTransactionHistory.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance70.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance70.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance70.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance70.BorderColor = System.Drawing.SystemColors.Window
        Me.dgTransactionHistory.DisplayLayout.GroupByBox.Appearance = Appearance70
        Appearance71.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgTransactionHistory.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance71
        Me.dgTransactionHistory.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance72.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance72.BackColor2 = System.Drawing.SystemColors.Control
        Appearance72.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance72.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgTransactionHistory.DisplayLayout.GroupByBox.PromptAppearance = Appearance72
        Me.dgTransactionHistory.DisplayLayout.MaxColScrollRegions = 1
        Me.dgTransactionHistory.DisplayLayout.MaxRowScrollRegions = 1
        Appearance73.BackColor = System.Drawing.SystemColors.Window
        Appearance73.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dgTransactionHistory.DisplayLayout.Override.ActiveCellAppearance = Appearance73
        Appearance74.BackColor = System.Drawing.SystemColors.Highlight
        Appearance74.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgTransactionHistory.DisplayLayout.Override.ActiveRowAppearance = Appearance74
        Me.dgTransactionHistory.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.dgTransactionHistory.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance75.BackColor = System.Drawing.SystemColors.Window
        Me.dgTransactionHistory.DisplayLayout.Override.CardAreaAppearance = Appearance75
        Appearance76.BorderColor = System.Drawing.Color.Silver
        Appearance76.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.dgTransactionHistory.DisplayLayout.Override.CellAppearance = Appearance76
        Me.dgTransactionHistory.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        Me.dgTransactionHistory.DisplayLayout.Override.CellPadding = 0
        Appearance77.BackColor = System.Drawing.SystemColors.Control
        Appearance77.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance77.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance77.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance77.BorderColor = System.Drawing.SystemColors.Window
        Me.dgTransactionHistory.DisplayLayout.Override.GroupByRowAppearance = Appearance77
        Appearance78.TextHAlignAsString = "Left"
        Me.dgTransactionHistory.DisplayLayout.Override.HeaderAppearance = Appearance78
        Me.dgTransactionHistory.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.dgTransactionHistory.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance79.BackColor = System.Drawing.SystemColors.Window
        Appearance79.BorderColor = System.Drawing.Color.Silver
        Me.dgTransactionHistory.DisplayLayout.Override.RowAppearance = Appearance79
        Me.dgTransactionHistory.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance80.BackColor = System.Drawing.SystemColors.ControlLight
        Me.dgTransactionHistory.DisplayLayout.Override.TemplateAddRowAppearance = Appearance80
        Me.dgTransactionHistory.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.dgTransactionHistory.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.dgTransactionHistory.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.dgTransactionHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgTransactionHistory.Location = New System.Drawing.Point(0, 0)
        Me.dgTransactionHistory.Name = "dgTransactionHistory"
        Me.dgTransactionHistory.Size = New System.Drawing.Size(836, 508)
        Me.dgTransactionHistory.TabIndex = 0
        Me.dgTransactionHistory.Text = "UltraGrid1"
        '
        'UltraTabPageControl7
        '
        Me.UltraTabPageControl7.Controls.Add(Me.UltraGroupBox9)
        Me.UltraTabPageControl7.Controls.Add(Me.UltraGroupBox8)
        Me.UltraTabPageControl7.Controls.Add(Me.UltraGroupBox7)
        Me.UltraTabPageControl7.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl7.Name = "UltraTabPageControl7"
        Me.UltraTabPageControl7.Size = New System.Drawing.Size(836, 508)
        '
        'UltraGroupBox9
        '
        Me.UltraGroupBox9.Controls.Add(Me.calUserDefined13)
        Me.UltraGroupBox9.Controls.Add(Me.calUserDefined15)
        Me.UltraGroupBox9.Controls.Add(Me.calUserDefined14)
        Me.UltraGroupBox9.Controls.Add(Me.calUserDefined12)
        Me.UltraGroupBox9.Controls.Add(Me.calUserDefined11)
        Me.UltraGroupBox9.Controls.Add(Me.lblUserDefined14)
        Me.UltraGroupBox9.Controls.Add(Me.lblUserDefined15)
        Me.UltraGroupBox9.Controls.Add(Me.lblUserDefined11)
        Me.UltraGroupBox9.Controls.Add(Me.lblUserDefined12)
        Me.UltraGroupBox9.Controls.Add(Me.lblUserDefined13)
        Me.UltraGroupBox9.Location = New System.Drawing.Point(3, 265)
        Me.UltraGroupBox9.Name = "UltraGroupBox9"
        Me.UltraGroupBox9.Size = New System.Drawing.Size(830, 240)
        Me.UltraGroupBox9.TabIndex = 40
        Me.UltraGroupBox9.Text = "User Defined Dates"
        '
        'calUserDefined13
        '
        Me.calUserDefined13.DateButtons.Add(DateButton9)
        Me.calUserDefined13.Location = New System.Drawing.Point(143, 82)
        Me.calUserDefined13.Name = "calUserDefined13"
        Me.calUserDefined13.NonAutoSizeHeight = 21
        Me.calUserDefined13.Size = New System.Drawing.Size(172, 21)
        Me.calUserDefined13.TabIndex = 3
        Me.calUserDefined13.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        '
        'calUserDefined15
        '
        Me.calUserDefined15.DateButtons.Add(DateButton10)
        Me.calUserDefined15.Location = New System.Drawing.Point(541, 59)
        Me.calUserDefined15.Name = "calUserDefined15"
        Me.calUserDefined15.NonAutoSizeHeight = 21
        Me.calUserDefined15.Size = New System.Drawing.Size(172, 21)
        Me.calUserDefined15.TabIndex = 5
        Me.calUserDefined15.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        '
        'calUserDefined14
        '
        Me.calUserDefined14.DateButtons.Add(DateButton11)
        Me.calUserDefined14.Location = New System.Drawing.Point(541, 28)
        Me.calUserDefined14.Name = "calUserDefined14"
        Me.calUserDefined14.NonAutoSizeHeight = 21
        Me.calUserDefined14.Size = New System.Drawing.Size(172, 21)
        Me.calUserDefined14.TabIndex = 4
        Me.calUserDefined14.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        '
        'calUserDefined12
        '
        Me.calUserDefined12.DateButtons.Add(DateButton12)
        Me.calUserDefined12.Location = New System.Drawing.Point(143, 55)
        Me.calUserDefined12.Name = "calUserDefined12"
        Me.calUserDefined12.NonAutoSizeHeight = 21
        Me.calUserDefined12.Size = New System.Drawing.Size(172, 21)
        Me.calUserDefined12.TabIndex = 2
        Me.calUserDefined12.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        '
        'calUserDefined11
        '
        Me.calUserDefined11.DateButtons.Add(DateButton13)
        Me.calUserDefined11.Location = New System.Drawing.Point(143, 28)
        Me.calUserDefined11.Name = "calUserDefined11"
        Me.calUserDefined11.NonAutoSizeHeight = 21
    End Sub
End Class
