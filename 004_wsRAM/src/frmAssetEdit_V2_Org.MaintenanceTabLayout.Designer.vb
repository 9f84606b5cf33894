Partial Class frmAssetEdit_V2_Org
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeMaintenanceTabLayout()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim DateButton8 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim DateButton9 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab6 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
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
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim DateButton10 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim DateButton11 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim DateButton12 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim DateButton13 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim DateButton14 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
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
        Appearance14.BackColor = System.Drawing.SystemColors.Window
        Appearance14.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.dgAttachment.DisplayLayout.Appearance = Appearance14
        Me.dgAttachment.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.dgAttachment.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance15.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance15.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Appearance15.BorderColor = System.Drawing.SystemColors.Window
        Me.dgAttachment.DisplayLayout.GroupByBox.Appearance = Appearance15
        Appearance16.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgAttachment.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance16
        Me.dgAttachment.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance17.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance17.BackColor2 = System.Drawing.SystemColors.Control
        Appearance17.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance17.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgAttachment.DisplayLayout.GroupByBox.PromptAppearance = Appearance17
        Me.dgAttachment.DisplayLayout.MaxColScrollRegions = 1
        Me.dgAttachment.DisplayLayout.MaxRowScrollRegions = 1
        Appearance18.BackColor = System.Drawing.SystemColors.Window
        Appearance18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dgAttachment.DisplayLayout.Override.ActiveCellAppearance = Appearance18
        Appearance19.BackColor = System.Drawing.SystemColors.Highlight
        Appearance19.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgAttachment.DisplayLayout.Override.ActiveRowAppearance = Appearance19
        Me.dgAttachment.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.dgAttachment.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance20.BackColor = System.Drawing.SystemColors.Window
        Me.dgAttachment.DisplayLayout.Override.CardAreaAppearance = Appearance20
        Appearance21.BorderColor = System.Drawing.Color.Silver
        Appearance21.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.dgAttachment.DisplayLayout.Override.CellAppearance = Appearance21
        Me.dgAttachment.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.dgAttachment.DisplayLayout.Override.CellPadding = 0
        Appearance22.BackColor = System.Drawing.SystemColors.Control
        Appearance22.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance22.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance22.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance22.BorderColor = System.Drawing.SystemColors.Window
        Me.dgAttachment.DisplayLayout.Override.GroupByRowAppearance = Appearance22
        Appearance23.TextHAlignAsString = "Left"
        Me.dgAttachment.DisplayLayout.Override.HeaderAppearance = Appearance23
        Me.dgAttachment.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.dgAttachment.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance24.BackColor = System.Drawing.SystemColors.Window
        Appearance24.BorderColor = System.Drawing.Color.Silver
        Me.dgAttachment.DisplayLayout.Override.RowAppearance = Appearance24
        Me.dgAttachment.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance25.BackColor = System.Drawing.SystemColors.ControlLight
        Me.dgAttachment.DisplayLayout.Override.TemplateAddRowAppearance = Appearance25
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
        Me.GroupBox2.Controls.Add(Me.chkCalibration)
        Me.GroupBox2.Controls.Add(Me.chkMaintainAsset)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(315, 42)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        '
        'chkCalibration
        '
        Me.chkCalibration.Location = New System.Drawing.Point(146, 16)
        Me.chkCalibration.Name = "chkCalibration"
        Me.chkCalibration.Size = New System.Drawing.Size(102, 20)
        Me.chkCalibration.TabIndex = 2
        Me.chkCalibration.Text = "Calibration"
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
        Me.GroupBox1.Location = New System.Drawing.Point(324, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(509, 151)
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
        Me.txtInstructions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtInstructions.Location = New System.Drawing.Point(115, 19)
        Me.txtInstructions.Multiline = True
        Me.txtInstructions.Name = "txtInstructions"
        Me.txtInstructions.Size = New System.Drawing.Size(385, 63)
        Me.txtInstructions.TabIndex = 2
        '
        'txtProvider
        '
        Me.txtProvider.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtProvider.Location = New System.Drawing.Point(115, 115)
        Me.txtProvider.Name = "txtProvider"
        Me.txtProvider.Size = New System.Drawing.Size(385, 21)
        Me.txtProvider.TabIndex = 5
        '
        'UltraLabel19
        '
        Appearance26.TextHAlignAsString = "Right"
        Appearance26.TextVAlignAsString = "Middle"
        Me.UltraLabel19.Appearance = Appearance26
        Me.UltraLabel19.Location = New System.Drawing.Point(239, 86)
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
        Me.calWarrantyEnds.DateButtons.Add(DateButton8)
        Me.calWarrantyEnds.Location = New System.Drawing.Point(339, 88)
        Me.calWarrantyEnds.Name = "calWarrantyEnds"
        Me.calWarrantyEnds.NonAutoSizeHeight = 21
        Me.calWarrantyEnds.Size = New System.Drawing.Size(100, 21)
        Me.calWarrantyEnds.TabIndex = 4
        Me.calWarrantyEnds.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        '
        'calWarrantyBegins
        '
        Me.calWarrantyBegins.DateButtons.Add(DateButton9)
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
        Me.gbSchedule.Size = New System.Drawing.Size(315, 457)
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
        Appearance27.BackColor = System.Drawing.SystemColors.Window
        Appearance27.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cbAssignedTo.DisplayLayout.Appearance = Appearance27
        Me.cbAssignedTo.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbAssignedTo.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance28.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance28.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance28.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Appearance28.BorderColor = System.Drawing.SystemColors.Window
        Me.cbAssignedTo.DisplayLayout.GroupByBox.Appearance = Appearance28
        Appearance29.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbAssignedTo.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance29
        Me.cbAssignedTo.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance30.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance30.BackColor2 = System.Drawing.SystemColors.Control
        Appearance30.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance30.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbAssignedTo.DisplayLayout.GroupByBox.PromptAppearance = Appearance30
        Me.cbAssignedTo.DisplayLayout.MaxColScrollRegions = 1
        Me.cbAssignedTo.DisplayLayout.MaxRowScrollRegions = 1
        Appearance31.BackColor = System.Drawing.SystemColors.Window
        Appearance31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbAssignedTo.DisplayLayout.Override.ActiveCellAppearance = Appearance31
        Appearance32.BackColor = System.Drawing.SystemColors.Highlight
        Appearance32.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cbAssignedTo.DisplayLayout.Override.ActiveRowAppearance = Appearance32
        Me.cbAssignedTo.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cbAssignedTo.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance33.BackColor = System.Drawing.SystemColors.Window
        Me.cbAssignedTo.DisplayLayout.Override.CardAreaAppearance = Appearance33
        Appearance34.BorderColor = System.Drawing.Color.Silver
        Appearance34.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cbAssignedTo.DisplayLayout.Override.CellAppearance = Appearance34
        Me.cbAssignedTo.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cbAssignedTo.DisplayLayout.Override.CellPadding = 0
        Appearance35.BackColor = System.Drawing.SystemColors.Control
        Appearance35.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance35.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance35.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance35.BorderColor = System.Drawing.SystemColors.Window
        Me.cbAssignedTo.DisplayLayout.Override.GroupByRowAppearance = Appearance35
        Appearance36.TextHAlignAsString = "Left"
        Me.cbAssignedTo.DisplayLayout.Override.HeaderAppearance = Appearance36
        Me.cbAssignedTo.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cbAssignedTo.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance37.BackColor = System.Drawing.SystemColors.Window
        Appearance37.BorderColor = System.Drawing.Color.Silver
        Me.cbAssignedTo.DisplayLayout.Override.RowAppearance = Appearance37
        Me.cbAssignedTo.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance38.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cbAssignedTo.DisplayLayout.Override.TemplateAddRowAppearance = Appearance38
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
        Me.tcMaintainancePeriod.Size = New System.Drawing.Size(297, 194)
        Me.tcMaintainancePeriod.TabIndex = 16
        UltraTab1.Key = "Date"
        UltraTab1.TabPage = Me.tabSchedule
        UltraTab1.Text = "Date"
        UltraTab2.Key = "Weekly"
        UltraTab2.TabPage = Me.UltraTabPageControl9
        UltraTab2.Text = "Weekly"
        UltraTab3.Key = "Monthly"
        UltraTab3.TabPage = Me.UltraTabPageControl10
        UltraTab3.Text = "Monthly"
        UltraTab4.Key = "Annually"
        UltraTab4.TabPage = Me.UltraTabPageControl11
        UltraTab4.Text = "Annually"
        UltraTab5.Key = "Mileage"
        UltraTab5.TabPage = Me.UltraTabPageControl12
        UltraTab5.Text = "Mileage"
        UltraTab6.Key = "Hours"
        UltraTab6.TabPage = Me.UltraTabPageControl13
        UltraTab6.Text = "Hours"
        Me.tcMaintainancePeriod.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3, UltraTab4, UltraTab5, UltraTab6})
        '
        'UltraTabSharedControlsPage2
        '
        Me.UltraTabSharedControlsPage2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage2.Name = "UltraTabSharedControlsPage2"
        Me.UltraTabSharedControlsPage2.Size = New System.Drawing.Size(293, 168)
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
        Me.gbHistory.Location = New System.Drawing.Point(324, 160)
        Me.gbHistory.Name = "gbHistory"
        Me.gbHistory.Size = New System.Drawing.Size(512, 345)
        Me.gbHistory.TabIndex = 1
        Me.gbHistory.Text = "History"
        '
        'dgMaintenanceHistory
        '
        Appearance39.BackColor = System.Drawing.SystemColors.Window
        Appearance39.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.dgMaintenanceHistory.DisplayLayout.Appearance = Appearance39
        Me.dgMaintenanceHistory.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.dgMaintenanceHistory.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance40.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance40.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance40.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Appearance40.BorderColor = System.Drawing.SystemColors.Window
        Me.dgMaintenanceHistory.DisplayLayout.GroupByBox.Appearance = Appearance40
        Appearance41.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgMaintenanceHistory.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance41
        Me.dgMaintenanceHistory.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance42.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance42.BackColor2 = System.Drawing.SystemColors.Control
        Appearance42.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance42.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgMaintenanceHistory.DisplayLayout.GroupByBox.PromptAppearance = Appearance42
        Me.dgMaintenanceHistory.DisplayLayout.MaxColScrollRegions = 1
        Me.dgMaintenanceHistory.DisplayLayout.MaxRowScrollRegions = 1
        Appearance43.BackColor = System.Drawing.SystemColors.Window
        Appearance43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dgMaintenanceHistory.DisplayLayout.Override.ActiveCellAppearance = Appearance43
        Appearance44.BackColor = System.Drawing.SystemColors.Highlight
        Appearance44.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgMaintenanceHistory.DisplayLayout.Override.ActiveRowAppearance = Appearance44
        Me.dgMaintenanceHistory.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.dgMaintenanceHistory.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance45.BackColor = System.Drawing.SystemColors.Window
        Me.dgMaintenanceHistory.DisplayLayout.Override.CardAreaAppearance = Appearance45
        Appearance46.BorderColor = System.Drawing.Color.Silver
        Appearance46.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.dgMaintenanceHistory.DisplayLayout.Override.CellAppearance = Appearance46
        Me.dgMaintenanceHistory.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.dgMaintenanceHistory.DisplayLayout.Override.CellPadding = 0
        Appearance47.BackColor = System.Drawing.SystemColors.Control
        Appearance47.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance47.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance47.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance47.BorderColor = System.Drawing.SystemColors.Window
        Me.dgMaintenanceHistory.DisplayLayout.Override.GroupByRowAppearance = Appearance47
        Appearance48.TextHAlignAsString = "Left"
        Me.dgMaintenanceHistory.DisplayLayout.Override.HeaderAppearance = Appearance48
        Me.dgMaintenanceHistory.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.dgMaintenanceHistory.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance49.BackColor = System.Drawing.SystemColors.Window
        Appearance49.BorderColor = System.Drawing.Color.Silver
        Me.dgMaintenanceHistory.DisplayLayout.Override.RowAppearance = Appearance49
        Me.dgMaintenanceHistory.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.dgMaintenanceHistory.DisplayLayout.Override.TemplateAddRowAppearance = Appearance1
        Me.dgMaintenanceHistory.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.dgMaintenanceHistory.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.dgMaintenanceHistory.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.dgMaintenanceHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgMaintenanceHistory.Location = New System.Drawing.Point(3, 16)
        Me.dgMaintenanceHistory.Name = "dgMaintenanceHistory"
        Me.dgMaintenanceHistory.Size = New System.Drawing.Size(506, 326)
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
        Appearance2.BackColor = System.Drawing.SystemColors.Window
        Appearance2.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.dgTransactionHistory.DisplayLayout.Appearance = Appearance2
        Me.dgTransactionHistory.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.dgTransactionHistory.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance3.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance3.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.ForwardDiagonal
        Appearance3.BorderColor = System.Drawing.SystemColors.Window
        Me.dgTransactionHistory.DisplayLayout.GroupByBox.Appearance = Appearance3
        Appearance4.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgTransactionHistory.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance4
        Me.dgTransactionHistory.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance5.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance5.BackColor2 = System.Drawing.SystemColors.Control
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance5.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgTransactionHistory.DisplayLayout.GroupByBox.PromptAppearance = Appearance5
        Me.dgTransactionHistory.DisplayLayout.MaxColScrollRegions = 1
        Me.dgTransactionHistory.DisplayLayout.MaxRowScrollRegions = 1
        Appearance6.BackColor = System.Drawing.SystemColors.Window
        Appearance6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dgTransactionHistory.DisplayLayout.Override.ActiveCellAppearance = Appearance6
        Appearance7.BackColor = System.Drawing.SystemColors.Highlight
        Appearance7.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgTransactionHistory.DisplayLayout.Override.ActiveRowAppearance = Appearance7
        Me.dgTransactionHistory.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.dgTransactionHistory.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance8.BackColor = System.Drawing.SystemColors.Window
        Me.dgTransactionHistory.DisplayLayout.Override.CardAreaAppearance = Appearance8
        Appearance9.BorderColor = System.Drawing.Color.Silver
        Appearance9.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.dgTransactionHistory.DisplayLayout.Override.CellAppearance = Appearance9
        Me.dgTransactionHistory.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.dgTransactionHistory.DisplayLayout.Override.CellPadding = 0
        Appearance10.BackColor = System.Drawing.SystemColors.Control
        Appearance10.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance10.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance10.BorderColor = System.Drawing.SystemColors.Window
        Me.dgTransactionHistory.DisplayLayout.Override.GroupByRowAppearance = Appearance10
        Appearance11.TextHAlignAsString = "Left"
        Me.dgTransactionHistory.DisplayLayout.Override.HeaderAppearance = Appearance11
        Me.dgTransactionHistory.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.dgTransactionHistory.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance12.BackColor = System.Drawing.SystemColors.Window
        Appearance12.BorderColor = System.Drawing.Color.Silver
        Me.dgTransactionHistory.DisplayLayout.Override.RowAppearance = Appearance12
        Me.dgTransactionHistory.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance13.BackColor = System.Drawing.SystemColors.ControlLight
        Me.dgTransactionHistory.DisplayLayout.Override.TemplateAddRowAppearance = Appearance13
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
        Me.calUserDefined13.DateButtons.Add(DateButton10)
        Me.calUserDefined13.Location = New System.Drawing.Point(143, 82)
        Me.calUserDefined13.Name = "calUserDefined13"
        Me.calUserDefined13.NonAutoSizeHeight = 21
        Me.calUserDefined13.Size = New System.Drawing.Size(172, 21)
        Me.calUserDefined13.TabIndex = 3
        Me.calUserDefined13.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        '
        'calUserDefined15
        '
        Me.calUserDefined15.DateButtons.Add(DateButton11)
        Me.calUserDefined15.Location = New System.Drawing.Point(541, 59)
        Me.calUserDefined15.Name = "calUserDefined15"
        Me.calUserDefined15.NonAutoSizeHeight = 21
        Me.calUserDefined15.Size = New System.Drawing.Size(172, 21)
        Me.calUserDefined15.TabIndex = 5
        Me.calUserDefined15.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        '
        'calUserDefined14
        '
        Me.calUserDefined14.DateButtons.Add(DateButton12)
        Me.calUserDefined14.Location = New System.Drawing.Point(541, 28)
        Me.calUserDefined14.Name = "calUserDefined14"
        Me.calUserDefined14.NonAutoSizeHeight = 21
        Me.calUserDefined14.Size = New System.Drawing.Size(172, 21)
        Me.calUserDefined14.TabIndex = 4
        Me.calUserDefined14.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        '
        'calUserDefined12
        '
        Me.calUserDefined12.DateButtons.Add(DateButton13)
        Me.calUserDefined12.Location = New System.Drawing.Point(143, 55)
        Me.calUserDefined12.Name = "calUserDefined12"
        Me.calUserDefined12.NonAutoSizeHeight = 21
        Me.calUserDefined12.Size = New System.Drawing.Size(172, 21)
        Me.calUserDefined12.TabIndex = 2
        Me.calUserDefined12.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        '
        'calUserDefined11
        '
        Me.calUserDefined11.DateButtons.Add(DateButton14)
        Me.calUserDefined11.Location = New System.Drawing.Point(143, 28)
        Me.calUserDefined11.Name = "calUserDefined11"
        Me.calUserDefined11.NonAutoSizeHeight = 21
        Me.calUserDefined11.Size = New System.Drawing.Size(172, 21)
        Me.calUserDefined11.TabIndex = 1
        Me.calUserDefined11.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        '
        'lblUserDefined14
        '
        Me.lblUserDefined14.Location = New System.Drawing.Point(414, 28)
        Me.lblUserDefined14.Name = "lblUserDefined14"
        Me.lblUserDefined14.Size = New System.Drawing.Size(110, 23)
        Me.lblUserDefined14.TabIndex = 35
        Me.lblUserDefined14.Text = "User Defined 4 :"
    End Sub

End Class
