Partial Class frmAssetEdit_V2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeAssetTypeAndFinancialsLayout()
        Dim Appearance126 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance127 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance128 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance129 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance130 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance131 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance132 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance133 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance134 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance135 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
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
        Dim Appearance146 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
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
        Dim Appearance159 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance160 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance161 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance162 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance163 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance164 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance165 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance166 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance167 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance168 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance169 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance170 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance171 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance172 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance173 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance174 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance175 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance176 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance177 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance178 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance179 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance180 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance181 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance182 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance183 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance184 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance185 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance186 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance187 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance188 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance189 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim DateButton1 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
        Dim DateButton2 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
        Dim DateButton3 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
        Me.btnDeptCode.Text = "..."
        '
        'btnAssetType
        '
        Me.btnAssetType.Location = New System.Drawing.Point(308, 45)
        Me.btnAssetType.Name = "btnAssetType"
        Me.btnAssetType.Size = New System.Drawing.Size(33, 22)
        Me.btnAssetType.TabIndex = 7
        Me.btnAssetType.Text = "..."
        '
        'btnLocation
        '
        Me.btnLocation.Location = New System.Drawing.Point(308, 158)
        Me.btnLocation.Name = "btnLocation"
        Me.btnLocation.Size = New System.Drawing.Size(33, 22)
        Me.btnLocation.TabIndex = 11
        Me.btnLocation.Text = "..."
        '
        'gbTypeInfo
        '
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
        Me.gbTypeInfo.Location = New System.Drawing.Point(365, 19)
        Me.gbTypeInfo.Name = "gbTypeInfo"
        Me.gbTypeInfo.Size = New System.Drawing.Size(453, 216)
        Me.gbTypeInfo.TabIndex = 21
        Me.gbTypeInfo.Text = "Asset Type Information"
        '
        'lblSupplier
        '
        Me.lblSupplier.Location = New System.Drawing.Point(115, 82)
        Me.lblSupplier.Name = "lblSupplier"
        Me.lblSupplier.Size = New System.Drawing.Size(217, 23)
        Me.lblSupplier.TabIndex = 28
        Me.lblSupplier.Text = "."
        '
        'UltraLabel50
        '
        Me.UltraLabel50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel50.Location = New System.Drawing.Point(13, 84)
        Me.UltraLabel50.Name = "UltraLabel50"
        Me.UltraLabel50.Size = New System.Drawing.Size(96, 22)
        Me.UltraLabel50.TabIndex = 27
        Me.UltraLabel50.Text = "Supplier:"
        '
        'lblCategory
        '
        Me.lblCategory.Location = New System.Drawing.Point(115, 140)
        Me.lblCategory.Name = "lblCategory"
        Me.lblCategory.Size = New System.Drawing.Size(217, 23)
        Me.lblCategory.TabIndex = 26
        Me.lblCategory.Text = "."
        '
        'lblModel
        '
        Me.lblModel.Location = New System.Drawing.Point(115, 111)
        Me.lblModel.Name = "lblModel"
        Me.lblModel.Size = New System.Drawing.Size(217, 23)
        Me.lblModel.TabIndex = 24
        Me.lblModel.Text = "."
        '
        'lblManufacturer
        '
        Me.lblManufacturer.Location = New System.Drawing.Point(115, 54)
        Me.lblManufacturer.Name = "lblManufacturer"
        Me.lblManufacturer.Size = New System.Drawing.Size(217, 23)
        Me.lblManufacturer.TabIndex = 23
        Me.lblManufacturer.Text = "."
        '
        'lblDescription
        '
        Me.lblDescription.Location = New System.Drawing.Point(115, 26)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(217, 23)
        Me.lblDescription.TabIndex = 22
        Me.lblDescription.Text = "."
        '
        'UltraLabel12
        '
        Me.UltraLabel12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel12.Location = New System.Drawing.Point(13, 140)
        Me.UltraLabel12.Name = "UltraLabel12"
        Me.UltraLabel12.Size = New System.Drawing.Size(96, 22)
        Me.UltraLabel12.TabIndex = 4
        Me.UltraLabel12.Text = "Category:"
        '
        'UltraLabel5
        '
        Me.UltraLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel5.Location = New System.Drawing.Point(13, 55)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(96, 22)
        Me.UltraLabel5.TabIndex = 2
        Me.UltraLabel5.Text = "Manufacturer:"
        '
        'UltraLabel2
        '
        Me.UltraLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel2.Location = New System.Drawing.Point(13, 112)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(96, 22)
        Me.UltraLabel2.TabIndex = 1
        Me.UltraLabel2.Text = "Model:"
        '
        'UltraLabel1
        '
        Me.UltraLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(13, 28)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(96, 22)
        Me.UltraLabel1.TabIndex = 0
        Me.UltraLabel1.Text = "Description:"
        '
        'txtAdditionalInfo
        '
        Me.txtAdditionalInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAdditionalInfo.Location = New System.Drawing.Point(13, 330)
        Me.txtAdditionalInfo.Multiline = True
        Me.txtAdditionalInfo.Name = "txtAdditionalInfo"
        Me.txtAdditionalInfo.Size = New System.Drawing.Size(812, 156)
        Me.txtAdditionalInfo.TabIndex = 13
        '
        'UltraLabel7
        '
        Appearance126.ForeColor = System.Drawing.Color.Red
        Me.UltraLabel7.Appearance = Appearance126
        Me.UltraLabel7.Location = New System.Drawing.Point(13, 131)
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.Size = New System.Drawing.Size(80, 23)
        Me.UltraLabel7.TabIndex = 11
        Me.UltraLabel7.Text = "Site :"
        '
        'UltraLabel4
        '
        Me.UltraLabel4.Location = New System.Drawing.Point(13, 305)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(93, 19)
        Me.UltraLabel4.TabIndex = 11
        Me.UltraLabel4.Text = "Additional Info :"
        '
        'cbSite
        '
        Appearance127.BackColor = System.Drawing.SystemColors.Window
        Appearance127.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cbSite.DisplayLayout.Appearance = Appearance127
        Me.cbSite.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbSite.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance128.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance128.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance128.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance128.BorderColor = System.Drawing.SystemColors.Window
        Me.cbSite.DisplayLayout.GroupByBox.Appearance = Appearance128
        Appearance129.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbSite.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance129
        Me.cbSite.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance130.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance130.BackColor2 = System.Drawing.SystemColors.Control
        Appearance130.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance130.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbSite.DisplayLayout.GroupByBox.PromptAppearance = Appearance130
        Me.cbSite.DisplayLayout.MaxColScrollRegions = 1
        Me.cbSite.DisplayLayout.MaxRowScrollRegions = 1
        Appearance131.BackColor = System.Drawing.SystemColors.Window
        Appearance131.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbSite.DisplayLayout.Override.ActiveCellAppearance = Appearance131
        Appearance132.BackColor = System.Drawing.SystemColors.Highlight
        Appearance132.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cbSite.DisplayLayout.Override.ActiveRowAppearance = Appearance132
        Me.cbSite.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cbSite.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance133.BackColor = System.Drawing.SystemColors.Window
        Me.cbSite.DisplayLayout.Override.CardAreaAppearance = Appearance133
        Appearance134.BorderColor = System.Drawing.Color.Silver
        Appearance134.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cbSite.DisplayLayout.Override.CellAppearance = Appearance134
        Me.cbSite.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cbSite.DisplayLayout.Override.CellPadding = 0
        Appearance135.BackColor = System.Drawing.SystemColors.Control
        Appearance135.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance135.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance135.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance135.BorderColor = System.Drawing.SystemColors.Window
        Me.cbSite.DisplayLayout.Override.GroupByRowAppearance = Appearance135
        Appearance136.TextHAlignAsString = "Left"
        Me.cbSite.DisplayLayout.Override.HeaderAppearance = Appearance136
        Me.cbSite.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cbSite.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance137.BackColor = System.Drawing.SystemColors.Window
        Appearance137.BorderColor = System.Drawing.Color.Silver
        Me.cbSite.DisplayLayout.Override.RowAppearance = Appearance137
        Me.cbSite.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance138.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cbSite.DisplayLayout.Override.TemplateAddRowAppearance = Appearance138
        Me.cbSite.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cbSite.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cbSite.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cbSite.Location = New System.Drawing.Point(130, 130)
        Me.cbSite.Name = "cbSite"
        Me.cbSite.Size = New System.Drawing.Size(172, 22)
        Me.cbSite.TabIndex = 3
        '
        'UltraLabel8
        '
        Appearance139.ForeColor = System.Drawing.Color.Red
        Me.UltraLabel8.Appearance = Appearance139
        Me.UltraLabel8.Location = New System.Drawing.Point(13, 160)
        Me.UltraLabel8.Name = "UltraLabel8"
        Me.UltraLabel8.Size = New System.Drawing.Size(80, 23)
        Me.UltraLabel8.TabIndex = 13
        Me.UltraLabel8.Text = "Location :"
        '
        'cbCondition
        '
        Appearance140.BackColor = System.Drawing.SystemColors.Window
        Appearance140.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cbCondition.DisplayLayout.Appearance = Appearance140
        Me.cbCondition.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbCondition.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance141.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance141.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance141.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance141.BorderColor = System.Drawing.SystemColors.Window
        Me.cbCondition.DisplayLayout.GroupByBox.Appearance = Appearance141
        Appearance142.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbCondition.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance142
        Me.cbCondition.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance143.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance143.BackColor2 = System.Drawing.SystemColors.Control
        Appearance143.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance143.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbCondition.DisplayLayout.GroupByBox.PromptAppearance = Appearance143
        Me.cbCondition.DisplayLayout.MaxColScrollRegions = 1
        Me.cbCondition.DisplayLayout.MaxRowScrollRegions = 1
        Appearance144.BackColor = System.Drawing.SystemColors.Window
        Appearance144.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbCondition.DisplayLayout.Override.ActiveCellAppearance = Appearance144
        Appearance145.BackColor = System.Drawing.SystemColors.Highlight
        Appearance145.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cbCondition.DisplayLayout.Override.ActiveRowAppearance = Appearance145
        Me.cbCondition.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cbCondition.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance146.BackColor = System.Drawing.SystemColors.Window
        Me.cbCondition.DisplayLayout.Override.CardAreaAppearance = Appearance146
        Appearance147.BorderColor = System.Drawing.Color.Silver
        Appearance147.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cbCondition.DisplayLayout.Override.CellAppearance = Appearance147
        Me.cbCondition.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cbCondition.DisplayLayout.Override.CellPadding = 0
        Appearance148.BackColor = System.Drawing.SystemColors.Control
        Appearance148.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance148.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance148.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance148.BorderColor = System.Drawing.SystemColors.Window
        Me.cbCondition.DisplayLayout.Override.GroupByRowAppearance = Appearance148
        Appearance149.TextHAlignAsString = "Left"
        Me.cbCondition.DisplayLayout.Override.HeaderAppearance = Appearance149
        Me.cbCondition.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cbCondition.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance150.BackColor = System.Drawing.SystemColors.Window
        Appearance150.BorderColor = System.Drawing.Color.Silver
        Me.cbCondition.DisplayLayout.Override.RowAppearance = Appearance150
        Me.cbCondition.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance151.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cbCondition.DisplayLayout.Override.TemplateAddRowAppearance = Appearance151
        Me.cbCondition.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cbCondition.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cbCondition.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cbCondition.Location = New System.Drawing.Point(130, 213)
        Me.cbCondition.Name = "cbCondition"
        Me.cbCondition.Size = New System.Drawing.Size(172, 22)
        Me.cbCondition.TabIndex = 6
        '
        'cbLocation
        '
        Appearance152.BackColor = System.Drawing.SystemColors.Window
        Appearance152.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cbLocation.DisplayLayout.Appearance = Appearance152
        Me.cbLocation.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbLocation.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance153.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance153.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance153.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance153.BorderColor = System.Drawing.SystemColors.Window
        Me.cbLocation.DisplayLayout.GroupByBox.Appearance = Appearance153
        Appearance154.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbLocation.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance154
        Me.cbLocation.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance155.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance155.BackColor2 = System.Drawing.SystemColors.Control
        Appearance155.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance155.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbLocation.DisplayLayout.GroupByBox.PromptAppearance = Appearance155
        Me.cbLocation.DisplayLayout.MaxColScrollRegions = 1
        Me.cbLocation.DisplayLayout.MaxRowScrollRegions = 1
        Appearance156.BackColor = System.Drawing.SystemColors.Window
        Appearance156.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbLocation.DisplayLayout.Override.ActiveCellAppearance = Appearance156
        Appearance157.BackColor = System.Drawing.SystemColors.Highlight
        Appearance157.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cbLocation.DisplayLayout.Override.ActiveRowAppearance = Appearance157
        Me.cbLocation.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cbLocation.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance158.BackColor = System.Drawing.SystemColors.Window
        Me.cbLocation.DisplayLayout.Override.CardAreaAppearance = Appearance158
        Appearance159.BorderColor = System.Drawing.Color.Silver
        Appearance159.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cbLocation.DisplayLayout.Override.CellAppearance = Appearance159
        Me.cbLocation.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cbLocation.DisplayLayout.Override.CellPadding = 0
        Appearance160.BackColor = System.Drawing.SystemColors.Control
        Appearance160.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance160.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance160.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance160.BorderColor = System.Drawing.SystemColors.Window
        Me.cbLocation.DisplayLayout.Override.GroupByRowAppearance = Appearance160
        Appearance161.TextHAlignAsString = "Left"
        Me.cbLocation.DisplayLayout.Override.HeaderAppearance = Appearance161
        Me.cbLocation.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cbLocation.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance162.BackColor = System.Drawing.SystemColors.Window
        Appearance162.BorderColor = System.Drawing.Color.Silver
        Me.cbLocation.DisplayLayout.Override.RowAppearance = Appearance162
        Me.cbLocation.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance163.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cbLocation.DisplayLayout.Override.TemplateAddRowAppearance = Appearance163
        Me.cbLocation.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cbLocation.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cbLocation.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cbLocation.Location = New System.Drawing.Point(130, 158)
        Me.cbLocation.Name = "cbLocation"
        Me.cbLocation.Size = New System.Drawing.Size(172, 22)
        Me.cbLocation.TabIndex = 4
        '
        'UltraLabel10
        '
        Appearance164.ForeColor = System.Drawing.Color.Red
        Me.UltraLabel10.Appearance = Appearance164
        Me.UltraLabel10.Location = New System.Drawing.Point(13, 215)
        Me.UltraLabel10.Name = "UltraLabel10"
        Me.UltraLabel10.Size = New System.Drawing.Size(111, 23)
        Me.UltraLabel10.TabIndex = 17
        Me.UltraLabel10.Text = "Condition :"
        '
        'cmbDeptCode
        '
        Appearance165.BackColor = System.Drawing.SystemColors.Window
        Appearance165.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmbDeptCode.DisplayLayout.Appearance = Appearance165
        Me.cmbDeptCode.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cmbDeptCode.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance166.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance166.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance166.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance166.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbDeptCode.DisplayLayout.GroupByBox.Appearance = Appearance166
        Appearance167.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbDeptCode.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance167
        Me.cmbDeptCode.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance168.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance168.BackColor2 = System.Drawing.SystemColors.Control
        Appearance168.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance168.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbDeptCode.DisplayLayout.GroupByBox.PromptAppearance = Appearance168
        Me.cmbDeptCode.DisplayLayout.MaxColScrollRegions = 1
        Me.cmbDeptCode.DisplayLayout.MaxRowScrollRegions = 1
        Appearance169.BackColor = System.Drawing.SystemColors.Window
        Appearance169.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbDeptCode.DisplayLayout.Override.ActiveCellAppearance = Appearance169
        Appearance170.BackColor = System.Drawing.SystemColors.Highlight
        Appearance170.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmbDeptCode.DisplayLayout.Override.ActiveRowAppearance = Appearance170
        Me.cmbDeptCode.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cmbDeptCode.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance171.BackColor = System.Drawing.SystemColors.Window
        Me.cmbDeptCode.DisplayLayout.Override.CardAreaAppearance = Appearance171
        Appearance172.BorderColor = System.Drawing.Color.Silver
        Appearance172.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cmbDeptCode.DisplayLayout.Override.CellAppearance = Appearance172
        Me.cmbDeptCode.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cmbDeptCode.DisplayLayout.Override.CellPadding = 0
        Appearance173.BackColor = System.Drawing.SystemColors.Control
        Appearance173.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance173.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance173.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance173.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbDeptCode.DisplayLayout.Override.GroupByRowAppearance = Appearance173
        Appearance174.TextHAlignAsString = "Left"
        Me.cmbDeptCode.DisplayLayout.Override.HeaderAppearance = Appearance174
        Me.cmbDeptCode.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cmbDeptCode.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance175.BackColor = System.Drawing.SystemColors.Window
        Appearance175.BorderColor = System.Drawing.Color.Silver
        Me.cmbDeptCode.DisplayLayout.Override.RowAppearance = Appearance175
        Me.cmbDeptCode.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance176.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmbDeptCode.DisplayLayout.Override.TemplateAddRowAppearance = Appearance176
        Me.cmbDeptCode.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cmbDeptCode.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cmbDeptCode.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cmbDeptCode.Location = New System.Drawing.Point(130, 184)
        Me.cmbDeptCode.Name = "cmbDeptCode"
        Me.cmbDeptCode.Size = New System.Drawing.Size(172, 22)
        Me.cmbDeptCode.TabIndex = 5
        '
        'UltraLabel9
        '
        Me.UltraLabel9.Location = New System.Drawing.Point(13, 186)
        Me.UltraLabel9.Name = "UltraLabel9"
        Me.UltraLabel9.Size = New System.Drawing.Size(111, 23)
        Me.UltraLabel9.TabIndex = 15
        Me.UltraLabel9.Text = "Department :"
        '
        'cbType
        '
        Appearance177.BackColor = System.Drawing.SystemColors.Window
        Appearance177.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cbType.DisplayLayout.Appearance = Appearance177
        Me.cbType.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbType.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance178.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance178.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance178.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance178.BorderColor = System.Drawing.SystemColors.Window
        Me.cbType.DisplayLayout.GroupByBox.Appearance = Appearance178
        Appearance179.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbType.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance179
        Me.cbType.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance180.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance180.BackColor2 = System.Drawing.SystemColors.Control
        Appearance180.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance180.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbType.DisplayLayout.GroupByBox.PromptAppearance = Appearance180
        Me.cbType.DisplayLayout.MaxColScrollRegions = 1
        Me.cbType.DisplayLayout.MaxRowScrollRegions = 1
        Appearance181.BackColor = System.Drawing.SystemColors.Window
        Appearance181.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbType.DisplayLayout.Override.ActiveCellAppearance = Appearance181
        Appearance182.BackColor = System.Drawing.SystemColors.Highlight
        Appearance182.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cbType.DisplayLayout.Override.ActiveRowAppearance = Appearance182
        Me.cbType.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cbType.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance183.BackColor = System.Drawing.SystemColors.Window
        Me.cbType.DisplayLayout.Override.CardAreaAppearance = Appearance183
        Appearance184.BorderColor = System.Drawing.Color.Silver
        Appearance184.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cbType.DisplayLayout.Override.CellAppearance = Appearance184
        Me.cbType.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cbType.DisplayLayout.Override.CellPadding = 0
        Appearance185.BackColor = System.Drawing.SystemColors.Control
        Appearance185.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance185.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance185.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance185.BorderColor = System.Drawing.SystemColors.Window
        Me.cbType.DisplayLayout.Override.GroupByRowAppearance = Appearance185
        Appearance186.TextHAlignAsString = "Left"
        Me.cbType.DisplayLayout.Override.HeaderAppearance = Appearance186
        Me.cbType.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cbType.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance187.BackColor = System.Drawing.SystemColors.Window
        Appearance187.BorderColor = System.Drawing.Color.Silver
        Me.cbType.DisplayLayout.Override.RowAppearance = Appearance187
        Me.cbType.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance188.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cbType.DisplayLayout.Override.TemplateAddRowAppearance = Appearance188
        Me.cbType.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cbType.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cbType.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cbType.Location = New System.Drawing.Point(130, 45)
        Me.cbType.Name = "cbType"
        Me.cbType.Size = New System.Drawing.Size(172, 22)
        Me.cbType.TabIndex = 0
        '
        'UltraLabel3
        '
        Appearance189.ForeColor = System.Drawing.Color.Red
        Me.UltraLabel3.Appearance = Appearance189
        Me.UltraLabel3.Location = New System.Drawing.Point(13, 45)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(98, 23)
        Me.UltraLabel3.TabIndex = 10
        Me.UltraLabel3.Text = "Asset Type :"
        '
        'UltraTabPageControl8
        '
        Me.UltraTabPageControl8.Controls.Add(Me.gbDepreciate)
        Me.UltraTabPageControl8.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl8.Name = "UltraTabPageControl8"
        Me.UltraTabPageControl8.Size = New System.Drawing.Size(836, 508)
        '
        'gbDepreciate
        '
        Me.gbDepreciate.Controls.Add(Me.lblYearConverions)
        Me.gbDepreciate.Controls.Add(Me.ceCurrentValue)
        Me.gbDepreciate.Controls.Add(Me.UltraLabel43)
        Me.gbDepreciate.Controls.Add(Me.txtPeriod)
        Me.gbDepreciate.Controls.Add(Me.UltraLabel14)
        Me.gbDepreciate.Controls.Add(Me.calDepreciationEndDate)
        Me.gbDepreciate.Controls.Add(Me.chkDepreciate)
        Me.gbDepreciate.Controls.Add(Me.calDepreciationBeginDate)
        Me.gbDepreciate.Controls.Add(Me.calPurchaseDate)
        Me.gbDepreciate.Controls.Add(Me.ceTotalDepreciation)
        Me.gbDepreciate.Controls.Add(Me.ceCurrentDepreciation)
        Me.gbDepreciate.Controls.Add(Me.ceBookValue)
        Me.gbDepreciate.Controls.Add(Me.ceSalvageValue)
        Me.gbDepreciate.Controls.Add(Me.cePurchaseCost)
        Me.gbDepreciate.Controls.Add(Me.txtDepreciationPO)
        Me.gbDepreciate.Controls.Add(Me.gbDepreciationClassInfo)
        Me.gbDepreciate.Controls.Add(Me.UltraLabel48)
        Me.gbDepreciate.Controls.Add(Me.UltraLabel47)
        Me.gbDepreciate.Controls.Add(Me.UltraLabel46)
        Me.gbDepreciate.Controls.Add(Me.UltraLabel45)
        Me.gbDepreciate.Controls.Add(Me.UltraLabel44)
        Me.gbDepreciate.Controls.Add(Me.UltraLabel41)
        Me.gbDepreciate.Controls.Add(Me.UltraLabel40)
        Me.gbDepreciate.Controls.Add(Me.UltraLabel39)
        Me.gbDepreciate.Controls.Add(Me.UltraLabel38)
        Me.gbDepreciate.Location = New System.Drawing.Point(3, 3)
        Me.gbDepreciate.Name = "gbDepreciate"
        Me.gbDepreciate.Size = New System.Drawing.Size(830, 502)
        Me.gbDepreciate.TabIndex = 1
        '
        'lblYearConverions
        '
        Me.lblYearConverions.Location = New System.Drawing.Point(678, 54)
        Me.lblYearConverions.Name = "lblYearConverions"
        Me.lblYearConverions.Size = New System.Drawing.Size(138, 20)
        Me.lblYearConverions.TabIndex = 15
        Me.lblYearConverions.Text = "."
        '
        'ceCurrentValue
        '
        Me.ceCurrentValue.Location = New System.Drawing.Point(520, 107)
        Me.ceCurrentValue.Name = "ceCurrentValue"
        Me.ceCurrentValue.Size = New System.Drawing.Size(152, 21)
        Me.ceCurrentValue.TabIndex = 5
        '
        'UltraLabel43
        '
        Me.UltraLabel43.Location = New System.Drawing.Point(414, 107)
        Me.UltraLabel43.Name = "UltraLabel43"
        Me.UltraLabel43.Size = New System.Drawing.Size(100, 20)
        Me.UltraLabel43.TabIndex = 13
        Me.UltraLabel43.Text = "Current Value:"
        '
        'txtPeriod
        '
        Me.txtPeriod.Location = New System.Drawing.Point(520, 52)
        Me.txtPeriod.Name = "txtPeriod"
        Me.txtPeriod.Size = New System.Drawing.Size(152, 21)
        Me.txtPeriod.TabIndex = 3
        '
        'UltraLabel14
        '
        Me.UltraLabel14.Location = New System.Drawing.Point(376, 53)
        Me.UltraLabel14.Name = "UltraLabel14"
        Me.UltraLabel14.Size = New System.Drawing.Size(138, 20)
        Me.UltraLabel14.TabIndex = 11
        Me.UltraLabel14.Text = "Total Period (months) :"
        '
        'calDepreciationEndDate
        '
        Me.calDepreciationEndDate.DateButtons.Add(DateButton1)
        Me.calDepreciationEndDate.Location = New System.Drawing.Point(520, 134)
        Me.calDepreciationEndDate.Name = "calDepreciationEndDate"
        Me.calDepreciationEndDate.NonAutoSizeHeight = 21
        Me.calDepreciationEndDate.Size = New System.Drawing.Size(152, 21)
        Me.calDepreciationEndDate.TabIndex = 6
        Me.calDepreciationEndDate.Value = New Date(2009, 1, 8, 0, 0, 0, 0)
        '
        'chkDepreciate
        '
        Me.chkDepreciate.Location = New System.Drawing.Point(20, 3)
        Me.chkDepreciate.Name = "chkDepreciate"
        Me.chkDepreciate.Size = New System.Drawing.Size(120, 20)
        Me.chkDepreciate.TabIndex = 0
        Me.chkDepreciate.Text = "Depreciate Asset"
        Me.chkDepreciate.Visible = False
        '
        'calDepreciationBeginDate
        '
        Me.calDepreciationBeginDate.DateButtons.Add(DateButton2)
        Me.calDepreciationBeginDate.Location = New System.Drawing.Point(510, 213)
        Me.calDepreciationBeginDate.Name = "calDepreciationBeginDate"
        Me.calDepreciationBeginDate.NonAutoSizeHeight = 21
        Me.calDepreciationBeginDate.Size = New System.Drawing.Size(152, 21)
        Me.calDepreciationBeginDate.TabIndex = 5
        Me.calDepreciationBeginDate.Value = New Date(2009, 1, 8, 0, 0, 0, 0)
        Me.calDepreciationBeginDate.Visible = False
        '
        'calPurchaseDate
        '
        Me.calPurchaseDate.DateButtons.Add(DateButton3)
        Me.calPurchaseDate.Location = New System.Drawing.Point(126, 80)
        Me.calPurchaseDate.Name = "calPurchaseDate"
        Me.calPurchaseDate.NonAutoSizeHeight = 21
        Me.calPurchaseDate.Size = New System.Drawing.Size(152, 21)
        Me.calPurchaseDate.TabIndex = 1
        Me.calPurchaseDate.Value = New Date(2009, 1, 8, 0, 0, 0, 0)
        '
        'ceTotalDepreciation
        '
        Me.ceTotalDepreciation.Location = New System.Drawing.Point(510, 267)
        Me.ceTotalDepreciation.Name = "ceTotalDepreciation"
        Me.ceTotalDepreciation.Size = New System.Drawing.Size(152, 21)
        Me.ceTotalDepreciation.TabIndex = 7
        Me.ceTotalDepreciation.Visible = False
        '
        'ceCurrentDepreciation
        '
        Me.ceCurrentDepreciation.Location = New System.Drawing.Point(510, 294)
        Me.ceCurrentDepreciation.Name = "ceCurrentDepreciation"
        Me.ceCurrentDepreciation.Size = New System.Drawing.Size(152, 21)
        Me.ceCurrentDepreciation.TabIndex = 8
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
    End Sub

End Class
