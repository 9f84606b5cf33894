Partial Class frmAssetEdit_V2_Org

    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeAssetTypeAndFinancialsLayout()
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
        Dim Appearance159 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance160 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance161 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance162 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance163 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance164 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance165 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance166 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance167 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance168 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance169 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance170 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance171 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance172 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance173 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance174 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance175 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance176 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance177 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance178 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance179 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance180 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance181 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance182 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance183 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance184 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance185 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance186 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance187 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance188 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance189 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance190 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance191 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance192 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance193 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance194 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance195 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance196 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance197 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance198 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance199 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance200 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim DateButton1 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
        Dim DateButton2 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
        Dim DateButton3 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
        '
        'btnLocation
        '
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
        Me.txtAdditionalInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAdditionalInfo.Location = New System.Drawing.Point(13, 330)
        Me.txtAdditionalInfo.Multiline = True
        Me.txtAdditionalInfo.Name = "txtAdditionalInfo"
        Me.txtAdditionalInfo.Size = New System.Drawing.Size(812, 156)
        Me.txtAdditionalInfo.TabIndex = 13
        '
        'UltraLabel7
        '
        Appearance137.ForeColor = System.Drawing.Color.Red
        Me.UltraLabel7.Appearance = Appearance137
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
        Appearance138.BackColor = System.Drawing.SystemColors.Window
        Appearance138.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cbSite.DisplayLayout.Appearance = Appearance138
        Me.cbSite.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbSite.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance139.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance139.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance139.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance139.BorderColor = System.Drawing.SystemColors.Window
        Me.cbSite.DisplayLayout.GroupByBox.Appearance = Appearance139
        Appearance140.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbSite.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance140
        Me.cbSite.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance141.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance141.BackColor2 = System.Drawing.SystemColors.Control
        Appearance141.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance141.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbSite.DisplayLayout.GroupByBox.PromptAppearance = Appearance141
        Me.cbSite.DisplayLayout.MaxColScrollRegions = 1
        Me.cbSite.DisplayLayout.MaxRowScrollRegions = 1
        Appearance142.BackColor = System.Drawing.SystemColors.Window
        Appearance142.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbSite.DisplayLayout.Override.ActiveCellAppearance = Appearance142
        Appearance143.BackColor = System.Drawing.SystemColors.Highlight
        Appearance143.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cbSite.DisplayLayout.Override.ActiveRowAppearance = Appearance143
        Me.cbSite.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cbSite.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance144.BackColor = System.Drawing.SystemColors.Window
        Me.cbSite.DisplayLayout.Override.CardAreaAppearance = Appearance144
        Appearance145.BorderColor = System.Drawing.Color.Silver
        Appearance145.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cbSite.DisplayLayout.Override.CellAppearance = Appearance145
        Me.cbSite.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        Me.cbSite.DisplayLayout.Override.CellPadding = 0
        Appearance146.BackColor = System.Drawing.SystemColors.Control
        Appearance146.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance146.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance146.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance146.BorderColor = System.Drawing.SystemColors.Window
        Me.cbSite.DisplayLayout.Override.GroupByRowAppearance = Appearance146
        Appearance147.TextHAlignAsString = "Left"
        Me.cbSite.DisplayLayout.Override.HeaderAppearance = Appearance147
        Me.cbSite.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cbSite.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance148.BackColor = System.Drawing.SystemColors.Window
        Appearance148.BorderColor = System.Drawing.Color.Silver
        Me.cbSite.DisplayLayout.Override.RowAppearance = Appearance148
        Me.cbSite.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance149.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cbSite.DisplayLayout.Override.TemplateAddRowAppearance = Appearance149
        Me.cbSite.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        Me.cbSite.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cbSite.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cbSite.Location = New System.Drawing.Point(130, 130)
        Me.cbSite.Name = "cbSite"
        Me.cbSite.Size = New System.Drawing.Size(172, 22)
        Me.cbSite.TabIndex = 3
        '
        'UltraLabel8
        '
        Appearance150.ForeColor = System.Drawing.Color.Red
        Me.UltraLabel8.Appearance = Appearance150
        Me.UltraLabel8.Location = New System.Drawing.Point(13, 160)
        Me.UltraLabel8.Name = "UltraLabel8"
        Me.UltraLabel8.Size = New System.Drawing.Size(80, 23)
        Me.UltraLabel8.TabIndex = 13
        Me.UltraLabel8.Text = "Location :"
        '
        'cbCondition
        '
        Appearance151.BackColor = System.Drawing.SystemColors.Window
        Appearance151.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cbCondition.DisplayLayout.Appearance = Appearance151
        Me.cbCondition.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbCondition.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance152.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance152.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance152.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance152.BorderColor = System.Drawing.SystemColors.Window
        Me.cbCondition.DisplayLayout.GroupByBox.Appearance = Appearance152
        Appearance153.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbCondition.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance153
        Me.cbCondition.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance154.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance154.BackColor2 = System.Drawing.SystemColors.Control
        Appearance154.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance154.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbCondition.DisplayLayout.GroupByBox.PromptAppearance = Appearance154
        Me.cbCondition.DisplayLayout.MaxColScrollRegions = 1
        Me.cbCondition.DisplayLayout.MaxRowScrollRegions = 1
        Appearance155.BackColor = System.Drawing.SystemColors.Window
        Appearance155.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbCondition.DisplayLayout.Override.ActiveCellAppearance = Appearance155
        Appearance156.BackColor = System.Drawing.SystemColors.Highlight
        Appearance156.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cbCondition.DisplayLayout.Override.ActiveRowAppearance = Appearance156
        Me.cbCondition.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cbCondition.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance157.BackColor = System.Drawing.SystemColors.Window
        Me.cbCondition.DisplayLayout.Override.CardAreaAppearance = Appearance157
        Appearance158.BorderColor = System.Drawing.Color.Silver
        Appearance158.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cbCondition.DisplayLayout.Override.CellAppearance = Appearance158
        Me.cbCondition.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        Me.cbCondition.DisplayLayout.Override.CellPadding = 0
        Appearance159.BackColor = System.Drawing.SystemColors.Control
        Appearance159.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance159.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance159.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance159.BorderColor = System.Drawing.SystemColors.Window
        Me.cbCondition.DisplayLayout.Override.GroupByRowAppearance = Appearance159
        Appearance160.TextHAlignAsString = "Left"
        Me.cbCondition.DisplayLayout.Override.HeaderAppearance = Appearance160
        Me.cbCondition.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cbCondition.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance161.BackColor = System.Drawing.SystemColors.Window
        Appearance161.BorderColor = System.Drawing.Color.Silver
        Me.cbCondition.DisplayLayout.Override.RowAppearance = Appearance161
        Me.cbCondition.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance162.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cbCondition.DisplayLayout.Override.TemplateAddRowAppearance = Appearance162
        Me.cbCondition.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        Me.cbCondition.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cbCondition.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cbCondition.Location = New System.Drawing.Point(130, 213)
        Me.cbCondition.Name = "cbCondition"
        Me.cbCondition.Size = New System.Drawing.Size(172, 22)
        Me.cbCondition.TabIndex = 6
        '
        'cbLocation
        '
        Appearance163.BackColor = System.Drawing.SystemColors.Window
        Appearance163.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cbLocation.DisplayLayout.Appearance = Appearance163
        Me.cbLocation.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbLocation.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance164.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance164.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance164.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance164.BorderColor = System.Drawing.SystemColors.Window
        Me.cbLocation.DisplayLayout.GroupByBox.Appearance = Appearance164
        Appearance165.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbLocation.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance165
        Me.cbLocation.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance166.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance166.BackColor2 = System.Drawing.SystemColors.Control
        Appearance166.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance166.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbLocation.DisplayLayout.GroupByBox.PromptAppearance = Appearance166
        Me.cbLocation.DisplayLayout.MaxColScrollRegions = 1
        Me.cbLocation.DisplayLayout.MaxRowScrollRegions = 1
        Appearance167.BackColor = System.Drawing.SystemColors.Window
        Appearance167.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbLocation.DisplayLayout.Override.ActiveCellAppearance = Appearance167
        Appearance168.BackColor = System.Drawing.SystemColors.Highlight
        Appearance168.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cbLocation.DisplayLayout.Override.ActiveRowAppearance = Appearance168
        Me.cbLocation.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cbLocation.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance169.BackColor = System.Drawing.SystemColors.Window
        Me.cbLocation.DisplayLayout.Override.CardAreaAppearance = Appearance169
        Appearance170.BorderColor = System.Drawing.Color.Silver
        Appearance170.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cbLocation.DisplayLayout.Override.CellAppearance = Appearance170
        Me.cbLocation.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        Me.cbLocation.DisplayLayout.Override.CellPadding = 0
        Appearance171.BackColor = System.Drawing.SystemColors.Control
        Appearance171.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance171.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance171.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance171.BorderColor = System.Drawing.SystemColors.Window
        Me.cbLocation.DisplayLayout.Override.GroupByRowAppearance = Appearance171
        Appearance172.TextHAlignAsString = "Left"
        Me.cbLocation.DisplayLayout.Override.HeaderAppearance = Appearance172
        Me.cbLocation.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cbLocation.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance173.BackColor = System.Drawing.SystemColors.Window
        Appearance173.BorderColor = System.Drawing.Color.Silver
        Me.cbLocation.DisplayLayout.Override.RowAppearance = Appearance173
        Me.cbLocation.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance174.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cbLocation.DisplayLayout.Override.TemplateAddRowAppearance = Appearance174
        Me.cbLocation.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        Me.cbLocation.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cbLocation.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cbLocation.Location = New System.Drawing.Point(130, 158)
        Me.cbLocation.Name = "cbLocation"
        Me.cbLocation.Size = New System.Drawing.Size(172, 22)
        Me.cbLocation.TabIndex = 4
        '
        'UltraLabel10
        '
        Appearance175.ForeColor = System.Drawing.Color.Red
        Me.UltraLabel10.Appearance = Appearance175
        Me.UltraLabel10.Location = New System.Drawing.Point(13, 215)
        Me.UltraLabel10.Name = "UltraLabel10"
        Me.UltraLabel10.Size = New System.Drawing.Size(111, 23)
        Me.UltraLabel10.TabIndex = 17
        Me.UltraLabel10.Text = "Condition :"
        '
        'cmbDeptCode
        '
        Appearance176.BackColor = System.Drawing.SystemColors.Window
        Appearance176.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmbDeptCode.DisplayLayout.Appearance = Appearance176
        Me.cmbDeptCode.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cmbDeptCode.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance177.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance177.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance177.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance177.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbDeptCode.DisplayLayout.GroupByBox.Appearance = Appearance177
        Appearance178.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbDeptCode.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance178
        Me.cmbDeptCode.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance179.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance179.BackColor2 = System.Drawing.SystemColors.Control
        Appearance179.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance179.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbDeptCode.DisplayLayout.GroupByBox.PromptAppearance = Appearance179
        Me.cmbDeptCode.DisplayLayout.MaxColScrollRegions = 1
        Me.cmbDeptCode.DisplayLayout.MaxRowScrollRegions = 1
        Appearance180.BackColor = System.Drawing.SystemColors.Window
        Appearance180.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbDeptCode.DisplayLayout.Override.ActiveCellAppearance = Appearance180
        Appearance181.BackColor = System.Drawing.SystemColors.Highlight
        Appearance181.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmbDeptCode.DisplayLayout.Override.ActiveRowAppearance = Appearance181
        Me.cmbDeptCode.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cmbDeptCode.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance182.BackColor = System.Drawing.SystemColors.Window
        Me.cmbDeptCode.DisplayLayout.Override.CardAreaAppearance = Appearance182
        Appearance183.BorderColor = System.Drawing.Color.Silver
        Appearance183.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cmbDeptCode.DisplayLayout.Override.CellAppearance = Appearance183
        Me.cmbDeptCode.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        Me.cmbDeptCode.DisplayLayout.Override.CellPadding = 0
        Appearance184.BackColor = System.Drawing.SystemColors.Control
        Appearance184.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance184.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance184.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance184.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbDeptCode.DisplayLayout.Override.GroupByRowAppearance = Appearance184
        Appearance185.TextHAlignAsString = "Left"
        Me.cmbDeptCode.DisplayLayout.Override.HeaderAppearance = Appearance185
        Me.cmbDeptCode.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cmbDeptCode.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance186.BackColor = System.Drawing.SystemColors.Window
        Appearance186.BorderColor = System.Drawing.Color.Silver
        Me.cmbDeptCode.DisplayLayout.Override.RowAppearance = Appearance186
        Me.cmbDeptCode.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance187.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmbDeptCode.DisplayLayout.Override.TemplateAddRowAppearance = Appearance187
        Me.cmbDeptCode.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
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
        Appearance188.BackColor = System.Drawing.SystemColors.Window
        Appearance188.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cbType.DisplayLayout.Appearance = Appearance188
        Me.cbType.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbType.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance189.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance189.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance189.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance189.BorderColor = System.Drawing.SystemColors.Window
        Me.cbType.DisplayLayout.GroupByBox.Appearance = Appearance189
        Appearance190.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbType.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance190
        Me.cbType.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance191.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance191.BackColor2 = System.Drawing.SystemColors.Control
        Appearance191.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance191.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbType.DisplayLayout.GroupByBox.PromptAppearance = Appearance191
        Me.cbType.DisplayLayout.MaxColScrollRegions = 1
        Me.cbType.DisplayLayout.MaxRowScrollRegions = 1
        Appearance192.BackColor = System.Drawing.SystemColors.Window
        Appearance192.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbType.DisplayLayout.Override.ActiveCellAppearance = Appearance192
        Appearance193.BackColor = System.Drawing.SystemColors.Highlight
        Appearance193.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cbType.DisplayLayout.Override.ActiveRowAppearance = Appearance193
        Me.cbType.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cbType.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance194.BackColor = System.Drawing.SystemColors.Window
        Me.cbType.DisplayLayout.Override.CardAreaAppearance = Appearance194
        Appearance195.BorderColor = System.Drawing.Color.Silver
        Appearance195.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cbType.DisplayLayout.Override.CellAppearance = Appearance195
        Me.cbType.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        Me.cbType.DisplayLayout.Override.CellPadding = 0
        Appearance196.BackColor = System.Drawing.SystemColors.Control
        Appearance196.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance196.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance196.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance196.BorderColor = System.Drawing.SystemColors.Window
        Me.cbType.DisplayLayout.Override.GroupByRowAppearance = Appearance196
        Appearance197.TextHAlignAsString = "Left"
        Me.cbType.DisplayLayout.Override.HeaderAppearance = Appearance197
        Me.cbType.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cbType.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance198.BackColor = System.Drawing.SystemColors.Window
        Appearance198.BorderColor = System.Drawing.Color.Silver
        Me.cbType.DisplayLayout.Override.RowAppearance = Appearance198
        Me.cbType.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance199.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cbType.DisplayLayout.Override.TemplateAddRowAppearance = Appearance199
        Me.cbType.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToLastItem
        Me.cbType.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cbType.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cbType.Location = New System.Drawing.Point(130, 45)
        Me.cbType.Name = "cbType"
        Me.cbType.Size = New System.Drawing.Size(172, 22)
        Me.cbType.TabIndex = 0
        '
        'UltraLabel3
        '
        Appearance200.ForeColor = System.Drawing.Color.Red
        Me.UltraLabel3.Appearance = Appearance200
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
        Me.gbDepreciationClassInfo.Controls.Add(Me.lblDepreciationClass)
        Me.gbDepreciationClassInfo.Location = New System.Drawing.Point(20, 203)
        Me.gbDepreciationClassInfo.Name = "gbDepreciationClassInfo"
        Me.gbDepreciationClassInfo.Size = New System.Drawing.Size(249, 139)
        Me.gbDepreciationClassInfo.TabIndex = 10
        Me.gbDepreciationClassInfo.Text = "Class Info"
        Me.gbDepreciationClassInfo.Visible = False
    End Sub

End Class
