' Lays out several tab pages of the asset edit form: depreciation and purchase labels, an
' attachment grid, an asset picture, a maintenance page with schedule, warranty and history boxes,
' a transaction history grid, and a page of user-defined date fields. Helper objects are created
' as locals first: Appearance instances, calendar DateButtons and six UltraTabs. The body then
' sets each control's position, size, tab order and text, and attaches children to their parents.
' Every control it touches is a form field, so those fields must already hold objects before the
' method runs. The schedule period tab control ties six keyed tabs to their own pages plus one
' shared page.
Imports Infragistics.Win.UltraWinGrid
Imports ZenlaRixBusinessFramework

Partial Public Class frmAssetEdit
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' Only sets properties and parent links on existing field controls; apart from the local
    ''' helpers declared at the top, it creates no controls. If any Me.* field it touches is still
    ''' Nothing, the first assignment to it throws NullReferenceException. DebuggerStepThrough makes
    ''' the debugger step over this body instead of into it, so breakpoints placed inside are the
    ''' only way to stop here.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeMaintenanceTabLayout()
        ' Each grid layout slot gets its own Appearance instance: 19 to 30 for the attachment
        ' grid, 31 to 42 for the assigned-to combo, 43 to 54 for the maintenance history grid and
        ' 55 to 66 for the transaction history grid. Because no instance is shared, changing one
        ' control's appearance object at run time leaves the other controls' colours unchanged.
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        ' Each calendar combo receives its own DateButton in its DateButtons collection. Buttons 7
        ' and 8 go to the warranty end and begin combos, and 9 to 13 go to the five user-defined
        ' date combos.
        Dim DateButton7 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim DateButton8 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        ' Six tabs for the maintenance period tab control. They live only as locals until AddRange
        ' hands them to tcMaintainancePeriod.Tabs, and each one is paired with a page before that
        ' call.
        Dim UltraTab5 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab6 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab7 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab8 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab9 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
        Dim UltraTab10 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab()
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
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim DateButton9 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim DateButton10 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim DateButton11 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim DateButton12 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim DateButton13 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        ' The depreciation class box starts hidden. Its three labels below render only once the
        ' box's Visible is set to True.
        Me.gbDepreciationClassInfo.Text = "Class Info"
        Me.gbDepreciationClassInfo.Visible = False
        ' The three class labels stack 29 px apart (y = 29, 58, 87) with TabIndex 0, 1, 2 running
        ' top to bottom, each 210 px wide.
        Me.lblDepreciationLife.Location = New System.Drawing.Point(18, 87)
        Me.lblDepreciationLife.Name = "lblDepreciationLife"
        Me.lblDepreciationLife.Size = New System.Drawing.Size(210, 23)
        Me.lblDepreciationLife.TabIndex = 2
        ' The initial text already follows the pattern 'Life: N year(s) M month(s)' with both
        ' counts at zero. The method label below likewise starts with a zero.
        Me.lblDepreciationLife.Text = "Life: 0 year(s) 0 month(s)"
        Me.lblDepreciationMethod.Location = New System.Drawing.Point(19, 58)
        Me.lblDepreciationMethod.Name = "lblDepreciationMethod"
        Me.lblDepreciationMethod.Size = New System.Drawing.Size(210, 23)
        Me.lblDepreciationMethod.TabIndex = 1
        Me.lblDepreciationMethod.Text = "Depreciation Method: 0"
        Me.lblDepreciationClass.Location = New System.Drawing.Point(18, 29)
        Me.lblDepreciationClass.Name = "lblDepreciationClass"
        Me.lblDepreciationClass.Size = New System.Drawing.Size(210, 23)
        Me.lblDepreciationClass.TabIndex = 0
        Me.lblDepreciationClass.Text = "Class:"
        ' Last Depreciation Date sits at x = 376 with width 138, so its right edge is 376 + 138 =
        ' 514. That is the same right edge as Salvage Value (414 + 100), so the two labels line up
        ' on the right.
        Me.UltraLabel45.Location = New System.Drawing.Point(376, 134)
        Me.UltraLabel45.Name = "UltraLabel45"
        Me.UltraLabel45.Size = New System.Drawing.Size(138, 20)
        Me.UltraLabel45.TabIndex = 6
        Me.UltraLabel45.Text = "Last Depreciation Date:"
        ' Depreciation Begin Date has a position and size but starts hidden, so it shows nothing
        ' until Visible is set to True.
        Me.UltraLabel44.Location = New System.Drawing.Point(366, 213)
        Me.UltraLabel44.Name = "UltraLabel44"
        Me.UltraLabel44.Size = New System.Drawing.Size(138, 20)
        Me.UltraLabel44.TabIndex = 5
        Me.UltraLabel44.Text = "Depreciation Begin Date:"
        Me.UltraLabel44.Visible = False
        Me.UltraLabel41.Location = New System.Drawing.Point(414, 80)
        Me.UltraLabel41.Name = "UltraLabel41"
        Me.UltraLabel41.Size = New System.Drawing.Size(100, 20)
        Me.UltraLabel41.TabIndex = 3
        Me.UltraLabel41.Text = "Salvage Value:"
        ' The purchase labels form one column at x = 20 with 27 px steps: Order at y = 53, Date at
        ' 80, Cost at 107. TabIndex 0 to 2 follows that order, and Salvage Value shares the
        ' Purchase Date row at y = 80.
        Me.UltraLabel40.Location = New System.Drawing.Point(20, 107)
        Me.UltraLabel40.Name = "UltraLabel40"
        Me.UltraLabel40.Size = New System.Drawing.Size(100, 20)
        Me.UltraLabel40.TabIndex = 2
        Me.UltraLabel40.Text = "Purchase Cost:"
        Me.UltraLabel39.Location = New System.Drawing.Point(20, 80)
        Me.UltraLabel39.Name = "UltraLabel39"
        Me.UltraLabel39.Size = New System.Drawing.Size(100, 20)
        Me.UltraLabel39.TabIndex = 1
        Me.UltraLabel39.Text = "Purchase Date:"
        Me.UltraLabel38.Location = New System.Drawing.Point(20, 53)
        Me.UltraLabel38.Name = "UltraLabel38"
        Me.UltraLabel38.Size = New System.Drawing.Size(100, 20)
        Me.UltraLabel38.TabIndex = 0
        Me.UltraLabel38.Text = "Purchase Order:"
        ' The attachment page holds only its grid, which fills it. The location (-10000, -10000)
        ' places the page far off-screen, so it stays out of view until its tab control lays it
        ' out.
        Me.UltraTabPageControl2.Controls.Add(Me.dgAttachment)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(836, 508)
        ' Base look of the attachment grid: window background with an inactive-caption border. The
        ' appearances that follow style the group-by box, prompt text, active cell and row, cards,
        ' headers and rows of the grouped view set further down.
        Appearance19.BackColor = System.Drawing.SystemColors.Window
        Appearance19.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.dgAttachment.DisplayLayout.Appearance = Appearance19
        Me.dgAttachment.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        ' With the caption hidden, the grid's Text 'UltraGrid1' set below is never drawn, so it
        ' can keep that default value.
        Me.dgAttachment.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        ' The group-by box uses a horizontal gradient from ActiveBorder to ControlDark. Its
        ' prompt, set a few steps later, uses a vertical gradient from ControlLightLight to
        ' Control with grey text.
        Appearance20.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance20.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance20.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance20.BorderColor = System.Drawing.SystemColors.Window
        Me.dgAttachment.DisplayLayout.GroupByBox.Appearance = Appearance20
        Appearance21.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgAttachment.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance21
        Me.dgAttachment.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance22.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance22.BackColor2 = System.Drawing.SystemColors.Control
        Appearance22.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance22.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgAttachment.DisplayLayout.GroupByBox.PromptAppearance = Appearance22
        ' Limiting column and row scroll regions to one stops the user from splitting the grid
        ' into separately scrolling panes.
        Me.dgAttachment.DisplayLayout.MaxColScrollRegions = 1
        Me.dgAttachment.DisplayLayout.MaxRowScrollRegions = 1
        Appearance23.BackColor = System.Drawing.SystemColors.Window
        Appearance23.ForeColor = System.Drawing.SystemColors.ControlText
        ' The active cell keeps plain window colours, while the active row takes the system
        ' highlight colours. Combined with row selection on click, the whole active row reads as
        ' one highlighted band rather than a single cell.
        Me.dgAttachment.DisplayLayout.Override.ActiveCellAppearance = Appearance23
        Appearance24.BackColor = System.Drawing.SystemColors.Highlight
        Appearance24.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgAttachment.DisplayLayout.Override.ActiveRowAppearance = Appearance24
        Me.dgAttachment.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.dgAttachment.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance25.BackColor = System.Drawing.SystemColors.Window
        Me.dgAttachment.DisplayLayout.Override.CardAreaAppearance = Appearance25
        Appearance26.BorderColor = System.Drawing.Color.Silver
        Appearance26.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.dgAttachment.DisplayLayout.Override.CellAppearance = Appearance26
        ' Clicking any cell selects its whole row instead of entering edit mode on that cell.
        Me.dgAttachment.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.dgAttachment.DisplayLayout.Override.CellPadding = 0
        Appearance27.BackColor = System.Drawing.SystemColors.Control
        Appearance27.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance27.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance27.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance27.BorderColor = System.Drawing.SystemColors.Window
        Me.dgAttachment.DisplayLayout.Override.GroupByRowAppearance = Appearance27
        ' Header text alignment is given through the string form of the property. The value 'Left'
        ' is read as a horizontal alignment name.
        Appearance28.TextHAlignAsString = "Left"
        Me.dgAttachment.DisplayLayout.Override.HeaderAppearance = Appearance28
        ' A header click sorts by that one column only, replacing any earlier sort rather than
        ' adding a secondary sort key.
        Me.dgAttachment.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.dgAttachment.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance29.BackColor = System.Drawing.SystemColors.Window
        Appearance29.BorderColor = System.Drawing.Color.Silver
        Me.dgAttachment.DisplayLayout.Override.RowAppearance = Appearance29
        ' Row selectors are turned off, so no selector column appears at the left of each row.
        Me.dgAttachment.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance30.BackColor = System.Drawing.SystemColors.ControlLight
        ' This colour is used only for a template add-row, which appears only if the grid's
        ' add-row settings enable one.
        Me.dgAttachment.DisplayLayout.Override.TemplateAddRowAppearance = Appearance30
        ' ScrollToFill stops vertical scrolling once the last row reaches the bottom edge, so no
        ' empty area opens below it. Immediate scrolling redraws rows while the scroll thumb is
        ' still being dragged.
        Me.dgAttachment.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.dgAttachment.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        ' OutlookGroupBy shows the group-by box whose appearances were set above. Dragging a
        ' column header into that box groups the rows by that column's values.
        Me.dgAttachment.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        ' Dock Fill takes over from the Location and Size below at layout time. Those values
        ' already match the page (0, 0, 836 × 508), so the grid starts fitted before docking runs.
        Me.dgAttachment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgAttachment.Location = New System.Drawing.Point(0, 0)
        Me.dgAttachment.Name = "dgAttachment"
        Me.dgAttachment.Size = New System.Drawing.Size(836, 508)
        Me.dgAttachment.TabIndex = 0
        Me.dgAttachment.Text = "UltraGrid1"
        ' The picture page works like the attachment page: one control filling an 836 × 508 page
        ' parked off-screen at (-10000, -10000).
        Me.UltraTabPageControl3.Controls.Add(Me.pbAssetPicture)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(836, 508)
        ' An empty shadow colour means no border shadow is drawn around the picture.
        Me.pbAssetPicture.BorderShadowColor = System.Drawing.Color.Empty
        Me.pbAssetPicture.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbAssetPicture.Location = New System.Drawing.Point(0, 0)
        Me.pbAssetPicture.Name = "pbAssetPicture"
        Me.pbAssetPicture.Size = New System.Drawing.Size(836, 508)
        Me.pbAssetPicture.TabIndex = 0
        ' The maintenance page is split into four boxes. GroupBox2 (3, 3, 306 × 42) sits above
        ' gbSchedule at (3, 48), leaving a 3 px gap since 3 + 42 = 45. GroupBox1 (315, 3, 518 ×
        ' 151) sits above gbHistory at (312, 160), leaving 6 px since 3 + 151 = 154. Both lower
        ' boxes end at y = 505, 3 px inside the 508 page height, and 312 + 524 = 836 reaches the
        ' page's right edge.
        Me.UltraTabPageControl4.Controls.Add(Me.GroupBox2)
        Me.UltraTabPageControl4.Controls.Add(Me.GroupBox1)
        Me.UltraTabPageControl4.Controls.Add(Me.gbSchedule)
        Me.UltraTabPageControl4.Controls.Add(Me.gbHistory)
        Me.UltraTabPageControl4.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        Me.UltraTabPageControl4.Size = New System.Drawing.Size(836, 508)
        ' The box itself is kept out of the tab order, so keyboard focus moves straight to the
        ' Maintain Asset check box inside it.
        Me.GroupBox2.Controls.Add(Me.chkMaintainAsset)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(306, 42)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        Me.chkMaintainAsset.Location = New System.Drawing.Point(6, 16)
        Me.chkMaintainAsset.Name = "chkMaintainAsset"
        Me.chkMaintainAsset.Size = New System.Drawing.Size(102, 20)
        Me.chkMaintainAsset.TabIndex = 1
        Me.chkMaintainAsset.Text = "Maintain Asset"
        ' The warranty inputs are numbered for keyboard order: Instructions (2), Warranty Begins
        ' (3), Warranty Ends (4), Provider (5). This follows reading order from top to bottom and
        ' left to right. The labels carry higher indexes (6, 7, 10, 11) after the inputs.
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
        Me.UltraLabel17.Location = New System.Drawing.Point(6, 19)
        Me.UltraLabel17.Name = "UltraLabel17"
        Me.UltraLabel17.Size = New System.Drawing.Size(79, 23)
        Me.UltraLabel17.TabIndex = 11
        Me.UltraLabel17.Text = "Instructions:"
        ' The multiline instructions box runs from y = 19 to 19 + 63 = 82, leaving 6 px above the
        ' warranty date row at y = 88. Its width spans x = 115 to 115 + 397 = 512, which is 6 px
        ' inside the 518 px box.
        Me.txtInstructions.Location = New System.Drawing.Point(115, 19)
        Me.txtInstructions.Multiline = True
        Me.txtInstructions.Name = "txtInstructions"
        Me.txtInstructions.Size = New System.Drawing.Size(397, 63)
        Me.txtInstructions.TabIndex = 2
        ' The provider box uses the same x and width as Instructions, so both text boxes share
        ' left and right edges at 115 and 512.
        Me.txtProvider.Location = New System.Drawing.Point(115, 115)
        Me.txtProvider.Name = "txtProvider"
        Me.txtProvider.Size = New System.Drawing.Size(397, 21)
        Me.txtProvider.TabIndex = 5
        ' The Warranty Ends label at x = 303 and its combo at 412 mirror the Begins pair at 6 and
        ' 115. Both label-to-combo gaps are 109 px.
        Me.UltraLabel19.Location = New System.Drawing.Point(303, 88)
        Me.UltraLabel19.Name = "UltraLabel19"
        Me.UltraLabel19.Size = New System.Drawing.Size(94, 23)
        Me.UltraLabel19.TabIndex = 7
        Me.UltraLabel19.Text = "Warranty Ends:"
        Me.UltraLabel6.Location = New System.Drawing.Point(6, 117)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(103, 23)
        Me.UltraLabel6.TabIndex = 10
        Me.UltraLabel6.Text = "Warranty Provider:"
        Me.UltraLabel18.Location = New System.Drawing.Point(6, 88)
        Me.UltraLabel18.Name = "UltraLabel18"
        Me.UltraLabel18.Size = New System.Drawing.Size(94, 23)
        Me.UltraLabel18.TabIndex = 6
        Me.UltraLabel18.Text = "Warranty Begins:"
        ' The Ends combo's height is fixed at 21 through both NonAutoSizeHeight and Size, matching
        ' the provider box. Its Value is a fixed date literal rather than today's date, and the
        ' Begins combo below is given the same literal.
        Me.calWarrantyEnds.DateButtons.Add(DateButton7)
        Me.calWarrantyEnds.Location = New System.Drawing.Point(412, 88)
        Me.calWarrantyEnds.Name = "calWarrantyEnds"
        Me.calWarrantyEnds.NonAutoSizeHeight = 21
        Me.calWarrantyEnds.Size = New System.Drawing.Size(100, 21)
        Me.calWarrantyEnds.TabIndex = 4
        Me.calWarrantyEnds.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        Me.calWarrantyBegins.DateButtons.Add(DateButton8)
        Me.calWarrantyBegins.Location = New System.Drawing.Point(115, 88)
        Me.calWarrantyBegins.Name = "calWarrantyBegins"
        Me.calWarrantyBegins.NonAutoSizeHeight = 21
        Me.calWarrantyBegins.Size = New System.Drawing.Size(100, 21)
        Me.calWarrantyBegins.TabIndex = 3
        Me.calWarrantyBegins.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        ' Schedule box contents from top to bottom: the read-only next date at y = 16, the period
        ' tab control spanning y = 62 to 62 + 194 = 256, the assigned-to row at y = 286, and the
        ' status label beneath it.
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
        ' The status label sits under the assigned-to combo with the same x (97) and width (161),
        ' at y = 286 + 22 + 6 = 314. 'UnAssigned' is its text at start-up.
        Me.lblAssignedTo.Location = New System.Drawing.Point(97, 314)
        Me.lblAssignedTo.Name = "lblAssignedTo"
        Me.lblAssignedTo.Size = New System.Drawing.Size(161, 23)
        Me.lblAssignedTo.TabIndex = 20
        Me.lblAssignedTo.Text = "UnAssigned"
        ' The '...' button shares the combo's row at y = 286 and starts 6 px past the combo's
        ' right edge: 97 + 161 = 258, plus 6 gives 264. Its right edge, 264 + 33 = 297, stays
        ' inside the 306 px box.
        Me.btnEmployee.Location = New System.Drawing.Point(264, 286)
        Me.btnEmployee.Name = "btnEmployee"
        Me.btnEmployee.Size = New System.Drawing.Size(33, 22)
        Me.btnEmployee.TabIndex = 19
        Me.btnEmployee.Text = "..."
        ' The assigned-to combo's DisplayLayout gets the same styling recipe as the grids,
        ' including the grouped band view, but with its own Appearance objects.
        Appearance31.BackColor = System.Drawing.SystemColors.Window
        Appearance31.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cbAssignedTo.DisplayLayout.Appearance = Appearance31
        Me.cbAssignedTo.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbAssignedTo.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance32.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance32.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance32.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance32.BorderColor = System.Drawing.SystemColors.Window
        Me.cbAssignedTo.DisplayLayout.GroupByBox.Appearance = Appearance32
        Appearance33.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbAssignedTo.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance33
        Me.cbAssignedTo.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance34.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance34.BackColor2 = System.Drawing.SystemColors.Control
        Appearance34.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance34.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbAssignedTo.DisplayLayout.GroupByBox.PromptAppearance = Appearance34
        Me.cbAssignedTo.DisplayLayout.MaxColScrollRegions = 1
        Me.cbAssignedTo.DisplayLayout.MaxRowScrollRegions = 1
        Appearance35.BackColor = System.Drawing.SystemColors.Window
        Appearance35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbAssignedTo.DisplayLayout.Override.ActiveCellAppearance = Appearance35
        Appearance36.BackColor = System.Drawing.SystemColors.Highlight
        Appearance36.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cbAssignedTo.DisplayLayout.Override.ActiveRowAppearance = Appearance36
        Me.cbAssignedTo.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cbAssignedTo.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance37.BackColor = System.Drawing.SystemColors.Window
        Me.cbAssignedTo.DisplayLayout.Override.CardAreaAppearance = Appearance37
        Appearance38.BorderColor = System.Drawing.Color.Silver
        Appearance38.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cbAssignedTo.DisplayLayout.Override.CellAppearance = Appearance38
        Me.cbAssignedTo.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.cbAssignedTo.DisplayLayout.Override.CellPadding = 0
        Appearance39.BackColor = System.Drawing.SystemColors.Control
        Appearance39.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance39.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance39.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance39.BorderColor = System.Drawing.SystemColors.Window
        Me.cbAssignedTo.DisplayLayout.Override.GroupByRowAppearance = Appearance39
        Appearance40.TextHAlignAsString = "Left"
        Me.cbAssignedTo.DisplayLayout.Override.HeaderAppearance = Appearance40
        Me.cbAssignedTo.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.cbAssignedTo.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance41.BackColor = System.Drawing.SystemColors.Window
        Appearance41.BorderColor = System.Drawing.Color.Silver
        Me.cbAssignedTo.DisplayLayout.Override.RowAppearance = Appearance41
        Me.cbAssignedTo.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance42.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cbAssignedTo.DisplayLayout.Override.TemplateAddRowAppearance = Appearance42
        Me.cbAssignedTo.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cbAssignedTo.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cbAssignedTo.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cbAssignedTo.Location = New System.Drawing.Point(97, 286)
        Me.cbAssignedTo.Name = "cbAssignedTo"
        Me.cbAssignedTo.Size = New System.Drawing.Size(161, 22)
        Me.cbAssignedTo.TabIndex = 18
        Me.UltraLabel37.Location = New System.Drawing.Point(14, 286)
        Me.UltraLabel37.Name = "UltraLabel37"
        Me.UltraLabel37.Size = New System.Drawing.Size(71, 15)
        Me.UltraLabel37.TabIndex = 17
        Me.UltraLabel37.Text = "Assigned To:"
        ' The shared-controls page is added to Controls and also set as SharedControlsPage.
        ' Controls placed on it show on whichever period tab is selected, while each keyed tab
        ' shows only its own page.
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
        ' A lookup through Tabs(key) must use these exact strings. Text is a separate property, so
        ' a caption can change without affecting key lookups.
        UltraTab5.Key = "Date"
        ' The Date tab uses tabSchedule as its page. The other five use UltraTabPageControl9 to 13
        ' in order: Weekly 9, Monthly 10, Annually 11, Mileage 12, Hours 13.
        UltraTab5.TabPage = Me.tabSchedule
        UltraTab5.Text = "Date"
        UltraTab6.Key = "Weekly"
        UltraTab6.TabPage = Me.UltraTabPageControl9
        UltraTab6.Text = "Weekly"
        UltraTab7.Key = "Monthly"
        UltraTab7.TabPage = Me.UltraTabPageControl10
        UltraTab7.Text = "Monthly"
        UltraTab8.Key = "Annually"
        UltraTab8.TabPage = Me.UltraTabPageControl11
        UltraTab8.Text = "Annually"
        UltraTab9.Key = "Mileage"
        UltraTab9.TabPage = Me.UltraTabPageControl12
        UltraTab9.Text = "Mileage"
        UltraTab10.Key = "Hours"
        UltraTab10.TabPage = Me.UltraTabPageControl13
        UltraTab10.Text = "Hours"
        ' AddRange order sets the strip order, so Date is index 0 and Hours is index 5. Inserting
        ' a tab earlier in this array shifts the index of every tab after it.
        Me.tcMaintainancePeriod.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab5, UltraTab6, UltraTab7, UltraTab8, UltraTab9, UltraTab10})
        ' The shared page is 4 px narrower and 26 px shorter than the 294 × 194 tab control. That
        ' difference is the room left for the tab strip and borders.
        Me.UltraTabSharedControlsPage2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage2.Name = "UltraTabSharedControlsPage2"
        Me.UltraTabSharedControlsPage2.Size = New System.Drawing.Size(290, 168)
        ' Read-only and out of the tab order, so the next date is only shown and can be neither
        ' typed nor reached with the Tab key. The design-time text is written in day/month/year
        ' order.
        Me.txtNextDate.Location = New System.Drawing.Point(97, 16)
        Me.txtNextDate.Name = "txtNextDate"
        Me.txtNextDate.ReadOnly = True
        Me.txtNextDate.Size = New System.Drawing.Size(190, 21)
        Me.txtNextDate.TabIndex = 1
        Me.txtNextDate.TabStop = False
        Me.txtNextDate.Text = "22/01/2005"
        Me.UltraLabel20.Location = New System.Drawing.Point(14, 19)
        Me.UltraLabel20.Name = "UltraLabel20"
        Me.UltraLabel20.Size = New System.Drawing.Size(71, 15)
        Me.UltraLabel20.TabIndex = 0
        Me.UltraLabel20.Text = "Next Date:"
        ' The history box holds only the maintenance history grid, which docks to fill it.
        Me.gbHistory.Controls.Add(Me.dgMaintenanceHistory)
        Me.gbHistory.Location = New System.Drawing.Point(312, 160)
        Me.gbHistory.Name = "gbHistory"
        Me.gbHistory.Size = New System.Drawing.Size(524, 345)
        Me.gbHistory.TabIndex = 1
        Me.gbHistory.Text = "History"
        ' Same styling recipe as the attachment grid, except for an added autofit style and no
        ' group-by view setting.
        Appearance43.BackColor = System.Drawing.SystemColors.Window
        Appearance43.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.dgMaintenanceHistory.DisplayLayout.Appearance = Appearance43
        ' ExtendLastColumn widens only the last column to take up spare width, leaving the other
        ' columns at their own widths.
        Me.dgMaintenanceHistory.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn
        Me.dgMaintenanceHistory.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.dgMaintenanceHistory.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance44.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance44.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance44.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance44.BorderColor = System.Drawing.SystemColors.Window
        Me.dgMaintenanceHistory.DisplayLayout.GroupByBox.Appearance = Appearance44
        Appearance45.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgMaintenanceHistory.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance45
        Me.dgMaintenanceHistory.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance46.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance46.BackColor2 = System.Drawing.SystemColors.Control
        Appearance46.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance46.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgMaintenanceHistory.DisplayLayout.GroupByBox.PromptAppearance = Appearance46
        Me.dgMaintenanceHistory.DisplayLayout.MaxColScrollRegions = 1
        Me.dgMaintenanceHistory.DisplayLayout.MaxRowScrollRegions = 1
        Appearance47.BackColor = System.Drawing.SystemColors.Window
        Appearance47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dgMaintenanceHistory.DisplayLayout.Override.ActiveCellAppearance = Appearance47
        Appearance48.BackColor = System.Drawing.SystemColors.Highlight
        Appearance48.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgMaintenanceHistory.DisplayLayout.Override.ActiveRowAppearance = Appearance48
        Me.dgMaintenanceHistory.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.dgMaintenanceHistory.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance49.BackColor = System.Drawing.SystemColors.Window
        Me.dgMaintenanceHistory.DisplayLayout.Override.CardAreaAppearance = Appearance49
        Appearance50.BorderColor = System.Drawing.Color.Silver
        Appearance50.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.dgMaintenanceHistory.DisplayLayout.Override.CellAppearance = Appearance50
        Me.dgMaintenanceHistory.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.dgMaintenanceHistory.DisplayLayout.Override.CellPadding = 0
        Appearance51.BackColor = System.Drawing.SystemColors.Control
        Appearance51.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance51.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance51.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance51.BorderColor = System.Drawing.SystemColors.Window
        Me.dgMaintenanceHistory.DisplayLayout.Override.GroupByRowAppearance = Appearance51
        Appearance52.TextHAlignAsString = "Left"
        Me.dgMaintenanceHistory.DisplayLayout.Override.HeaderAppearance = Appearance52
        Me.dgMaintenanceHistory.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.dgMaintenanceHistory.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance53.BackColor = System.Drawing.SystemColors.Window
        Appearance53.BorderColor = System.Drawing.Color.Silver
        Me.dgMaintenanceHistory.DisplayLayout.Override.RowAppearance = Appearance53
        Me.dgMaintenanceHistory.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance54.BackColor = System.Drawing.SystemColors.ControlLight
        Me.dgMaintenanceHistory.DisplayLayout.Override.TemplateAddRowAppearance = Appearance54
        Me.dgMaintenanceHistory.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.dgMaintenanceHistory.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        ' Location (3, 16) and Size 518 × 326 are the group box's inner area: 524 − 3 − 3 = 518
        ' wide and 345 − 16 − 3 = 326 tall. Dock Fill keeps the grid on that area when the box
        ' resizes.
        Me.dgMaintenanceHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgMaintenanceHistory.Location = New System.Drawing.Point(3, 16)
        Me.dgMaintenanceHistory.Name = "dgMaintenanceHistory"
        Me.dgMaintenanceHistory.Size = New System.Drawing.Size(518, 326)
        Me.dgMaintenanceHistory.TabIndex = 0
        Me.dgMaintenanceHistory.Text = "UltraGrid1"
        ' The transaction page repeats the single-grid pattern: an off-screen 836 × 508 page with
        ' a grid filling it.
        Me.UltraTabPageControl5.Controls.Add(Me.dgTransactionHistory)
        Me.UltraTabPageControl5.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl5.Name = "UltraTabPageControl5"
        Me.UltraTabPageControl5.Size = New System.Drawing.Size(836, 508)
        Appearance55.BackColor = System.Drawing.SystemColors.Window
        Appearance55.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.dgTransactionHistory.DisplayLayout.Appearance = Appearance55
        ' ResizeAllColumns scales every column so that together they match the grid width. The
        ' maintenance history grid instead stretches only its last column.
        Me.dgTransactionHistory.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.dgTransactionHistory.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.dgTransactionHistory.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance56.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance56.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance56.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance56.BorderColor = System.Drawing.SystemColors.Window
        Me.dgTransactionHistory.DisplayLayout.GroupByBox.Appearance = Appearance56
        Appearance57.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgTransactionHistory.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance57
        Me.dgTransactionHistory.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance58.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance58.BackColor2 = System.Drawing.SystemColors.Control
        Appearance58.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance58.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgTransactionHistory.DisplayLayout.GroupByBox.PromptAppearance = Appearance58
        Me.dgTransactionHistory.DisplayLayout.MaxColScrollRegions = 1
        Me.dgTransactionHistory.DisplayLayout.MaxRowScrollRegions = 1
        Appearance59.BackColor = System.Drawing.SystemColors.Window
        Appearance59.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dgTransactionHistory.DisplayLayout.Override.ActiveCellAppearance = Appearance59
        Appearance60.BackColor = System.Drawing.SystemColors.Highlight
        Appearance60.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgTransactionHistory.DisplayLayout.Override.ActiveRowAppearance = Appearance60
        Me.dgTransactionHistory.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.dgTransactionHistory.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance61.BackColor = System.Drawing.SystemColors.Window
        Me.dgTransactionHistory.DisplayLayout.Override.CardAreaAppearance = Appearance61
        Appearance62.BorderColor = System.Drawing.Color.Silver
        Appearance62.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.dgTransactionHistory.DisplayLayout.Override.CellAppearance = Appearance62
        Me.dgTransactionHistory.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.dgTransactionHistory.DisplayLayout.Override.CellPadding = 0
        Appearance63.BackColor = System.Drawing.SystemColors.Control
        Appearance63.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance63.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance63.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance63.BorderColor = System.Drawing.SystemColors.Window
        Me.dgTransactionHistory.DisplayLayout.Override.GroupByRowAppearance = Appearance63
        Appearance64.TextHAlignAsString = "Left"
        Me.dgTransactionHistory.DisplayLayout.Override.HeaderAppearance = Appearance64
        Me.dgTransactionHistory.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.dgTransactionHistory.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance65.BackColor = System.Drawing.SystemColors.Window
        Appearance65.BorderColor = System.Drawing.Color.Silver
        Me.dgTransactionHistory.DisplayLayout.Override.RowAppearance = Appearance65
        Me.dgTransactionHistory.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance66.BackColor = System.Drawing.SystemColors.ControlLight
        Me.dgTransactionHistory.DisplayLayout.Override.TemplateAddRowAppearance = Appearance66
        Me.dgTransactionHistory.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.dgTransactionHistory.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.dgTransactionHistory.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.dgTransactionHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgTransactionHistory.Location = New System.Drawing.Point(0, 0)
        Me.dgTransactionHistory.Name = "dgTransactionHistory"
        Me.dgTransactionHistory.Size = New System.Drawing.Size(836, 508)
        Me.dgTransactionHistory.TabIndex = 0
        Me.dgTransactionHistory.Text = "UltraGrid1"
        ' The user-defined page stacks three group boxes. UltraGroupBox9 takes the lower part,
        ' from y = 265 to 265 + 240 = 505, leaving the same 3 px bottom margin as the maintenance
        ' page.
        Me.UltraTabPageControl7.Controls.Add(Me.UltraGroupBox9)
        Me.UltraTabPageControl7.Controls.Add(Me.UltraGroupBox8)
        Me.UltraTabPageControl7.Controls.Add(Me.UltraGroupBox7)
        Me.UltraTabPageControl7.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl7.Name = "UltraTabPageControl7"
        Me.UltraTabPageControl7.Size = New System.Drawing.Size(836, 508)
        ' The order of Add calls fixes z-order among the box's children, with the first added
        ' drawn on top. Keyboard order comes from TabIndex instead.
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
        ' The five date combos form two columns. Numbers 11, 12 and 13 sit at x = 143 with y = 28,
        ' 55, 82 (27 px steps), and 14 and 15 sit at x = 541 with y = 28, 59. TabIndex 1 to 5
        ' follows the control numbers, so tabbing fills the left column before the right. Each
        ' combo gets one DateButton and the same fixed date literal as the warranty combos.
        Me.calUserDefined13.DateButtons.Add(DateButton9)
        Me.calUserDefined13.Location = New System.Drawing.Point(143, 82)
        Me.calUserDefined13.Name = "calUserDefined13"
        Me.calUserDefined13.NonAutoSizeHeight = 21
        Me.calUserDefined13.Size = New System.Drawing.Size(172, 21)
        Me.calUserDefined13.TabIndex = 3
        Me.calUserDefined13.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        Me.calUserDefined15.DateButtons.Add(DateButton10)
        Me.calUserDefined15.Location = New System.Drawing.Point(541, 59)
        Me.calUserDefined15.Name = "calUserDefined15"
        Me.calUserDefined15.NonAutoSizeHeight = 21
        Me.calUserDefined15.Size = New System.Drawing.Size(172, 21)
        Me.calUserDefined15.TabIndex = 5
        Me.calUserDefined15.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        Me.calUserDefined14.DateButtons.Add(DateButton11)
        Me.calUserDefined14.Location = New System.Drawing.Point(541, 28)
        Me.calUserDefined14.Name = "calUserDefined14"
        Me.calUserDefined14.NonAutoSizeHeight = 21
        Me.calUserDefined14.Size = New System.Drawing.Size(172, 21)
        Me.calUserDefined14.TabIndex = 4
        Me.calUserDefined14.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        Me.calUserDefined12.DateButtons.Add(DateButton12)
        Me.calUserDefined12.Location = New System.Drawing.Point(143, 55)
        Me.calUserDefined12.Name = "calUserDefined12"
        Me.calUserDefined12.NonAutoSizeHeight = 21
        Me.calUserDefined12.Size = New System.Drawing.Size(172, 21)
        Me.calUserDefined12.TabIndex = 2
        Me.calUserDefined12.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        Me.calUserDefined11.DateButtons.Add(DateButton13)
        Me.calUserDefined11.Location = New System.Drawing.Point(143, 28)
        Me.calUserDefined11.Name = "calUserDefined11"
        Me.calUserDefined11.NonAutoSizeHeight = 21
        Me.calUserDefined11.Size = New System.Drawing.Size(172, 21)
        Me.calUserDefined11.TabIndex = 1
        Me.calUserDefined11.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        ' Each label's text uses the last digit of its control name: lblUserDefined14 shows 'User
        ' Defined 4 :' and lblUserDefined11 shows 'User Defined 1 :'. Labels sit at x = 16 beside
        ' the left combos at 143, and at x = 414 beside the right combos at 541.
        Me.lblUserDefined14.Location = New System.Drawing.Point(414, 28)
        Me.lblUserDefined14.Name = "lblUserDefined14"
        Me.lblUserDefined14.Size = New System.Drawing.Size(110, 23)
        Me.lblUserDefined14.TabIndex = 35
        Me.lblUserDefined14.Text = "User Defined 4 :"
        Me.lblUserDefined15.Location = New System.Drawing.Point(414, 57)
        Me.lblUserDefined15.Name = "lblUserDefined15"
        Me.lblUserDefined15.Size = New System.Drawing.Size(95, 23)
        Me.lblUserDefined15.TabIndex = 34
        Me.lblUserDefined15.Text = "User Defined 5 :"
        Me.lblUserDefined11.Location = New System.Drawing.Point(16, 31)
        Me.lblUserDefined11.Name = "lblUserDefined11"
        Me.lblUserDefined11.Size = New System.Drawing.Size(121, 23)
        Me.lblUserDefined11.TabIndex = 33
        Me.lblUserDefined11.Text = "User Defined 1 :"
        Me.lblUserDefined12.Location = New System.Drawing.Point(16, 55)
        Me.lblUserDefined12.Name = "lblUserDefined12"
        Me.lblUserDefined12.Size = New System.Drawing.Size(121, 23)
        Me.lblUserDefined12.TabIndex = 32
        Me.lblUserDefined12.Text = "User Defined 2 :"
        Me.lblUserDefined13.Location = New System.Drawing.Point(16, 80)
        Me.lblUserDefined13.Name = "lblUserDefined13"
        Me.lblUserDefined13.Size = New System.Drawing.Size(110, 23)
        Me.lblUserDefined13.TabIndex = 31
        Me.lblUserDefined13.Text = "User Defined 3 :"
        ' The text user-defined fields and their labels are added as children of UltraGroupBox8,
        ' so they move, hide and enable together with that box.
        Me.UltraGroupBox8.Controls.Add(Me.txtUserDefined9)
        Me.UltraGroupBox8.Controls.Add(Me.lblUserDefined9)
        Me.UltraGroupBox8.Controls.Add(Me.lblUserDefined6)
        Me.UltraGroupBox8.Controls.Add(Me.txtUserDefined8)
        Me.UltraGroupBox8.Controls.Add(Me.lblUserDefined7)
    End Sub
#End Region
End Class
