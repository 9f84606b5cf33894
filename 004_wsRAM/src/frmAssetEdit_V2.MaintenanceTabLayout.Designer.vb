Partial Class frmAssetEdit_V2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeMaintenanceTabLayout()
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
        Dim DateButton7 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
        Dim DateButton8 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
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
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab13 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab14 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab15 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab16 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab17 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab18 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance71 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance73 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance74 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance75 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance76 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance77 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance78 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance79 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance80 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance81 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance82 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance83 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance84 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance85 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance86 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance87 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance88 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance89 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance90 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance91 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance92 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance93 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance94 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance95 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance96 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance97 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance98 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance99 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance100 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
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
        Appearance41.BackColor = System.Drawing.SystemColors.Window
        Appearance41.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.dgAttachment.DisplayLayout.Appearance = Appearance41
        Me.dgAttachment.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.dgAttachment.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance42.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance42.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance42.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance42.BorderColor = System.Drawing.SystemColors.Window
        Me.dgAttachment.DisplayLayout.GroupByBox.Appearance = Appearance42
        Appearance43.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgAttachment.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance43
        Me.dgAttachment.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance44.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance44.BackColor2 = System.Drawing.SystemColors.Control
        Appearance44.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance44.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgAttachment.DisplayLayout.GroupByBox.PromptAppearance = Appearance44
        Me.dgAttachment.DisplayLayout.MaxColScrollRegions = 1
        Me.dgAttachment.DisplayLayout.MaxRowScrollRegions = 1
        Appearance45.BackColor = System.Drawing.SystemColors.Window
        Appearance45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dgAttachment.DisplayLayout.Override.ActiveCellAppearance = Appearance45
        Appearance46.BackColor = System.Drawing.SystemColors.Highlight
        Appearance46.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgAttachment.DisplayLayout.Override.ActiveRowAppearance = Appearance46
        Me.dgAttachment.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.dgAttachment.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance47.BackColor = System.Drawing.SystemColors.Window
        Me.dgAttachment.DisplayLayout.Override.CardAreaAppearance = Appearance47
        Appearance48.BorderColor = System.Drawing.Color.Silver
        Appearance48.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.dgAttachment.DisplayLayout.Override.CellAppearance = Appearance48
        Me.dgAttachment.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.dgAttachment.DisplayLayout.Override.CellPadding = 0
        Appearance49.BackColor = System.Drawing.SystemColors.Control
        Appearance49.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance49.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance49.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance49.BorderColor = System.Drawing.SystemColors.Window
        Me.dgAttachment.DisplayLayout.Override.GroupByRowAppearance = Appearance49
        Appearance50.TextHAlignAsString = "Left"
        Me.dgAttachment.DisplayLayout.Override.HeaderAppearance = Appearance50
        Me.dgAttachment.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.dgAttachment.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance51.BackColor = System.Drawing.SystemColors.Window
        Appearance51.BorderColor = System.Drawing.Color.Silver
        Me.dgAttachment.DisplayLayout.Override.RowAppearance = Appearance51
        Me.dgAttachment.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance52.BackColor = System.Drawing.SystemColors.ControlLight
        Me.dgAttachment.DisplayLayout.Override.TemplateAddRowAppearance = Appearance52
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
        Appearance53.TextHAlignAsString = "Right"
        Appearance53.TextVAlignAsString = "Middle"
        Me.UltraLabel19.Appearance = Appearance53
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
        Me.calWarrantyEnds.DateButtons.Add(DateButton7)
        Me.calWarrantyEnds.Location = New System.Drawing.Point(339, 88)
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
        Me.gbSchedule.Controls.Add(Me.cmbAssignedTo)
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
        Me.lblAssignedTo.Size = New System.Drawing.Size(200, 59)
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
        'cmbAssignedTo
        '
        Appearance54.BackColor = System.Drawing.SystemColors.Window
        Appearance54.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmbAssignedTo.DisplayLayout.Appearance = Appearance54
        Me.cmbAssignedTo.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cmbAssignedTo.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance55.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance55.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance55.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance55.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbAssignedTo.DisplayLayout.GroupByBox.Appearance = Appearance55
        Appearance56.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbAssignedTo.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance56
        Me.cmbAssignedTo.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance57.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance57.BackColor2 = System.Drawing.SystemColors.Control
        Appearance57.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance57.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbAssignedTo.DisplayLayout.GroupByBox.PromptAppearance = Appearance57
        Me.cmbAssignedTo.DisplayLayout.MaxColScrollRegions = 1
        Me.cmbAssignedTo.DisplayLayout.MaxRowScrollRegions = 1
        Appearance58.BackColor = System.Drawing.SystemColors.Window
        Appearance58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbAssignedTo.DisplayLayout.Override.ActiveCellAppearance = Appearance58
        Appearance59.BackColor = System.Drawing.SystemColors.Highlight
        Appearance59.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmbAssignedTo.DisplayLayout.Override.ActiveRowAppearance = Appearance59
        Me.cmbAssignedTo.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cmbAssignedTo.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance60.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAssignedTo.DisplayLayout.Override.CardAreaAppearance = Appearance60
        Appearance61.BorderColor = System.Drawing.Color.Silver
        Appearance61.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cmbAssignedTo.DisplayLayout.Override.CellAppearance = Appearance61
        Me.cmbAssignedTo.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cmbAssignedTo.DisplayLayout.Override.CellPadding = 0
        Appearance62.BackColor = System.Drawing.SystemColors.Control
        Appearance62.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance62.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance62.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance62.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbAssignedTo.DisplayLayout.Override.GroupByRowAppearance = Appearance62
        Appearance63.TextHAlignAsString = "Left"
        Me.cmbAssignedTo.DisplayLayout.Override.HeaderAppearance = Appearance63
        Me.cmbAssignedTo.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cmbAssignedTo.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance64.BackColor = System.Drawing.SystemColors.Window
        Appearance64.BorderColor = System.Drawing.Color.Silver
        Me.cmbAssignedTo.DisplayLayout.Override.RowAppearance = Appearance64
        Me.cmbAssignedTo.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance65.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmbAssignedTo.DisplayLayout.Override.TemplateAddRowAppearance = Appearance65
        Me.cmbAssignedTo.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cmbAssignedTo.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cmbAssignedTo.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cmbAssignedTo.Location = New System.Drawing.Point(97, 286)
        Me.cmbAssignedTo.Name = "cmbAssignedTo"
        Me.cmbAssignedTo.Size = New System.Drawing.Size(161, 22)
        Me.cmbAssignedTo.TabIndex = 18
        '
        'UltraLabel37
        '
        Appearance66.TextHAlignAsString = "Right"
        Appearance66.TextVAlignAsString = "Middle"
        Me.UltraLabel37.Appearance = Appearance66
        Me.UltraLabel37.Location = New System.Drawing.Point(14, 286)
        Me.UltraLabel37.Name = "UltraLabel37"
        Me.UltraLabel37.Size = New System.Drawing.Size(77, 22)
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
        UltraTab13.Key = "Date"
        UltraTab13.TabPage = Me.tabSchedule
        UltraTab13.Text = "Date"
        UltraTab14.Key = "Weekly"
        UltraTab14.TabPage = Me.UltraTabPageControl9
        UltraTab14.Text = "Weekly"
        UltraTab15.Key = "Monthly"
        UltraTab15.TabPage = Me.UltraTabPageControl10
        UltraTab15.Text = "Monthly"
        UltraTab16.Key = "Annually"
        UltraTab16.TabPage = Me.UltraTabPageControl11
        UltraTab16.Text = "Annually"
        UltraTab17.Key = "Mileage"
        UltraTab17.TabPage = Me.UltraTabPageControl12
        UltraTab17.Text = "Mileage"
        UltraTab18.Key = "Hours"
        UltraTab18.TabPage = Me.UltraTabPageControl13
        UltraTab18.Text = "Hours"
        Me.tcMaintainancePeriod.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab13, UltraTab14, UltraTab15, UltraTab16, UltraTab17, UltraTab18})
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
        Appearance67.BackColor = System.Drawing.SystemColors.Window
        Appearance67.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.dgMaintenanceHistory.DisplayLayout.Appearance = Appearance67
        Me.dgMaintenanceHistory.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn
        Me.dgMaintenanceHistory.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.dgMaintenanceHistory.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance68.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance68.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance68.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance68.BorderColor = System.Drawing.SystemColors.Window
        Me.dgMaintenanceHistory.DisplayLayout.GroupByBox.Appearance = Appearance68
        Appearance69.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgMaintenanceHistory.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance69
        Me.dgMaintenanceHistory.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance70.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance70.BackColor2 = System.Drawing.SystemColors.Control
        Appearance70.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance70.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgMaintenanceHistory.DisplayLayout.GroupByBox.PromptAppearance = Appearance70
        Me.dgMaintenanceHistory.DisplayLayout.MaxColScrollRegions = 1
        Me.dgMaintenanceHistory.DisplayLayout.MaxRowScrollRegions = 1
        Appearance71.BackColor = System.Drawing.SystemColors.Window
        Appearance71.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dgMaintenanceHistory.DisplayLayout.Override.ActiveCellAppearance = Appearance71
        Appearance72.BackColor = System.Drawing.SystemColors.Highlight
        Appearance72.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgMaintenanceHistory.DisplayLayout.Override.ActiveRowAppearance = Appearance72
        Me.dgMaintenanceHistory.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.dgMaintenanceHistory.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance73.BackColor = System.Drawing.SystemColors.Window
        Me.dgMaintenanceHistory.DisplayLayout.Override.CardAreaAppearance = Appearance73
        Appearance74.BorderColor = System.Drawing.Color.Silver
        Appearance74.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.dgMaintenanceHistory.DisplayLayout.Override.CellAppearance = Appearance74
        Me.dgMaintenanceHistory.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.dgMaintenanceHistory.DisplayLayout.Override.CellPadding = 0
        Appearance75.BackColor = System.Drawing.SystemColors.Control
        Appearance75.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance75.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance75.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance75.BorderColor = System.Drawing.SystemColors.Window
        Me.dgMaintenanceHistory.DisplayLayout.Override.GroupByRowAppearance = Appearance75
        Appearance76.TextHAlignAsString = "Left"
        Me.dgMaintenanceHistory.DisplayLayout.Override.HeaderAppearance = Appearance76
        Me.dgMaintenanceHistory.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.dgMaintenanceHistory.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance77.BackColor = System.Drawing.SystemColors.Window
        Appearance77.BorderColor = System.Drawing.Color.Silver
        Me.dgMaintenanceHistory.DisplayLayout.Override.RowAppearance = Appearance77
        Me.dgMaintenanceHistory.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance78.BackColor = System.Drawing.SystemColors.ControlLight
        Me.dgMaintenanceHistory.DisplayLayout.Override.TemplateAddRowAppearance = Appearance78
        Me.dgMaintenanceHistory.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.dgMaintenanceHistory.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.dgMaintenanceHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgMaintenanceHistory.Location = New System.Drawing.Point(3, 16)
        Me.dgMaintenanceHistory.Name = "dgMaintenanceHistory"
        Me.dgMaintenanceHistory.Size = New System.Drawing.Size(506, 326)
        Me.dgMaintenanceHistory.TabIndex = 0
        Me.dgMaintenanceHistory.Text = "UltraGrid1"
        '
        'UltraTabPageControl14
        '
        Me.UltraTabPageControl14.Controls.Add(Me.cmbSchedule)
        Me.UltraTabPageControl14.Controls.Add(Me.dsMaintenance)
        Me.UltraTabPageControl14.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl14.Name = "UltraTabPageControl14"
        Me.UltraTabPageControl14.Size = New System.Drawing.Size(836, 508)
        '
        'cmbSchedule
        '
        Appearance79.BackColor = System.Drawing.SystemColors.Window
        Appearance79.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmbSchedule.DisplayLayout.Appearance = Appearance79
        Me.cmbSchedule.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cmbSchedule.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance80.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance80.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance80.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance80.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbSchedule.DisplayLayout.GroupByBox.Appearance = Appearance80
        Appearance81.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbSchedule.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance81
        Me.cmbSchedule.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance82.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance82.BackColor2 = System.Drawing.SystemColors.Control
        Appearance82.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance82.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbSchedule.DisplayLayout.GroupByBox.PromptAppearance = Appearance82
        Me.cmbSchedule.DisplayLayout.MaxColScrollRegions = 1
        Me.cmbSchedule.DisplayLayout.MaxRowScrollRegions = 1
        Appearance83.BackColor = System.Drawing.SystemColors.Window
        Appearance83.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbSchedule.DisplayLayout.Override.ActiveCellAppearance = Appearance83
        Appearance84.BackColor = System.Drawing.SystemColors.Highlight
        Appearance84.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmbSchedule.DisplayLayout.Override.ActiveRowAppearance = Appearance84
        Me.cmbSchedule.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cmbSchedule.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance85.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSchedule.DisplayLayout.Override.CardAreaAppearance = Appearance85
        Appearance86.BorderColor = System.Drawing.Color.Silver
        Appearance86.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cmbSchedule.DisplayLayout.Override.CellAppearance = Appearance86
        Me.cmbSchedule.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cmbSchedule.DisplayLayout.Override.CellPadding = 0
        Appearance87.BackColor = System.Drawing.SystemColors.Control
        Appearance87.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance87.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance87.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance87.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbSchedule.DisplayLayout.Override.GroupByRowAppearance = Appearance87
        Appearance88.TextHAlignAsString = "Left"
        Me.cmbSchedule.DisplayLayout.Override.HeaderAppearance = Appearance88
        Me.cmbSchedule.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cmbSchedule.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance89.BackColor = System.Drawing.SystemColors.Window
        Appearance89.BorderColor = System.Drawing.Color.Silver
        Me.cmbSchedule.DisplayLayout.Override.RowAppearance = Appearance89
        Me.cmbSchedule.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance90.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmbSchedule.DisplayLayout.Override.TemplateAddRowAppearance = Appearance90
        Me.cmbSchedule.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cmbSchedule.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cmbSchedule.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cmbSchedule.Location = New System.Drawing.Point(672, 3)
        Me.cmbSchedule.Name = "cmbSchedule"
        Me.cmbSchedule.Size = New System.Drawing.Size(161, 22)
        Me.cmbSchedule.TabIndex = 19
        '
        'dsMaintenance
        '
        Appearance91.BackColor = System.Drawing.SystemColors.Window
        Appearance91.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.dsMaintenance.DisplayLayout.Appearance = Appearance91
        Me.dsMaintenance.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.dsMaintenance.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance92.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance92.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance92.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance92.BorderColor = System.Drawing.SystemColors.Window
        Me.dsMaintenance.DisplayLayout.GroupByBox.Appearance = Appearance92
        Appearance93.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dsMaintenance.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance93
        Me.dsMaintenance.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.dsMaintenance.DisplayLayout.GroupByBox.Hidden = True
        Appearance94.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance94.BackColor2 = System.Drawing.SystemColors.Control
        Appearance94.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance94.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dsMaintenance.DisplayLayout.GroupByBox.PromptAppearance = Appearance94
        Me.dsMaintenance.DisplayLayout.MaxColScrollRegions = 1
        Me.dsMaintenance.DisplayLayout.MaxRowScrollRegions = 1
        Appearance95.BackColor = System.Drawing.SystemColors.Window
        Appearance95.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dsMaintenance.DisplayLayout.Override.ActiveCellAppearance = Appearance95
        Appearance96.BackColor = System.Drawing.SystemColors.Highlight
        Appearance96.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.dsMaintenance.DisplayLayout.Override.ActiveRowAppearance = Appearance96
        Me.dsMaintenance.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.dsMaintenance.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance97.BackColor = System.Drawing.SystemColors.Window
        Me.dsMaintenance.DisplayLayout.Override.CardAreaAppearance = Appearance97
        Appearance98.BorderColor = System.Drawing.Color.Silver
        Appearance98.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.dsMaintenance.DisplayLayout.Override.CellAppearance = Appearance98
        Me.dsMaintenance.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.dsMaintenance.DisplayLayout.Override.CellPadding = 0
        Appearance99.BackColor = System.Drawing.SystemColors.Control
        Appearance99.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance99.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance99.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance99.BorderColor = System.Drawing.SystemColors.Window
        Me.dsMaintenance.DisplayLayout.Override.GroupByRowAppearance = Appearance99
        Appearance100.TextHAlignAsString = "Left"
        Me.dsMaintenance.DisplayLayout.Override.HeaderAppearance = Appearance100
    End Sub

End Class
