Partial Class frmAuto_Job_Emp_Item
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 0")
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 1")
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 2", -1, Nothing, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, False)
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 3")
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 4")
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 5")
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 6")
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 7")
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 8")
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("Band 0", -1)
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 0")
        Dim UltraGridColumn11 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 1")
        Dim UltraGridColumn12 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 2", -1, Nothing, 0, Infragistics.Win.UltraWinGrid.SortIndicator.Ascending, False)
        Dim UltraGridColumn13 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 3")
        Dim UltraGridColumn14 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 4")
        Dim UltraGridColumn15 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 5")
        Dim UltraGridColumn16 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 6")
        Dim UltraGridColumn17 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 7")
        Dim UltraGridColumn18 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("Column 8")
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
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim DateButton1 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAuto_Job_Emp_Item))
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.Assets = New System.Windows.Forms.TabPage
        Me.dgAssets = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.Consumables = New System.Windows.Forms.TabPage
        Me.dgConsumables = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.gbFilter = New Infragistics.Win.Misc.UltraGroupBox
        Me.btnSearch = New Infragistics.Win.Misc.UltraButton
        Me.btnLogOff = New Infragistics.Win.Misc.UltraButton
        Me.btnViewAssetCheckedOut = New Infragistics.Win.Misc.UltraButton
        Me.lblStatus = New System.Windows.Forms.Label
        Me.btnEnter = New Infragistics.Win.Misc.UltraButton
        Me.btnKeyboard = New Infragistics.Win.Misc.UltraButton
        Me.txtAsset = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.gbContact = New Infragistics.Win.Misc.UltraGroupBox
        Me.btnAssignedTo = New Infragistics.Win.Misc.UltraButton
        Me.cbCheckedOutTo = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel
        Me.calDateDue = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel
        Me.osCheckedOutTo = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.txtNotes = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnAudit = New Infragistics.Win.Misc.UltraButton
        Me.btnCheckOut = New Infragistics.Win.Misc.UltraButton
        Me.btncheckIn = New Infragistics.Win.Misc.UltraButton
        Me.lblOption = New System.Windows.Forms.Label
        Me.btnChangeSite = New Infragistics.Win.Misc.UltraButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnClose = New Infragistics.Win.Misc.UltraButton
        Me.btnEnableKeyboard = New Infragistics.Win.Misc.UltraButton
        Me.lblSite = New Infragistics.Win.Misc.UltraLabel
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.lblIPAddress = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblComputerName = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblSQLServer = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblDBName = New System.Windows.Forms.ToolStripStatusLabel
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.lblJobDescription = New Infragistics.Win.Misc.UltraLabel
        Me.btnJobs = New Infragistics.Win.Misc.UltraButton
        Me.cmbJobs = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.Assets.SuspendLayout()
        CType(Me.dgAssets, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Consumables.SuspendLayout()
        CType(Me.dgConsumables, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbFilter.SuspendLayout()
        CType(Me.txtAsset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbContact, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbContact.SuspendLayout()
        CType(Me.cbCheckedOutTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.calDateDue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.osCheckedOutTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.cmbJobs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraGroupBox2
        '
        Me.UltraGroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.UltraGroupBox2.Controls.Add(Me.TabControl1)
        Me.UltraGroupBox2.Location = New System.Drawing.Point(12, 409)
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.Size = New System.Drawing.Size(1217, 258)
        Me.UltraGroupBox2.TabIndex = 40
        Me.UltraGroupBox2.Text = "Asset List"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.Assets)
        Me.TabControl1.Controls.Add(Me.Consumables)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 16)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1211, 239)
        Me.TabControl1.TabIndex = 2
        '
        'Assets
        '
        Me.Assets.Controls.Add(Me.dgAssets)
        Me.Assets.Location = New System.Drawing.Point(4, 22)
        Me.Assets.Name = "Assets"
        Me.Assets.Padding = New System.Windows.Forms.Padding(3)
        Me.Assets.Size = New System.Drawing.Size(1203, 213)
        Me.Assets.TabIndex = 0
        Me.Assets.Text = "Assets"
        Me.Assets.UseVisualStyleBackColor = True
        '
        'dgAssets
        '
        Appearance7.BackColor = System.Drawing.SystemColors.Window
        Appearance7.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.dgAssets.DisplayLayout.Appearance = Appearance7
        Me.dgAssets.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn1.Width = 14
        UltraGridColumn2.Header.VisiblePosition = 1
        UltraGridColumn2.Width = 54
        UltraGridColumn3.Header.VisiblePosition = 2
        UltraGridColumn3.Width = 354
        UltraGridColumn4.Header.VisiblePosition = 3
        UltraGridColumn4.Width = 56
        UltraGridColumn5.Header.VisiblePosition = 4
        UltraGridColumn5.Width = 146
        UltraGridColumn6.Header.VisiblePosition = 5
        UltraGridColumn6.Width = 133
        UltraGridColumn7.Header.VisiblePosition = 6
        UltraGridColumn7.Width = 142
        UltraGridColumn8.Header.VisiblePosition = 7
        UltraGridColumn8.Width = 157
        UltraGridColumn9.Header.VisiblePosition = 8
        UltraGridColumn9.Width = 120
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn3, UltraGridColumn4, UltraGridColumn5, UltraGridColumn6, UltraGridColumn7, UltraGridColumn8, UltraGridColumn9})
        Me.dgAssets.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.dgAssets.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.dgAssets.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance8.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance8.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance8.BorderColor = System.Drawing.SystemColors.Window
        Me.dgAssets.DisplayLayout.GroupByBox.Appearance = Appearance8
        Appearance9.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgAssets.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance9
        Me.dgAssets.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance10.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance10.BackColor2 = System.Drawing.SystemColors.Control
        Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance10.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgAssets.DisplayLayout.GroupByBox.PromptAppearance = Appearance10
        Me.dgAssets.DisplayLayout.MaxColScrollRegions = 1
        Me.dgAssets.DisplayLayout.MaxRowScrollRegions = 1
        Appearance11.BackColor = System.Drawing.SystemColors.Window
        Appearance11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dgAssets.DisplayLayout.Override.ActiveCellAppearance = Appearance11
        Appearance12.BackColor = System.Drawing.SystemColors.Highlight
        Appearance12.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgAssets.DisplayLayout.Override.ActiveRowAppearance = Appearance12
        Me.dgAssets.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.dgAssets.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.dgAssets.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Me.dgAssets.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.dgAssets.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance13.BackColor = System.Drawing.SystemColors.Window
        Me.dgAssets.DisplayLayout.Override.CardAreaAppearance = Appearance13
        Appearance14.BorderColor = System.Drawing.Color.Silver
        Appearance14.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.dgAssets.DisplayLayout.Override.CellAppearance = Appearance14
        Me.dgAssets.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.dgAssets.DisplayLayout.Override.CellPadding = 0
        Appearance15.BackColor = System.Drawing.SystemColors.Control
        Appearance15.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance15.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance15.BorderColor = System.Drawing.SystemColors.Window
        Me.dgAssets.DisplayLayout.Override.GroupByRowAppearance = Appearance15
        Appearance16.ForeColor = System.Drawing.Color.Red
        Appearance16.TextHAlignAsString = "Left"
        Me.dgAssets.DisplayLayout.Override.HeaderAppearance = Appearance16
        Me.dgAssets.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.dgAssets.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance17.BackColor = System.Drawing.SystemColors.Window
        Appearance17.BorderColor = System.Drawing.Color.Silver
        Me.dgAssets.DisplayLayout.Override.RowAppearance = Appearance17
        Me.dgAssets.DisplayLayout.Override.RowSelectorHeaderStyle = Infragistics.Win.UltraWinGrid.RowSelectorHeaderStyle.SeparateElement
        Me.dgAssets.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Appearance18.BackColor = System.Drawing.SystemColors.ControlLight
        Me.dgAssets.DisplayLayout.Override.TemplateAddRowAppearance = Appearance18
        Me.dgAssets.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.dgAssets.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.dgAssets.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgAssets.Location = New System.Drawing.Point(3, 3)
        Me.dgAssets.Name = "dgAssets"
        Me.dgAssets.Size = New System.Drawing.Size(1197, 207)
        Me.dgAssets.TabIndex = 1
        '
        'Consumables
        '
        Me.Consumables.Controls.Add(Me.dgConsumables)
        Me.Consumables.Location = New System.Drawing.Point(4, 22)
        Me.Consumables.Name = "Consumables"
        Me.Consumables.Padding = New System.Windows.Forms.Padding(3)
        Me.Consumables.Size = New System.Drawing.Size(1203, 213)
        Me.Consumables.TabIndex = 1
        Me.Consumables.Text = "Consumables"
        Me.Consumables.UseVisualStyleBackColor = True
        '
        'dgConsumables
        '
        Appearance20.BackColor = System.Drawing.SystemColors.Window
        Appearance20.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.dgConsumables.DisplayLayout.Appearance = Appearance20
        Me.dgConsumables.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridColumn10.Header.VisiblePosition = 0
        UltraGridColumn10.Width = 22
        UltraGridColumn11.Header.VisiblePosition = 1
        UltraGridColumn11.Width = 92
        UltraGridColumn12.Header.VisiblePosition = 2
        UltraGridColumn12.Width = 299
        UltraGridColumn13.Header.VisiblePosition = 3
        UltraGridColumn13.Width = 56
        UltraGridColumn14.Header.VisiblePosition = 4
        UltraGridColumn14.Width = 144
        UltraGridColumn15.Header.VisiblePosition = 5
        UltraGridColumn15.Width = 132
        UltraGridColumn16.Header.VisiblePosition = 6
        UltraGridColumn16.Width = 140
        UltraGridColumn17.Header.VisiblePosition = 7
        UltraGridColumn17.Width = 155
        UltraGridColumn18.Header.VisiblePosition = 8
        UltraGridColumn18.Width = 119
        UltraGridBand2.Columns.AddRange(New Object() {UltraGridColumn10, UltraGridColumn11, UltraGridColumn12, UltraGridColumn13, UltraGridColumn14, UltraGridColumn15, UltraGridColumn16, UltraGridColumn17, UltraGridColumn18})
        Me.dgConsumables.DisplayLayout.BandsSerializer.Add(UltraGridBand2)
        Me.dgConsumables.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.dgConsumables.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance21.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance21.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance21.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance21.BorderColor = System.Drawing.SystemColors.Window
        Me.dgConsumables.DisplayLayout.GroupByBox.Appearance = Appearance21
        Appearance22.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgConsumables.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance22
        Me.dgConsumables.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance23.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance23.BackColor2 = System.Drawing.SystemColors.Control
        Appearance23.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance23.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgConsumables.DisplayLayout.GroupByBox.PromptAppearance = Appearance23
        Me.dgConsumables.DisplayLayout.MaxColScrollRegions = 1
        Me.dgConsumables.DisplayLayout.MaxRowScrollRegions = 1
        Appearance24.BackColor = System.Drawing.SystemColors.Window
        Appearance24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dgConsumables.DisplayLayout.Override.ActiveCellAppearance = Appearance24
        Appearance25.BackColor = System.Drawing.SystemColors.Highlight
        Appearance25.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgConsumables.DisplayLayout.Override.ActiveRowAppearance = Appearance25
        Me.dgConsumables.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Me.dgConsumables.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.dgConsumables.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Me.dgConsumables.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.dgConsumables.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance26.BackColor = System.Drawing.SystemColors.Window
        Me.dgConsumables.DisplayLayout.Override.CardAreaAppearance = Appearance26
        Appearance27.BorderColor = System.Drawing.Color.Silver
        Appearance27.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.dgConsumables.DisplayLayout.Override.CellAppearance = Appearance27
        Me.dgConsumables.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.dgConsumables.DisplayLayout.Override.CellPadding = 0
        Appearance28.BackColor = System.Drawing.SystemColors.Control
        Appearance28.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance28.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance28.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance28.BorderColor = System.Drawing.SystemColors.Window
        Me.dgConsumables.DisplayLayout.Override.GroupByRowAppearance = Appearance28
        Appearance29.ForeColor = System.Drawing.Color.Red
        Appearance29.TextHAlignAsString = "Left"
        Me.dgConsumables.DisplayLayout.Override.HeaderAppearance = Appearance29
        Me.dgConsumables.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.dgConsumables.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance30.BackColor = System.Drawing.SystemColors.Window
        Appearance30.BorderColor = System.Drawing.Color.Silver
        Me.dgConsumables.DisplayLayout.Override.RowAppearance = Appearance30
        Me.dgConsumables.DisplayLayout.Override.RowSelectorHeaderStyle = Infragistics.Win.UltraWinGrid.RowSelectorHeaderStyle.SeparateElement
        Me.dgConsumables.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Appearance31.BackColor = System.Drawing.SystemColors.ControlLight
        Me.dgConsumables.DisplayLayout.Override.TemplateAddRowAppearance = Appearance31
        Me.dgConsumables.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.dgConsumables.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.dgConsumables.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgConsumables.Location = New System.Drawing.Point(3, 3)
        Me.dgConsumables.Name = "dgConsumables"
        Me.dgConsumables.Size = New System.Drawing.Size(1197, 207)
        Me.dgConsumables.TabIndex = 2
        '
        'gbFilter
        '
        Me.gbFilter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbFilter.Controls.Add(Me.btnSearch)
        Me.gbFilter.Controls.Add(Me.btnLogOff)
        Me.gbFilter.Controls.Add(Me.btnViewAssetCheckedOut)
        Me.gbFilter.Controls.Add(Me.lblStatus)
        Me.gbFilter.Controls.Add(Me.btnEnter)
        Me.gbFilter.Controls.Add(Me.btnKeyboard)
        Me.gbFilter.Controls.Add(Me.txtAsset)
        Me.gbFilter.Controls.Add(Me.UltraLabel3)
        Me.gbFilter.Location = New System.Drawing.Point(12, 306)
        Me.gbFilter.Name = "gbFilter"
        Me.gbFilter.Size = New System.Drawing.Size(1217, 97)
        Me.gbFilter.TabIndex = 36
        Me.gbFilter.Text = "Filter"
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.Location = New System.Drawing.Point(901, 25)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(150, 57)
        Me.btnSearch.TabIndex = 42
        Me.btnSearch.Text = "Report"
        '
        'btnLogOff
        '
        Me.btnLogOff.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLogOff.Location = New System.Drawing.Point(1057, 25)
        Me.btnLogOff.Name = "btnLogOff"
        Me.btnLogOff.Size = New System.Drawing.Size(150, 57)
        Me.btnLogOff.TabIndex = 41
        Me.btnLogOff.Text = "Log Off"
        '
        'btnViewAssetCheckedOut
        '
        Me.btnViewAssetCheckedOut.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnViewAssetCheckedOut.Location = New System.Drawing.Point(562, 22)
        Me.btnViewAssetCheckedOut.Name = "btnViewAssetCheckedOut"
        Me.btnViewAssetCheckedOut.Size = New System.Drawing.Size(70, 31)
        Me.btnViewAssetCheckedOut.TabIndex = 40
        Me.btnViewAssetCheckedOut.Text = "View Asset Checked Out"
        Me.btnViewAssetCheckedOut.Visible = False
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.Black
        Me.lblStatus.Location = New System.Drawing.Point(34, 62)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(0, 25)
        Me.lblStatus.TabIndex = 39
        '
        'btnEnter
        '
        Me.btnEnter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEnter.Location = New System.Drawing.Point(745, 25)
        Me.btnEnter.Name = "btnEnter"
        Me.btnEnter.Size = New System.Drawing.Size(150, 57)
        Me.btnEnter.TabIndex = 12
        Me.btnEnter.Text = "Enter"
        '
        'btnKeyboard
        '
        Me.btnKeyboard.Location = New System.Drawing.Point(493, 22)
        Me.btnKeyboard.Name = "btnKeyboard"
        Me.btnKeyboard.Size = New System.Drawing.Size(63, 31)
        Me.btnKeyboard.TabIndex = 11
        Me.btnKeyboard.Text = "..."
        Me.btnKeyboard.Visible = False
        '
        'txtAsset
        '
        Me.txtAsset.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAsset.Location = New System.Drawing.Point(161, 22)
        Me.txtAsset.Name = "txtAsset"
        Me.txtAsset.Size = New System.Drawing.Size(326, 31)
        Me.txtAsset.TabIndex = 10
        '
        'UltraLabel3
        '
        Me.UltraLabel3.AutoSize = True
        Me.UltraLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel3.Location = New System.Drawing.Point(89, 25)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(66, 24)
        Me.UltraLabel3.TabIndex = 18
        Me.UltraLabel3.Text = "Asset :"
        '
        'gbContact
        '
        Me.gbContact.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gbContact.Controls.Add(Me.btnAssignedTo)
        Me.gbContact.Controls.Add(Me.cbCheckedOutTo)
        Me.gbContact.Controls.Add(Me.UltraLabel6)
        Me.gbContact.Controls.Add(Me.calDateDue)
        Me.gbContact.Controls.Add(Me.UltraLabel5)
        Me.gbContact.Location = New System.Drawing.Point(12, 237)
        Me.gbContact.Name = "gbContact"
        Me.gbContact.Size = New System.Drawing.Size(1217, 63)
        Me.gbContact.TabIndex = 37
        Me.gbContact.Text = "Contact Information"
        '
        'btnAssignedTo
        '
        Me.btnAssignedTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAssignedTo.Location = New System.Drawing.Point(832, 20)
        Me.btnAssignedTo.Name = "btnAssignedTo"
        Me.btnAssignedTo.Size = New System.Drawing.Size(63, 31)
        Me.btnAssignedTo.TabIndex = 3
        Me.btnAssignedTo.Text = "..."
        '
        'cbCheckedOutTo
        '
        Me.cbCheckedOutTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Appearance32.BackColor = System.Drawing.SystemColors.Window
        Appearance32.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cbCheckedOutTo.DisplayLayout.Appearance = Appearance32
        Me.cbCheckedOutTo.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbCheckedOutTo.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance33.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance33.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance33.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance33.BorderColor = System.Drawing.SystemColors.Window
        Me.cbCheckedOutTo.DisplayLayout.GroupByBox.Appearance = Appearance33
        Appearance34.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbCheckedOutTo.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance34
        Me.cbCheckedOutTo.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance35.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance35.BackColor2 = System.Drawing.SystemColors.Control
        Appearance35.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance35.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbCheckedOutTo.DisplayLayout.GroupByBox.PromptAppearance = Appearance35
        Me.cbCheckedOutTo.DisplayLayout.MaxColScrollRegions = 1
        Me.cbCheckedOutTo.DisplayLayout.MaxRowScrollRegions = 1
        Appearance36.BackColor = System.Drawing.SystemColors.Window
        Appearance36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbCheckedOutTo.DisplayLayout.Override.ActiveCellAppearance = Appearance36
        Appearance37.BackColor = System.Drawing.SystemColors.Highlight
        Appearance37.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cbCheckedOutTo.DisplayLayout.Override.ActiveRowAppearance = Appearance37
        Me.cbCheckedOutTo.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cbCheckedOutTo.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance38.BackColor = System.Drawing.SystemColors.Window
        Me.cbCheckedOutTo.DisplayLayout.Override.CardAreaAppearance = Appearance38
        Appearance39.BorderColor = System.Drawing.Color.Silver
        Appearance39.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cbCheckedOutTo.DisplayLayout.Override.CellAppearance = Appearance39
        Me.cbCheckedOutTo.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cbCheckedOutTo.DisplayLayout.Override.CellPadding = 0
        Appearance40.BackColor = System.Drawing.SystemColors.Control
        Appearance40.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance40.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance40.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance40.BorderColor = System.Drawing.SystemColors.Window
        Me.cbCheckedOutTo.DisplayLayout.Override.GroupByRowAppearance = Appearance40
        Appearance41.TextHAlignAsString = "Left"
        Me.cbCheckedOutTo.DisplayLayout.Override.HeaderAppearance = Appearance41
        Me.cbCheckedOutTo.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cbCheckedOutTo.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance42.BackColor = System.Drawing.SystemColors.Window
        Appearance42.BorderColor = System.Drawing.Color.Silver
        Me.cbCheckedOutTo.DisplayLayout.Override.RowAppearance = Appearance42
        Me.cbCheckedOutTo.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance43.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cbCheckedOutTo.DisplayLayout.Override.TemplateAddRowAppearance = Appearance43
        Me.cbCheckedOutTo.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cbCheckedOutTo.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cbCheckedOutTo.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cbCheckedOutTo.Enabled = False
        Me.cbCheckedOutTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCheckedOutTo.Location = New System.Drawing.Point(161, 19)
        Me.cbCheckedOutTo.Name = "cbCheckedOutTo"
        Me.cbCheckedOutTo.Size = New System.Drawing.Size(665, 32)
        Me.cbCheckedOutTo.TabIndex = 2
        '
        'UltraLabel6
        '
        Appearance44.TextHAlignAsString = "Right"
        Appearance44.TextVAlignAsString = "Middle"
        Me.UltraLabel6.Appearance = Appearance44
        Me.UltraLabel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!)
        Me.UltraLabel6.Location = New System.Drawing.Point(35, 24)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(120, 23)
        Me.UltraLabel6.TabIndex = 19
        Me.UltraLabel6.Text = "Employee :"
        '
        'calDateDue
        '
        Me.calDateDue.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance45.FontData.SizeInPoints = 14.0!
        Me.calDateDue.Appearance = Appearance45
        Me.calDateDue.DateButtons.Add(DateButton1)
        Me.calDateDue.Location = New System.Drawing.Point(1025, 21)
        Me.calDateDue.Name = "calDateDue"
        Me.calDateDue.NonAutoSizeHeight = 21
        Me.calDateDue.Size = New System.Drawing.Size(182, 28)
        Me.calDateDue.TabIndex = 4
        Me.calDateDue.Value = New Date(2009, 2, 3, 0, 0, 0, 0)
        '
        'UltraLabel5
        '
        Me.UltraLabel5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance46.TextHAlignAsString = "Right"
        Appearance46.TextVAlignAsString = "Middle"
        Me.UltraLabel5.Appearance = Appearance46
        Me.UltraLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!)
        Me.UltraLabel5.Location = New System.Drawing.Point(887, 25)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(132, 21)
        Me.UltraLabel5.TabIndex = 18
        Me.UltraLabel5.Text = "Date Due:"
        '
        'osCheckedOutTo
        '
        Appearance47.FontData.SizeInPoints = 14.0!
        Me.osCheckedOutTo.Appearance = Appearance47
        Me.osCheckedOutTo.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Appearance48.FontData.SizeInPoints = 12.0!
        Me.osCheckedOutTo.ItemAppearance = Appearance48
        ValueListItem1.DataValue = "Employee"
        ValueListItem1.DisplayText = "Employee"
        ValueListItem2.DataValue = "Customer"
        ValueListItem2.DisplayText = "Customer"
        Me.osCheckedOutTo.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2})
        Me.osCheckedOutTo.Location = New System.Drawing.Point(912, 17)
        Me.osCheckedOutTo.Name = "osCheckedOutTo"
        Me.osCheckedOutTo.Size = New System.Drawing.Size(123, 47)
        Me.osCheckedOutTo.TabIndex = 1
        Me.osCheckedOutTo.Visible = False
        '
        'txtNotes
        '
        Me.txtNotes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtNotes.Location = New System.Drawing.Point(792, 45)
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Size = New System.Drawing.Size(102, 34)
        Me.txtNotes.TabIndex = 5
        Me.txtNotes.Text = "Note"
        Me.txtNotes.Visible = False
        '
        'UltraLabel7
        '
        Me.UltraLabel7.Location = New System.Drawing.Point(792, 19)
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.Size = New System.Drawing.Size(54, 23)
        Me.UltraLabel7.TabIndex = 4
        Me.UltraLabel7.Text = "Notes:"
        Me.UltraLabel7.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.btnAudit)
        Me.GroupBox1.Controls.Add(Me.osCheckedOutTo)
        Me.GroupBox1.Controls.Add(Me.btnCheckOut)
        Me.GroupBox1.Controls.Add(Me.btncheckIn)
        Me.GroupBox1.Controls.Add(Me.txtNotes)
        Me.GroupBox1.Controls.Add(Me.UltraLabel7)
        Me.GroupBox1.Controls.Add(Me.lblOption)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 77)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1217, 82)
        Me.GroupBox1.TabIndex = 41
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Option"
        '
        'btnAudit
        '
        Me.btnAudit.Location = New System.Drawing.Point(1044, 17)
        Me.btnAudit.Name = "btnAudit"
        Me.btnAudit.Size = New System.Drawing.Size(163, 57)
        Me.btnAudit.TabIndex = 43
        Me.btnAudit.Text = "Audit"
        Me.btnAudit.Visible = False
        '
        'btnCheckOut
        '
        Me.btnCheckOut.Location = New System.Drawing.Point(196, 17)
        Me.btnCheckOut.Name = "btnCheckOut"
        Me.btnCheckOut.Size = New System.Drawing.Size(163, 57)
        Me.btnCheckOut.TabIndex = 41
        Me.btnCheckOut.Text = "Check Out (F2)"
        '
        'btncheckIn
        '
        Me.btncheckIn.Location = New System.Drawing.Point(27, 17)
        Me.btncheckIn.Name = "btncheckIn"
        Me.btncheckIn.Size = New System.Drawing.Size(163, 57)
        Me.btncheckIn.TabIndex = 40
        Me.btncheckIn.Text = "Check In (F1)"
        '
        'lblOption
        '
        Me.lblOption.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblOption.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOption.ForeColor = System.Drawing.Color.Black
        Me.lblOption.Location = New System.Drawing.Point(385, 24)
        Me.lblOption.Name = "lblOption"
        Me.lblOption.Size = New System.Drawing.Size(650, 42)
        Me.lblOption.TabIndex = 42
        Me.lblOption.Text = "Check In"
        '
        'btnChangeSite
        '
        Me.btnChangeSite.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnChangeSite.Location = New System.Drawing.Point(1041, 13)
        Me.btnChangeSite.Name = "btnChangeSite"
        Me.btnChangeSite.Size = New System.Drawing.Size(80, 40)
        Me.btnChangeSite.TabIndex = 43
        Me.btnChangeSite.Text = "Change Site"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.btnClose)
        Me.GroupBox2.Controls.Add(Me.btnEnableKeyboard)
        Me.GroupBox2.Controls.Add(Me.btnChangeSite)
        Me.GroupBox2.Controls.Add(Me.lblSite)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1217, 59)
        Me.GroupBox2.TabIndex = 42
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Site"
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(955, 13)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(80, 40)
        Me.btnClose.TabIndex = 45
        Me.btnClose.Text = "Close"
        Me.btnClose.Visible = False
        '
        'btnEnableKeyboard
        '
        Me.btnEnableKeyboard.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEnableKeyboard.Location = New System.Drawing.Point(1127, 13)
        Me.btnEnableKeyboard.Name = "btnEnableKeyboard"
        Me.btnEnableKeyboard.Size = New System.Drawing.Size(80, 40)
        Me.btnEnableKeyboard.TabIndex = 44
        Me.btnEnableKeyboard.Text = "Enable Keyboard"
        '
        'lblSite
        '
        Me.lblSite.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance49.TextHAlignAsString = "Center"
        Appearance49.TextVAlignAsString = "Middle"
        Me.lblSite.Appearance = Appearance49
        Me.lblSite.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSite.Location = New System.Drawing.Point(7, 16)
        Me.lblSite.Name = "lblSite"
        Me.lblSite.Size = New System.Drawing.Size(995, 34)
        Me.lblSite.TabIndex = 43
        Me.lblSite.Text = "No Site..."
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblIPAddress, Me.lblComputerName, Me.lblSQLServer, Me.lblDBName})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 670)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1241, 30)
        Me.StatusStrip1.TabIndex = 43
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblIPAddress
        '
        Me.lblIPAddress.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.lblIPAddress.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.lblIPAddress.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIPAddress.Name = "lblIPAddress"
        Me.lblIPAddress.Size = New System.Drawing.Size(94, 25)
        Me.lblIPAddress.Text = "IP Address :"
        '
        'lblComputerName
        '
        Me.lblComputerName.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.lblComputerName.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.lblComputerName.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComputerName.Name = "lblComputerName"
        Me.lblComputerName.Size = New System.Drawing.Size(130, 25)
        Me.lblComputerName.Text = "Computer Name"
        '
        'lblSQLServer
        '
        Me.lblSQLServer.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.lblSQLServer.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.lblSQLServer.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSQLServer.Name = "lblSQLServer"
        Me.lblSQLServer.Size = New System.Drawing.Size(83, 25)
        Me.lblSQLServer.Text = "DB Server"
        '
        'lblDBName
        '
        Me.lblDBName.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.lblDBName.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.lblDBName.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDBName.Name = "lblDBName"
        Me.lblDBName.Size = New System.Drawing.Size(80, 25)
        Me.lblDBName.Text = "DB Name"
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.UltraGroupBox1.Controls.Add(Me.lblJobDescription)
        Me.UltraGroupBox1.Controls.Add(Me.btnJobs)
        Me.UltraGroupBox1.Controls.Add(Me.cmbJobs)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel1)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(12, 165)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(1217, 66)
        Me.UltraGroupBox1.TabIndex = 38
        Me.UltraGroupBox1.Text = "Job"
        '
        'lblJobDescription
        '
        Me.lblJobDescription.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Appearance50.TextHAlignAsString = "Center"
        Appearance50.TextVAlignAsString = "Middle"
        Me.lblJobDescription.Appearance = Appearance50
        Me.lblJobDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!)
        Me.lblJobDescription.Location = New System.Drawing.Point(434, 21)
        Me.lblJobDescription.Name = "lblJobDescription"
        Me.lblJobDescription.Size = New System.Drawing.Size(776, 23)
        Me.lblJobDescription.TabIndex = 20
        Me.lblJobDescription.Text = "."
        '
        'btnJobs
        '
        Me.btnJobs.Location = New System.Drawing.Point(365, 16)
        Me.btnJobs.Name = "btnJobs"
        Me.btnJobs.Size = New System.Drawing.Size(63, 31)
        Me.btnJobs.TabIndex = 3
        Me.btnJobs.Text = "..."
        '
        'cmbJobs
        '
        Appearance51.BackColor = System.Drawing.SystemColors.Window
        Appearance51.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmbJobs.DisplayLayout.Appearance = Appearance51
        Me.cmbJobs.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cmbJobs.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance52.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance52.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance52.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance52.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbJobs.DisplayLayout.GroupByBox.Appearance = Appearance52
        Appearance53.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbJobs.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance53
        Me.cmbJobs.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance19.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance19.BackColor2 = System.Drawing.SystemColors.Control
        Appearance19.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance19.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbJobs.DisplayLayout.GroupByBox.PromptAppearance = Appearance19
        Me.cmbJobs.DisplayLayout.MaxColScrollRegions = 1
        Me.cmbJobs.DisplayLayout.MaxRowScrollRegions = 1
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Appearance1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbJobs.DisplayLayout.Override.ActiveCellAppearance = Appearance1
        Appearance2.BackColor = System.Drawing.SystemColors.Highlight
        Appearance2.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmbJobs.DisplayLayout.Override.ActiveRowAppearance = Appearance2
        Me.cmbJobs.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cmbJobs.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance3.BackColor = System.Drawing.SystemColors.Window
        Me.cmbJobs.DisplayLayout.Override.CardAreaAppearance = Appearance3
        Appearance4.BorderColor = System.Drawing.Color.Silver
        Appearance4.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cmbJobs.DisplayLayout.Override.CellAppearance = Appearance4
        Me.cmbJobs.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cmbJobs.DisplayLayout.Override.CellPadding = 0
        Appearance5.BackColor = System.Drawing.SystemColors.Control
        Appearance5.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance5.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance5.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbJobs.DisplayLayout.Override.GroupByRowAppearance = Appearance5
        Appearance6.TextHAlignAsString = "Left"
        Me.cmbJobs.DisplayLayout.Override.HeaderAppearance = Appearance6
        Me.cmbJobs.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cmbJobs.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance54.BackColor = System.Drawing.SystemColors.Window
        Appearance54.BorderColor = System.Drawing.Color.Silver
        Me.cmbJobs.DisplayLayout.Override.RowAppearance = Appearance54
        Me.cmbJobs.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance55.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmbJobs.DisplayLayout.Override.TemplateAddRowAppearance = Appearance55
        Me.cmbJobs.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cmbJobs.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cmbJobs.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cmbJobs.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbJobs.Location = New System.Drawing.Point(161, 16)
        Me.cmbJobs.Name = "cmbJobs"
        Me.cmbJobs.Size = New System.Drawing.Size(198, 32)
        Me.cmbJobs.TabIndex = 2
        '
        'UltraLabel1
        '
        Appearance56.TextHAlignAsString = "Right"
        Appearance56.TextVAlignAsString = "Middle"
        Me.UltraLabel1.Appearance = Appearance56
        Me.UltraLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!)
        Me.UltraLabel1.Location = New System.Drawing.Point(27, 21)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(120, 23)
        Me.UltraLabel1.TabIndex = 19
        Me.UltraLabel1.Text = "Job :"
        '
        'frmAuto_Job_Emp_Item
        '
        Me.AcceptButton = Me.btnEnter
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1241, 700)
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.UltraGroupBox2)
        Me.Controls.Add(Me.gbFilter)
        Me.Controls.Add(Me.gbContact)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAuto_Job_Emp_Item"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cyrofen Asset Management"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.Assets.ResumeLayout(False)
        CType(Me.dgAssets, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Consumables.ResumeLayout(False)
        CType(Me.dgConsumables, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gbFilter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbFilter.ResumeLayout(False)
        Me.gbFilter.PerformLayout()
        CType(Me.txtAsset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gbContact, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbContact.ResumeLayout(False)
        Me.gbContact.PerformLayout()
        CType(Me.cbCheckedOutTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.calDateDue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.osCheckedOutTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNotes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        CType(Me.cmbJobs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
