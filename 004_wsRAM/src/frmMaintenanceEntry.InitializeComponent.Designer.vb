Partial Class frmMaintenanceEntry
	Inherits System.Windows.Forms.Form

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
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
		Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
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
		Dim Appearance81 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance82 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance83 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance84 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance85 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance86 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance87 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance88 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance89 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance90 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance91 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance92 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance93 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance94 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance95 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance96 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance97 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance98 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance99 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance100 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance101 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance102 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance103 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
		Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
		Dim Appearance104 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim UltraCalendarInfo2_DateButton1 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
		Dim Appearance105 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
		Dim UltraExplorerBarItem1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
		Dim Appearance106 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim UltraExplorerBarItem2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
		Dim Appearance107 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
		Me.lblStatus = New System.Windows.Forms.Label()
		Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox()
		Me.dg = New Infragistics.Win.UltraWinGrid.UltraGrid()
		Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
		Me.btnGridStart = New Infragistics.Win.Misc.UltraButton()
		Me.btnGridFinalRecord = New Infragistics.Win.Misc.UltraButton()
		Me.txtGridLocation = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
		Me.btnGridNext = New Infragistics.Win.Misc.UltraButton()
		Me.btnGridPrevious = New Infragistics.Win.Misc.UltraButton()
		Me.gbFilter = New Infragistics.Win.Misc.UltraGroupBox()
		Me.UltraLabel13 = New Infragistics.Win.Misc.UltraLabel()
		Me.UltraLabel49 = New Infragistics.Win.Misc.UltraLabel()
		Me.btnZone = New Infragistics.Win.Misc.UltraButton()
		Me.cmbZone = New Infragistics.Win.UltraWinGrid.UltraCombo()
		Me.btnRegion = New Infragistics.Win.Misc.UltraButton()
		Me.cmbRegion = New Infragistics.Win.UltraWinGrid.UltraCombo()
		Me.btnReadTag = New Infragistics.Win.Misc.UltraButton()
		Me.chkIsCheckedOut = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
		Me.btnAssetType = New Infragistics.Win.Misc.UltraButton()
		Me.UltraLabel9 = New Infragistics.Win.Misc.UltraLabel()
		Me.cbType = New Infragistics.Win.UltraWinGrid.UltraCombo()
		Me.btnDeptCode = New Infragistics.Win.Misc.UltraButton()
		Me.btnLocation = New Infragistics.Win.Misc.UltraButton()
		Me.btnSite = New Infragistics.Win.Misc.UltraButton()
		Me.btnSearch = New Infragistics.Win.Misc.UltraButton()
		Me.cbSite = New Infragistics.Win.UltraWinGrid.UltraCombo()
		Me.UltraLabel8 = New Infragistics.Win.Misc.UltraLabel()
		Me.btnAsset = New Infragistics.Win.Misc.UltraButton()
		Me.txtAsset = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
		Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel()
		Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel()
		Me.cbDepartment = New Infragistics.Win.UltraWinGrid.UltraCombo()
		Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel()
		Me.cbLocation = New Infragistics.Win.UltraWinGrid.UltraCombo()
		Me.gbComplete = New Infragistics.Win.Misc.UltraGroupBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.txtMileage = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
		Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
		Me.btnAssignedTo = New Infragistics.Win.Misc.UltraButton()
		Me.cbAssignedTo = New Infragistics.Win.UltraWinGrid.UltraCombo()
		Me.osCheckedOutTo = New Infragistics.Win.UltraWinEditors.UltraOptionSet()
		Me.UltraLabel12 = New Infragistics.Win.Misc.UltraLabel()
		Me.txtPO = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
		Me.txtCost = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
		Me.UltraLabel11 = New Infragistics.Win.Misc.UltraLabel()
		Me.UltraLabel10 = New Infragistics.Win.Misc.UltraLabel()
		Me.cbCondition = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
		Me.calCompletionDate = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo()
		Me.txtDescription = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
		Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel()
		Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel()
		Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel()
		Me.UltraExplorerBar1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
		Me.UltraGridExcelExporter1 = New Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter(Me.components)
		Me.SplitContainer1.Panel1.SuspendLayout()
		Me.SplitContainer1.Panel2.SuspendLayout()
		Me.SplitContainer1.SuspendLayout()
		CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.UltraGroupBox2.SuspendLayout()
		CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.UltraGroupBox1.SuspendLayout()
		CType(Me.txtGridLocation, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.gbFilter, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.gbFilter.SuspendLayout()
		CType(Me.cmbZone, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmbRegion, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cbType, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cbSite, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtAsset, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cbDepartment, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cbLocation, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.gbComplete, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.gbComplete.SuspendLayout()
		CType(Me.txtMileage, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cbAssignedTo, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.osCheckedOutTo, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtPO, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtCost, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cbCondition, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.calCompletionDate, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtDescription, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.UltraExplorerBar1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'SplitContainer1
		'
		Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
		Me.SplitContainer1.Name = "SplitContainer1"
		'
		'SplitContainer1.Panel1
		'
		Me.SplitContainer1.Panel1.Controls.Add(Me.lblStatus)
		Me.SplitContainer1.Panel1.Controls.Add(Me.UltraGroupBox2)
		Me.SplitContainer1.Panel1.Controls.Add(Me.UltraGroupBox1)
		Me.SplitContainer1.Panel1.Controls.Add(Me.gbFilter)
		Me.SplitContainer1.Panel1.Controls.Add(Me.gbComplete)
		'
		'SplitContainer1.Panel2
		'
		Me.SplitContainer1.Panel2.Controls.Add(Me.UltraExplorerBar1)
		Me.SplitContainer1.Size = New System.Drawing.Size(1181, 630)
		Me.SplitContainer1.SplitterDistance = 1003
		Me.SplitContainer1.TabIndex = 2
		'
		'lblStatus
		'
		Me.lblStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblStatus.AutoSize = True
		Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblStatus.ForeColor = System.Drawing.Color.Red
		Me.lblStatus.Location = New System.Drawing.Point(344, 394)
		Me.lblStatus.Name = "lblStatus"
		Me.lblStatus.Size = New System.Drawing.Size(224, 25)
		Me.lblStatus.TabIndex = 32
		Me.lblStatus.Text = "Asset(s) Checked In"
		'
		'UltraGroupBox2
		'
		Me.UltraGroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.UltraGroupBox2.Controls.Add(Me.dg)
		Me.UltraGroupBox2.Location = New System.Drawing.Point(3, 121)
		Me.UltraGroupBox2.Name = "UltraGroupBox2"
		Me.UltraGroupBox2.Size = New System.Drawing.Size(993, 264)
		Me.UltraGroupBox2.TabIndex = 18
		Me.UltraGroupBox2.Text = "Data Scanned"
		'
		'dg
		'
		Appearance1.BackColor = System.Drawing.SystemColors.Window
		Appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption
		Me.dg.DisplayLayout.Appearance = Appearance1
		Me.dg.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
		Me.dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
		Me.dg.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
		Appearance2.BackColor = System.Drawing.SystemColors.ActiveBorder
		Appearance2.BackColor2 = System.Drawing.SystemColors.ControlDark
		Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
		Appearance2.BorderColor = System.Drawing.SystemColors.Window
		Me.dg.DisplayLayout.GroupByBox.Appearance = Appearance2
		Appearance3.ForeColor = System.Drawing.SystemColors.GrayText
		Me.dg.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance3
		Me.dg.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
		Appearance4.BackColor = System.Drawing.SystemColors.ControlLightLight
		Appearance4.BackColor2 = System.Drawing.SystemColors.Control
		Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
		Appearance4.ForeColor = System.Drawing.SystemColors.GrayText
		Me.dg.DisplayLayout.GroupByBox.PromptAppearance = Appearance4
		Me.dg.DisplayLayout.MaxColScrollRegions = 1
		Me.dg.DisplayLayout.MaxRowScrollRegions = 1
		Appearance5.BackColor = System.Drawing.SystemColors.Window
		Appearance5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.dg.DisplayLayout.Override.ActiveCellAppearance = Appearance5
		Appearance6.BackColor = System.Drawing.SystemColors.Highlight
		Appearance6.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.dg.DisplayLayout.Override.ActiveRowAppearance = Appearance6
		Me.dg.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
		Me.dg.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
		Me.dg.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
		Me.dg.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
		Me.dg.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
		Appearance7.BackColor = System.Drawing.SystemColors.Window
		Me.dg.DisplayLayout.Override.CardAreaAppearance = Appearance7
		Appearance8.BorderColor = System.Drawing.Color.Silver
		Appearance8.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
		Me.dg.DisplayLayout.Override.CellAppearance = Appearance8
		Me.dg.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
		Me.dg.DisplayLayout.Override.CellPadding = 0
		Appearance9.BackColor = System.Drawing.SystemColors.Control
		Appearance9.BackColor2 = System.Drawing.SystemColors.ControlDark
		Appearance9.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
		Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
		Appearance9.BorderColor = System.Drawing.SystemColors.Window
		Me.dg.DisplayLayout.Override.GroupByRowAppearance = Appearance9
		Appearance10.ForeColor = System.Drawing.Color.Red
		Appearance10.TextHAlignAsString = "Left"
		Me.dg.DisplayLayout.Override.HeaderAppearance = Appearance10
		Me.dg.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
		Me.dg.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
		Appearance11.BackColor = System.Drawing.SystemColors.Window
		Appearance11.BorderColor = System.Drawing.Color.Silver
		Me.dg.DisplayLayout.Override.RowAppearance = Appearance11
		Me.dg.DisplayLayout.Override.RowSelectorHeaderStyle = Infragistics.Win.UltraWinGrid.RowSelectorHeaderStyle.SeparateElement
		Me.dg.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
		Appearance12.BackColor = System.Drawing.SystemColors.ControlLight
		Me.dg.DisplayLayout.Override.TemplateAddRowAppearance = Appearance12
		Me.dg.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
		Me.dg.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
		Me.dg.Dock = System.Windows.Forms.DockStyle.Fill
		Me.dg.Location = New System.Drawing.Point(3, 16)
		Me.dg.Name = "dg"
		Me.dg.Size = New System.Drawing.Size(987, 245)
		Me.dg.TabIndex = 19
		Me.dg.Text = "UltraGrid1"
		'
		'UltraGroupBox1
		'
		Me.UltraGroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.UltraGroupBox1.Controls.Add(Me.btnGridStart)
		Me.UltraGroupBox1.Controls.Add(Me.btnGridFinalRecord)
		Me.UltraGroupBox1.Controls.Add(Me.txtGridLocation)
		Me.UltraGroupBox1.Controls.Add(Me.btnGridNext)
		Me.UltraGroupBox1.Controls.Add(Me.btnGridPrevious)
		Me.UltraGroupBox1.Location = New System.Drawing.Point(3, 391)
		Me.UltraGroupBox1.Name = "UltraGroupBox1"
		Me.UltraGroupBox1.Size = New System.Drawing.Size(244, 33)
		Me.UltraGroupBox1.TabIndex = 20
		'
		'btnGridStart
		'
		Me.btnGridStart.Location = New System.Drawing.Point(7, 3)
		Me.btnGridStart.Name = "btnGridStart"
		Me.btnGridStart.Size = New System.Drawing.Size(28, 26)
		Me.btnGridStart.TabIndex = 21
		Me.btnGridStart.Text = "I<"
		'
		'btnGridFinalRecord
		'
		Me.btnGridFinalRecord.Location = New System.Drawing.Point(208, 4)
		Me.btnGridFinalRecord.Name = "btnGridFinalRecord"
		Me.btnGridFinalRecord.Size = New System.Drawing.Size(28, 26)
		Me.btnGridFinalRecord.TabIndex = 25
		Me.btnGridFinalRecord.Text = ">I"
		'
		'txtGridLocation
		'
		Me.txtGridLocation.Location = New System.Drawing.Point(65, 6)
		Me.txtGridLocation.Name = "txtGridLocation"
		Me.txtGridLocation.ReadOnly = True
		Me.txtGridLocation.Size = New System.Drawing.Size(113, 21)
		Me.txtGridLocation.TabIndex = 23
		Me.txtGridLocation.Text = "0 of 0"
		'
		'btnGridNext
		'
		Me.btnGridNext.Location = New System.Drawing.Point(184, 4)
		Me.btnGridNext.Name = "btnGridNext"
		Me.btnGridNext.Size = New System.Drawing.Size(23, 26)
		Me.btnGridNext.TabIndex = 24
		Me.btnGridNext.Text = ">"
		'
		'btnGridPrevious
		'
		Me.btnGridPrevious.Location = New System.Drawing.Point(36, 3)
		Me.btnGridPrevious.Name = "btnGridPrevious"
		Me.btnGridPrevious.Size = New System.Drawing.Size(23, 26)
		Me.btnGridPrevious.TabIndex = 22
		Me.btnGridPrevious.Text = "<"
		'
		'gbFilter
		'
		Me.gbFilter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.gbFilter.Controls.Add(Me.UltraLabel13)
		Me.gbFilter.Controls.Add(Me.UltraLabel49)
		Me.gbFilter.Controls.Add(Me.btnZone)
		Me.gbFilter.Controls.Add(Me.cmbZone)
		Me.gbFilter.Controls.Add(Me.btnRegion)
		Me.gbFilter.Controls.Add(Me.cmbRegion)
		Me.gbFilter.Controls.Add(Me.btnReadTag)
		Me.gbFilter.Controls.Add(Me.chkIsCheckedOut)
		Me.gbFilter.Controls.Add(Me.btnAssetType)
		Me.gbFilter.Controls.Add(Me.UltraLabel9)
		Me.gbFilter.Controls.Add(Me.cbType)
		Me.gbFilter.Controls.Add(Me.btnDeptCode)
		Me.gbFilter.Controls.Add(Me.btnLocation)
		Me.gbFilter.Controls.Add(Me.btnSite)
		Me.gbFilter.Controls.Add(Me.btnSearch)
		Me.gbFilter.Controls.Add(Me.cbSite)
		Me.gbFilter.Controls.Add(Me.UltraLabel8)
		Me.gbFilter.Controls.Add(Me.btnAsset)
		Me.gbFilter.Controls.Add(Me.txtAsset)
		Me.gbFilter.Controls.Add(Me.UltraLabel3)
		Me.gbFilter.Controls.Add(Me.UltraLabel4)
		Me.gbFilter.Controls.Add(Me.cbDepartment)
		Me.gbFilter.Controls.Add(Me.UltraLabel2)
		Me.gbFilter.Controls.Add(Me.cbLocation)
		Me.gbFilter.Location = New System.Drawing.Point(3, 3)
		Me.gbFilter.Name = "gbFilter"
		Me.gbFilter.Size = New System.Drawing.Size(993, 112)
		Me.gbFilter.TabIndex = 0
		Me.gbFilter.Text = "Filter"
		'
		'UltraLabel13
		'
		Appearance13.TextHAlignAsString = "Right"
		Appearance13.TextVAlignAsString = "Middle"
		Me.UltraLabel13.Appearance = Appearance13
		Me.UltraLabel13.Location = New System.Drawing.Point(19, 20)
		Me.UltraLabel13.Name = "UltraLabel13"
		Me.UltraLabel13.Size = New System.Drawing.Size(53, 21)
		Me.UltraLabel13.TabIndex = 62
		Me.UltraLabel13.Text = "Region :"
		'
		'UltraLabel49
		'
		Appearance14.TextHAlignAsString = "Right"
		Appearance14.TextVAlignAsString = "Middle"
		Me.UltraLabel49.Appearance = Appearance14
		Me.UltraLabel49.Location = New System.Drawing.Point(17, 49)
		Me.UltraLabel49.Name = "UltraLabel49"
		Me.UltraLabel49.Size = New System.Drawing.Size(55, 21)
		Me.UltraLabel49.TabIndex = 61
		Me.UltraLabel49.Text = "Zone :"
		'
		'btnZone
		'
		Me.btnZone.Location = New System.Drawing.Point(234, 49)
		Me.btnZone.Name = "btnZone"
		Me.btnZone.Size = New System.Drawing.Size(32, 21)
		Me.btnZone.TabIndex = 60
		Me.btnZone.Text = "..."
		'
		'cmbZone
		'
		Me.cmbZone.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
		Appearance15.BackColor = System.Drawing.SystemColors.Window
		Appearance15.BorderColor = System.Drawing.SystemColors.InactiveCaption
		Me.cmbZone.DisplayLayout.Appearance = Appearance15
		Me.cmbZone.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
		Me.cmbZone.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
		Appearance16.BackColor = System.Drawing.SystemColors.ActiveBorder
		Appearance16.BackColor2 = System.Drawing.SystemColors.ControlDark
		Appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
		Appearance16.BorderColor = System.Drawing.SystemColors.Window
		Me.cmbZone.DisplayLayout.GroupByBox.Appearance = Appearance16
		Appearance17.ForeColor = System.Drawing.SystemColors.GrayText
		Me.cmbZone.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance17
		Me.cmbZone.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
		Appearance18.BackColor = System.Drawing.SystemColors.ControlLightLight
		Appearance18.BackColor2 = System.Drawing.SystemColors.Control
		Appearance18.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
		Appearance18.ForeColor = System.Drawing.SystemColors.GrayText
		Me.cmbZone.DisplayLayout.GroupByBox.PromptAppearance = Appearance18
		Me.cmbZone.DisplayLayout.MaxColScrollRegions = 1
		Me.cmbZone.DisplayLayout.MaxRowScrollRegions = 1
		Appearance19.BackColor = System.Drawing.SystemColors.Window
		Appearance19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmbZone.DisplayLayout.Override.ActiveCellAppearance = Appearance19
		Appearance20.BackColor = System.Drawing.SystemColors.Highlight
		Appearance20.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.cmbZone.DisplayLayout.Override.ActiveRowAppearance = Appearance20
		Me.cmbZone.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
		Me.cmbZone.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
		Appearance21.BackColor = System.Drawing.SystemColors.Window
		Me.cmbZone.DisplayLayout.Override.CardAreaAppearance = Appearance21
		Appearance22.BorderColor = System.Drawing.Color.Silver
		Appearance22.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
		Me.cmbZone.DisplayLayout.Override.CellAppearance = Appearance22
		Me.cmbZone.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
		Me.cmbZone.DisplayLayout.Override.CellPadding = 0
		Appearance23.BackColor = System.Drawing.SystemColors.Control
		Appearance23.BackColor2 = System.Drawing.SystemColors.ControlDark
		Appearance23.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
		Appearance23.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
		Appearance23.BorderColor = System.Drawing.SystemColors.Window
		Me.cmbZone.DisplayLayout.Override.GroupByRowAppearance = Appearance23
		Appearance24.TextHAlignAsString = "Left"
		Me.cmbZone.DisplayLayout.Override.HeaderAppearance = Appearance24
		Me.cmbZone.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
		Me.cmbZone.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
		Appearance25.BackColor = System.Drawing.SystemColors.Window
		Appearance25.BorderColor = System.Drawing.Color.Silver
		Me.cmbZone.DisplayLayout.Override.RowAppearance = Appearance25
		Me.cmbZone.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
		Appearance26.BackColor = System.Drawing.SystemColors.ControlLight
		Me.cmbZone.DisplayLayout.Override.TemplateAddRowAppearance = Appearance26
		Me.cmbZone.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
		Me.cmbZone.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
		Me.cmbZone.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
		Me.cmbZone.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Standard
		Me.cmbZone.Location = New System.Drawing.Point(78, 48)
		Me.cmbZone.Name = "cmbZone"
		Me.cmbZone.Size = New System.Drawing.Size(150, 22)
		Me.cmbZone.TabIndex = 59
		'
		'btnRegion
		'
		Me.btnRegion.Location = New System.Drawing.Point(234, 20)
		Me.btnRegion.Name = "btnRegion"
		Me.btnRegion.Size = New System.Drawing.Size(32, 21)
		Me.btnRegion.TabIndex = 58
		Me.btnRegion.Text = "..."
		'
		'cmbRegion
		'
		Me.cmbRegion.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
		Appearance27.BackColor = System.Drawing.SystemColors.Window
		Appearance27.BorderColor = System.Drawing.SystemColors.InactiveCaption
		Me.cmbRegion.DisplayLayout.Appearance = Appearance27
		Me.cmbRegion.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
		Me.cmbRegion.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
		Appearance28.BackColor = System.Drawing.SystemColors.ActiveBorder
		Appearance28.BackColor2 = System.Drawing.SystemColors.ControlDark
		Appearance28.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
		Appearance28.BorderColor = System.Drawing.SystemColors.Window
		Me.cmbRegion.DisplayLayout.GroupByBox.Appearance = Appearance28
		Appearance29.ForeColor = System.Drawing.SystemColors.GrayText
		Me.cmbRegion.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance29
		Me.cmbRegion.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
		Appearance30.BackColor = System.Drawing.SystemColors.ControlLightLight
		Appearance30.BackColor2 = System.Drawing.SystemColors.Control
		Appearance30.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
		Appearance30.ForeColor = System.Drawing.SystemColors.GrayText
		Me.cmbRegion.DisplayLayout.GroupByBox.PromptAppearance = Appearance30
		Me.cmbRegion.DisplayLayout.MaxColScrollRegions = 1
		Me.cmbRegion.DisplayLayout.MaxRowScrollRegions = 1
		Appearance31.BackColor = System.Drawing.SystemColors.Window
		Appearance31.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmbRegion.DisplayLayout.Override.ActiveCellAppearance = Appearance31
		Appearance32.BackColor = System.Drawing.SystemColors.Highlight
		Appearance32.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.cmbRegion.DisplayLayout.Override.ActiveRowAppearance = Appearance32
		Me.cmbRegion.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
		Me.cmbRegion.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
		Appearance33.BackColor = System.Drawing.SystemColors.Window
		Me.cmbRegion.DisplayLayout.Override.CardAreaAppearance = Appearance33
		Appearance34.BorderColor = System.Drawing.Color.Silver
		Appearance34.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
		Me.cmbRegion.DisplayLayout.Override.CellAppearance = Appearance34
		Me.cmbRegion.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
		Me.cmbRegion.DisplayLayout.Override.CellPadding = 0
		Appearance35.BackColor = System.Drawing.SystemColors.Control
		Appearance35.BackColor2 = System.Drawing.SystemColors.ControlDark
		Appearance35.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
		Appearance35.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
		Appearance35.BorderColor = System.Drawing.SystemColors.Window
		Me.cmbRegion.DisplayLayout.Override.GroupByRowAppearance = Appearance35
		Appearance36.TextHAlignAsString = "Left"
		Me.cmbRegion.DisplayLayout.Override.HeaderAppearance = Appearance36
		Me.cmbRegion.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
		Me.cmbRegion.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
		Appearance37.BackColor = System.Drawing.SystemColors.Window
		Appearance37.BorderColor = System.Drawing.Color.Silver
		Me.cmbRegion.DisplayLayout.Override.RowAppearance = Appearance37
		Me.cmbRegion.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
		Appearance38.BackColor = System.Drawing.SystemColors.ControlLight
		Me.cmbRegion.DisplayLayout.Override.TemplateAddRowAppearance = Appearance38
		Me.cmbRegion.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
		Me.cmbRegion.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
		Me.cmbRegion.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
		Me.cmbRegion.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Standard
		Me.cmbRegion.Location = New System.Drawing.Point(78, 19)
		Me.cmbRegion.Name = "cmbRegion"
		Me.cmbRegion.Size = New System.Drawing.Size(150, 22)
		Me.cmbRegion.TabIndex = 57
		'
		'btnReadTag
		'
		Me.btnReadTag.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnReadTag.Location = New System.Drawing.Point(887, 51)
		Me.btnReadTag.Name = "btnReadTag"
		Me.btnReadTag.Size = New System.Drawing.Size(100, 30)
		Me.btnReadTag.TabIndex = 17
		Me.btnReadTag.Text = "Read Tag"
		'
		'chkIsCheckedOut
		'
		Me.chkIsCheckedOut.Location = New System.Drawing.Point(376, 79)
		Me.chkIsCheckedOut.Name = "chkIsCheckedOut"
		Me.chkIsCheckedOut.Size = New System.Drawing.Size(104, 20)
		Me.chkIsCheckedOut.TabIndex = 15
		Me.chkIsCheckedOut.Text = "Is Checked Out"
		'
		'btnAssetType
		'
		Me.btnAssetType.Location = New System.Drawing.Point(806, 48)
		Me.btnAssetType.Name = "btnAssetType"
		Me.btnAssetType.Size = New System.Drawing.Size(33, 22)
		Me.btnAssetType.TabIndex = 11
		Me.btnAssetType.Text = "..."
		'
		'UltraLabel9
		'
		Appearance39.TextHAlignAsString = "Right"
		Appearance39.TextVAlignAsString = "Middle"
		Me.UltraLabel9.Appearance = Appearance39
		Me.UltraLabel9.Location = New System.Drawing.Point(574, 48)
		Me.UltraLabel9.Name = "UltraLabel9"
		Me.UltraLabel9.Size = New System.Drawing.Size(70, 22)
		Me.UltraLabel9.TabIndex = 9
		Me.UltraLabel9.Text = "Asset Type :"
		'
		'cbType
		'
		Me.cbType.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
		Appearance40.BackColor = System.Drawing.SystemColors.Window
		Appearance40.BorderColor = System.Drawing.SystemColors.InactiveCaption
		Me.cbType.DisplayLayout.Appearance = Appearance40
		Me.cbType.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
		Me.cbType.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
		Appearance41.BackColor = System.Drawing.SystemColors.ActiveBorder
		Appearance41.BackColor2 = System.Drawing.SystemColors.ControlDark
		Appearance41.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
		Appearance41.BorderColor = System.Drawing.SystemColors.Window
		Me.cbType.DisplayLayout.GroupByBox.Appearance = Appearance41
		Appearance42.ForeColor = System.Drawing.SystemColors.GrayText
		Me.cbType.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance42
		Me.cbType.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
		Appearance43.BackColor = System.Drawing.SystemColors.ControlLightLight
		Appearance43.BackColor2 = System.Drawing.SystemColors.Control
		Appearance43.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
		Appearance43.ForeColor = System.Drawing.SystemColors.GrayText
		Me.cbType.DisplayLayout.GroupByBox.PromptAppearance = Appearance43
		Me.cbType.DisplayLayout.MaxColScrollRegions = 1
		Me.cbType.DisplayLayout.MaxRowScrollRegions = 1
		Appearance44.BackColor = System.Drawing.SystemColors.Window
		Appearance44.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cbType.DisplayLayout.Override.ActiveCellAppearance = Appearance44
		Appearance45.BackColor = System.Drawing.SystemColors.Highlight
		Appearance45.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.cbType.DisplayLayout.Override.ActiveRowAppearance = Appearance45
		Me.cbType.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
		Me.cbType.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
		Appearance46.BackColor = System.Drawing.SystemColors.Window
		Me.cbType.DisplayLayout.Override.CardAreaAppearance = Appearance46
		Appearance47.BorderColor = System.Drawing.Color.Silver
		Appearance47.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
		Me.cbType.DisplayLayout.Override.CellAppearance = Appearance47
		Me.cbType.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
		Me.cbType.DisplayLayout.Override.CellPadding = 0
		Appearance48.BackColor = System.Drawing.SystemColors.Control
		Appearance48.BackColor2 = System.Drawing.SystemColors.ControlDark
		Appearance48.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
		Appearance48.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
		Appearance48.BorderColor = System.Drawing.SystemColors.Window
		Me.cbType.DisplayLayout.Override.GroupByRowAppearance = Appearance48
		Appearance49.TextHAlignAsString = "Left"
		Me.cbType.DisplayLayout.Override.HeaderAppearance = Appearance49
		Me.cbType.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
		Me.cbType.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
		Appearance50.BackColor = System.Drawing.SystemColors.Window
		Appearance50.BorderColor = System.Drawing.Color.Silver
		Me.cbType.DisplayLayout.Override.RowAppearance = Appearance50
		Me.cbType.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
		Appearance51.BackColor = System.Drawing.SystemColors.ControlLight
		Me.cbType.DisplayLayout.Override.TemplateAddRowAppearance = Appearance51
		Me.cbType.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
		Me.cbType.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
		Me.cbType.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
		Me.cbType.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Standard
		Me.cbType.Location = New System.Drawing.Point(650, 48)
		Me.cbType.Name = "cbType"
		Me.cbType.Size = New System.Drawing.Size(150, 22)
		Me.cbType.TabIndex = 10
		'
		'btnDeptCode
		'
		Me.btnDeptCode.Location = New System.Drawing.Point(806, 19)
		Me.btnDeptCode.Name = "btnDeptCode"
		Me.btnDeptCode.Size = New System.Drawing.Size(33, 22)
		Me.btnDeptCode.TabIndex = 5
		Me.btnDeptCode.Text = "..."
		'
		'btnLocation
		'
		Me.btnLocation.Location = New System.Drawing.Point(532, 49)
		Me.btnLocation.Name = "btnLocation"
		Me.btnLocation.Size = New System.Drawing.Size(33, 22)
		Me.btnLocation.TabIndex = 8
		Me.btnLocation.Text = "..."
		'
		'btnSite
		'
		Me.btnSite.Location = New System.Drawing.Point(532, 20)
		Me.btnSite.Name = "btnSite"
		Me.btnSite.Size = New System.Drawing.Size(33, 22)
		Me.btnSite.TabIndex = 2
		Me.btnSite.Text = "..."
		'
		'btnSearch
		'
		Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnSearch.Location = New System.Drawing.Point(887, 15)
		Me.btnSearch.Name = "btnSearch"
		Me.btnSearch.Size = New System.Drawing.Size(100, 30)
		Me.btnSearch.TabIndex = 16
		Me.btnSearch.Text = "Search"
		'
		'cbSite
		'
		Me.cbSite.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
		Appearance52.BackColor = System.Drawing.SystemColors.Window
		Appearance52.BorderColor = System.Drawing.SystemColors.InactiveCaption
		Me.cbSite.DisplayLayout.Appearance = Appearance52
		Me.cbSite.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
		Me.cbSite.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
		Appearance53.BackColor = System.Drawing.SystemColors.ActiveBorder
		Appearance53.BackColor2 = System.Drawing.SystemColors.ControlDark
		Appearance53.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
		Appearance53.BorderColor = System.Drawing.SystemColors.Window
		Me.cbSite.DisplayLayout.GroupByBox.Appearance = Appearance53
		Appearance54.ForeColor = System.Drawing.SystemColors.GrayText
		Me.cbSite.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance54
		Me.cbSite.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
		Appearance55.BackColor = System.Drawing.SystemColors.ControlLightLight
		Appearance55.BackColor2 = System.Drawing.SystemColors.Control
		Appearance55.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
		Appearance55.ForeColor = System.Drawing.SystemColors.GrayText
		Me.cbSite.DisplayLayout.GroupByBox.PromptAppearance = Appearance55
		Me.cbSite.DisplayLayout.MaxColScrollRegions = 1
		Me.cbSite.DisplayLayout.MaxRowScrollRegions = 1
		Appearance56.BackColor = System.Drawing.SystemColors.Window
		Appearance56.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cbSite.DisplayLayout.Override.ActiveCellAppearance = Appearance56
		Appearance57.BackColor = System.Drawing.SystemColors.Highlight
		Appearance57.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.cbSite.DisplayLayout.Override.ActiveRowAppearance = Appearance57
		Me.cbSite.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
		Me.cbSite.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
		Appearance58.BackColor = System.Drawing.SystemColors.Window
		Me.cbSite.DisplayLayout.Override.CardAreaAppearance = Appearance58
		Appearance59.BorderColor = System.Drawing.Color.Silver
		Appearance59.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
		Me.cbSite.DisplayLayout.Override.CellAppearance = Appearance59
		Me.cbSite.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
		Me.cbSite.DisplayLayout.Override.CellPadding = 0
		Appearance60.BackColor = System.Drawing.SystemColors.Control
		Appearance60.BackColor2 = System.Drawing.SystemColors.ControlDark
		Appearance60.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
		Appearance60.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
		Appearance60.BorderColor = System.Drawing.SystemColors.Window
		Me.cbSite.DisplayLayout.Override.GroupByRowAppearance = Appearance60
		Appearance61.TextHAlignAsString = "Left"
		Me.cbSite.DisplayLayout.Override.HeaderAppearance = Appearance61
		Me.cbSite.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
		Me.cbSite.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
		Appearance62.BackColor = System.Drawing.SystemColors.Window
		Appearance62.BorderColor = System.Drawing.Color.Silver
		Me.cbSite.DisplayLayout.Override.RowAppearance = Appearance62
		Me.cbSite.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
		Appearance63.BackColor = System.Drawing.SystemColors.ControlLight
		Me.cbSite.DisplayLayout.Override.TemplateAddRowAppearance = Appearance63
		Me.cbSite.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
		Me.cbSite.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
		Me.cbSite.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
		Me.cbSite.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Standard
		Me.cbSite.Location = New System.Drawing.Point(376, 20)
		Me.cbSite.Name = "cbSite"
		Me.cbSite.Size = New System.Drawing.Size(150, 22)
		Me.cbSite.TabIndex = 1
		'
		'UltraLabel8
		'
		Appearance64.TextHAlignAsString = "Right"
		Appearance64.TextVAlignAsString = "Middle"
		Me.UltraLabel8.Appearance = Appearance64
		Me.UltraLabel8.Location = New System.Drawing.Point(333, 22)
		Me.UltraLabel8.Name = "UltraLabel8"
		Me.UltraLabel8.Size = New System.Drawing.Size(37, 19)
		Me.UltraLabel8.TabIndex = 21
		Me.UltraLabel8.Text = "Site:"
		'
		'btnAsset
		'
		Me.btnAsset.Location = New System.Drawing.Point(767, 76)
		Me.btnAsset.Name = "btnAsset"
		Me.btnAsset.Size = New System.Drawing.Size(33, 21)
		Me.btnAsset.TabIndex = 14
		Me.btnAsset.Text = "..."
		Me.btnAsset.Visible = False
		'
		'txtAsset
		'
		Me.txtAsset.Location = New System.Drawing.Point(78, 78)
		Me.txtAsset.Name = "txtAsset"
		Me.txtAsset.Size = New System.Drawing.Size(188, 21)
		Me.txtAsset.TabIndex = 13
		'
		'UltraLabel3
		'
		Appearance65.TextHAlignAsString = "Right"
		Appearance65.TextVAlignAsString = "Middle"
		Me.UltraLabel3.Appearance = Appearance65
		Me.UltraLabel3.Location = New System.Drawing.Point(23, 78)
		Me.UltraLabel3.Name = "UltraLabel3"
		Me.UltraLabel3.Size = New System.Drawing.Size(49, 21)
		Me.UltraLabel3.TabIndex = 12
		Me.UltraLabel3.Text = "Asset :"
		'
		'UltraLabel4
		'
		Appearance66.TextHAlignAsString = "Right"
		Appearance66.TextVAlignAsString = "Middle"
		Me.UltraLabel4.Appearance = Appearance66
		Me.UltraLabel4.Location = New System.Drawing.Point(574, 19)
		Me.UltraLabel4.Name = "UltraLabel4"
		Me.UltraLabel4.Size = New System.Drawing.Size(70, 23)
		Me.UltraLabel4.TabIndex = 3
		Me.UltraLabel4.Text = "Department :"
		'
		'cbDepartment
		'
		Me.cbDepartment.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
		Appearance67.BackColor = System.Drawing.SystemColors.Window
		Appearance67.BorderColor = System.Drawing.SystemColors.InactiveCaption
		Me.cbDepartment.DisplayLayout.Appearance = Appearance67
		Me.cbDepartment.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
		Me.cbDepartment.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
		Appearance68.BackColor = System.Drawing.SystemColors.ActiveBorder
		Appearance68.BackColor2 = System.Drawing.SystemColors.ControlDark
		Appearance68.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
		Appearance68.BorderColor = System.Drawing.SystemColors.Window
		Me.cbDepartment.DisplayLayout.GroupByBox.Appearance = Appearance68
		Appearance69.ForeColor = System.Drawing.SystemColors.GrayText
		Me.cbDepartment.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance69
		Me.cbDepartment.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
		Appearance70.BackColor = System.Drawing.SystemColors.ControlLightLight
		Appearance70.BackColor2 = System.Drawing.SystemColors.Control
		Appearance70.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
		Appearance70.ForeColor = System.Drawing.SystemColors.GrayText
		Me.cbDepartment.DisplayLayout.GroupByBox.PromptAppearance = Appearance70
		Me.cbDepartment.DisplayLayout.MaxColScrollRegions = 1
		Me.cbDepartment.DisplayLayout.MaxRowScrollRegions = 1
		Appearance71.BackColor = System.Drawing.SystemColors.Window
		Appearance71.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cbDepartment.DisplayLayout.Override.ActiveCellAppearance = Appearance71
		Appearance72.BackColor = System.Drawing.SystemColors.Highlight
		Appearance72.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.cbDepartment.DisplayLayout.Override.ActiveRowAppearance = Appearance72
		Me.cbDepartment.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
		Me.cbDepartment.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
		Appearance73.BackColor = System.Drawing.SystemColors.Window
		Me.cbDepartment.DisplayLayout.Override.CardAreaAppearance = Appearance73
		Appearance74.BorderColor = System.Drawing.Color.Silver
		Appearance74.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
		Me.cbDepartment.DisplayLayout.Override.CellAppearance = Appearance74
		Me.cbDepartment.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
		Me.cbDepartment.DisplayLayout.Override.CellPadding = 0
		Appearance75.BackColor = System.Drawing.SystemColors.Control
		Appearance75.BackColor2 = System.Drawing.SystemColors.ControlDark
		Appearance75.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
		Appearance75.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
		Appearance75.BorderColor = System.Drawing.SystemColors.Window
		Me.cbDepartment.DisplayLayout.Override.GroupByRowAppearance = Appearance75
		Appearance76.TextHAlignAsString = "Left"
		Me.cbDepartment.DisplayLayout.Override.HeaderAppearance = Appearance76
		Me.cbDepartment.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
		Me.cbDepartment.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
		Appearance77.BackColor = System.Drawing.SystemColors.Window
		Appearance77.BorderColor = System.Drawing.Color.Silver
		Me.cbDepartment.DisplayLayout.Override.RowAppearance = Appearance77
		Me.cbDepartment.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
		Appearance78.BackColor = System.Drawing.SystemColors.ControlLight
		Me.cbDepartment.DisplayLayout.Override.TemplateAddRowAppearance = Appearance78
		Me.cbDepartment.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
		Me.cbDepartment.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
		Me.cbDepartment.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
		Me.cbDepartment.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Standard
		Me.cbDepartment.Location = New System.Drawing.Point(650, 19)
		Me.cbDepartment.Name = "cbDepartment"
		Me.cbDepartment.Size = New System.Drawing.Size(150, 22)
		Me.cbDepartment.TabIndex = 4
		'
		'UltraLabel2
		'
		Appearance79.TextHAlignAsString = "Right"
		Appearance79.TextVAlignAsString = "Middle"
		Me.UltraLabel2.Appearance = Appearance79
		Me.UltraLabel2.Location = New System.Drawing.Point(272, 49)
		Me.UltraLabel2.Name = "UltraLabel2"
		Me.UltraLabel2.Size = New System.Drawing.Size(98, 22)
		Me.UltraLabel2.TabIndex = 6
		Me.UltraLabel2.Text = "Location :"
		'
		'cbLocation
		'
		Me.cbLocation.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
		Appearance80.BackColor = System.Drawing.SystemColors.Window
		Appearance80.BorderColor = System.Drawing.SystemColors.InactiveCaption
		Me.cbLocation.DisplayLayout.Appearance = Appearance80
		Me.cbLocation.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
		Me.cbLocation.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
		Appearance81.BackColor = System.Drawing.SystemColors.ActiveBorder
		Appearance81.BackColor2 = System.Drawing.SystemColors.ControlDark
		Appearance81.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
		Appearance81.BorderColor = System.Drawing.SystemColors.Window
		Me.cbLocation.DisplayLayout.GroupByBox.Appearance = Appearance81
		Appearance82.ForeColor = System.Drawing.SystemColors.GrayText
		Me.cbLocation.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance82
		Me.cbLocation.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
		Appearance83.BackColor = System.Drawing.SystemColors.ControlLightLight
		Appearance83.BackColor2 = System.Drawing.SystemColors.Control
		Appearance83.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
		Appearance83.ForeColor = System.Drawing.SystemColors.GrayText
		Me.cbLocation.DisplayLayout.GroupByBox.PromptAppearance = Appearance83
		Me.cbLocation.DisplayLayout.MaxColScrollRegions = 1
		Me.cbLocation.DisplayLayout.MaxRowScrollRegions = 1
		Appearance84.BackColor = System.Drawing.SystemColors.Window
		Appearance84.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cbLocation.DisplayLayout.Override.ActiveCellAppearance = Appearance84
		Appearance85.BackColor = System.Drawing.SystemColors.Highlight
		Appearance85.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.cbLocation.DisplayLayout.Override.ActiveRowAppearance = Appearance85
		Me.cbLocation.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
		Me.cbLocation.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
		Appearance86.BackColor = System.Drawing.SystemColors.Window
		Me.cbLocation.DisplayLayout.Override.CardAreaAppearance = Appearance86
		Appearance87.BorderColor = System.Drawing.Color.Silver
		Appearance87.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
		Me.cbLocation.DisplayLayout.Override.CellAppearance = Appearance87
		Me.cbLocation.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
		Me.cbLocation.DisplayLayout.Override.CellPadding = 0
		Appearance88.BackColor = System.Drawing.SystemColors.Control
		Appearance88.BackColor2 = System.Drawing.SystemColors.ControlDark
		Appearance88.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
		Appearance88.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
		Appearance88.BorderColor = System.Drawing.SystemColors.Window
		Me.cbLocation.DisplayLayout.Override.GroupByRowAppearance = Appearance88
		Appearance89.TextHAlignAsString = "Left"
		Me.cbLocation.DisplayLayout.Override.HeaderAppearance = Appearance89
		Me.cbLocation.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
		Me.cbLocation.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
		Appearance90.BackColor = System.Drawing.SystemColors.Window
		Appearance90.BorderColor = System.Drawing.Color.Silver
		Me.cbLocation.DisplayLayout.Override.RowAppearance = Appearance90
		Me.cbLocation.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
		Appearance91.BackColor = System.Drawing.SystemColors.ControlLight
		Me.cbLocation.DisplayLayout.Override.TemplateAddRowAppearance = Appearance91
		Me.cbLocation.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
		Me.cbLocation.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
		Me.cbLocation.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
		Me.cbLocation.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Standard
		Me.cbLocation.Location = New System.Drawing.Point(376, 49)
		Me.cbLocation.Name = "cbLocation"
		Me.cbLocation.Size = New System.Drawing.Size(150, 22)
		Me.cbLocation.TabIndex = 7
		'
		'gbComplete
		'
		Me.gbComplete.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.gbComplete.Controls.Add(Me.Label1)
		Me.gbComplete.Controls.Add(Me.txtMileage)
		Me.gbComplete.Controls.Add(Me.UltraLabel1)
		Me.gbComplete.Controls.Add(Me.btnAssignedTo)
		Me.gbComplete.Controls.Add(Me.cbAssignedTo)
		Me.gbComplete.Controls.Add(Me.osCheckedOutTo)
		Me.gbComplete.Controls.Add(Me.UltraLabel12)
		Me.gbComplete.Controls.Add(Me.txtPO)
		Me.gbComplete.Controls.Add(Me.txtCost)
		Me.gbComplete.Controls.Add(Me.UltraLabel11)
		Me.gbComplete.Controls.Add(Me.UltraLabel10)
		Me.gbComplete.Controls.Add(Me.cbCondition)
		Me.gbComplete.Controls.Add(Me.calCompletionDate)
		Me.gbComplete.Controls.Add(Me.txtDescription)
		Me.gbComplete.Controls.Add(Me.UltraLabel7)
		Me.gbComplete.Controls.Add(Me.UltraLabel6)
		Me.gbComplete.Controls.Add(Me.UltraLabel5)
		Me.gbComplete.Location = New System.Drawing.Point(3, 430)
		Me.gbComplete.Name = "gbComplete"
		Me.gbComplete.Size = New System.Drawing.Size(993, 186)
		Me.gbComplete.TabIndex = 26
		Me.gbComplete.Text = "Completion Information"
		'
		'Label1
		'
		Me.Label1.Location = New System.Drawing.Point(350, 158)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(29, 21)
		Me.Label1.TabIndex = 41
		Me.Label1.Text = "Kms"
		'
		'txtMileage
		'
		Me.txtMileage.Location = New System.Drawing.Point(126, 155)
		Me.txtMileage.Name = "txtMileage"
		Me.txtMileage.Size = New System.Drawing.Size(218, 21)
		Me.txtMileage.TabIndex = 40
		'
		'UltraLabel1
		'
		Me.UltraLabel1.Location = New System.Drawing.Point(8, 156)
		Me.UltraLabel1.Name = "UltraLabel1"
		Me.UltraLabel1.Size = New System.Drawing.Size(111, 15)
		Me.UltraLabel1.TabIndex = 39
		Me.UltraLabel1.Text = "Mileage / Odometer :"
		'
		'btnAssignedTo
		'
		Me.btnAssignedTo.Location = New System.Drawing.Point(346, 77)
		Me.btnAssignedTo.Name = "btnAssignedTo"
		Me.btnAssignedTo.Size = New System.Drawing.Size(33, 21)
		Me.btnAssignedTo.TabIndex = 34
		Me.btnAssignedTo.Text = "..."
		'
		'cbAssignedTo
		'
		Me.cbAssignedTo.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
		Appearance92.BackColor = System.Drawing.SystemColors.Window
		Appearance92.BorderColor = System.Drawing.SystemColors.InactiveCaption
		Me.cbAssignedTo.DisplayLayout.Appearance = Appearance92
		Me.cbAssignedTo.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
		Me.cbAssignedTo.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
		Appearance93.BackColor = System.Drawing.SystemColors.ActiveBorder
		Appearance93.BackColor2 = System.Drawing.SystemColors.ControlDark
		Appearance93.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
		Appearance93.BorderColor = System.Drawing.SystemColors.Window
		Me.cbAssignedTo.DisplayLayout.GroupByBox.Appearance = Appearance93
		Appearance94.ForeColor = System.Drawing.SystemColors.GrayText
		Me.cbAssignedTo.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance94
		Me.cbAssignedTo.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
		Appearance95.BackColor = System.Drawing.SystemColors.ControlLightLight
		Appearance95.BackColor2 = System.Drawing.SystemColors.Control
		Appearance95.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
		Appearance95.ForeColor = System.Drawing.SystemColors.GrayText
		Me.cbAssignedTo.DisplayLayout.GroupByBox.PromptAppearance = Appearance95
		Me.cbAssignedTo.DisplayLayout.MaxColScrollRegions = 1
		Me.cbAssignedTo.DisplayLayout.MaxRowScrollRegions = 1
		Appearance96.BackColor = System.Drawing.SystemColors.Window
		Appearance96.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cbAssignedTo.DisplayLayout.Override.ActiveCellAppearance = Appearance96
		Appearance97.BackColor = System.Drawing.SystemColors.Highlight
		Appearance97.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.cbAssignedTo.DisplayLayout.Override.ActiveRowAppearance = Appearance97
		Me.cbAssignedTo.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
		Me.cbAssignedTo.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
		Appearance98.BackColor = System.Drawing.SystemColors.Window
		Me.cbAssignedTo.DisplayLayout.Override.CardAreaAppearance = Appearance98
		Appearance99.BorderColor = System.Drawing.Color.Silver
		Appearance99.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
		Me.cbAssignedTo.DisplayLayout.Override.CellAppearance = Appearance99
		Me.cbAssignedTo.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
		Me.cbAssignedTo.DisplayLayout.Override.CellPadding = 0
		Appearance100.BackColor = System.Drawing.SystemColors.Control
		Appearance100.BackColor2 = System.Drawing.SystemColors.ControlDark
		Appearance100.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
		Appearance100.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
		Appearance100.BorderColor = System.Drawing.SystemColors.Window
		Me.cbAssignedTo.DisplayLayout.Override.GroupByRowAppearance = Appearance100
		Appearance101.TextHAlignAsString = "Left"
		Me.cbAssignedTo.DisplayLayout.Override.HeaderAppearance = Appearance101
		Me.cbAssignedTo.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
		Me.cbAssignedTo.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
		Appearance102.BackColor = System.Drawing.SystemColors.Window
		Appearance102.BorderColor = System.Drawing.Color.Silver
		Me.cbAssignedTo.DisplayLayout.Override.RowAppearance = Appearance102
		Me.cbAssignedTo.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
		Appearance103.BackColor = System.Drawing.SystemColors.ControlLight
		Me.cbAssignedTo.DisplayLayout.Override.TemplateAddRowAppearance = Appearance103
		Me.cbAssignedTo.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
		Me.cbAssignedTo.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
		Me.cbAssignedTo.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
		Me.cbAssignedTo.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Standard
		Me.cbAssignedTo.Location = New System.Drawing.Point(195, 76)
		Me.cbAssignedTo.Name = "cbAssignedTo"
		Me.cbAssignedTo.Size = New System.Drawing.Size(149, 22)
		Me.cbAssignedTo.TabIndex = 33
		'
		'osCheckedOutTo
		'
		Me.osCheckedOutTo.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
		ValueListItem1.DataValue = "Employee"
		ValueListItem1.DisplayText = "Employee"
		ValueListItem2.DataValue = "Company"
		ValueListItem2.DisplayText = "Company"
		Me.osCheckedOutTo.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2})
		Me.osCheckedOutTo.Location = New System.Drawing.Point(125, 72)
		Me.osCheckedOutTo.Name = "osCheckedOutTo"
		Me.osCheckedOutTo.Size = New System.Drawing.Size(77, 31)
		Me.osCheckedOutTo.TabIndex = 32
		'
		'UltraLabel12
		'
		Appearance104.ForeColor = System.Drawing.Color.Red
		Me.UltraLabel12.Appearance = Appearance104
		Me.UltraLabel12.Location = New System.Drawing.Point(9, 76)
		Me.UltraLabel12.Name = "UltraLabel12"
		Me.UltraLabel12.Size = New System.Drawing.Size(79, 23)
		Me.UltraLabel12.TabIndex = 31
		Me.UltraLabel12.Text = "Assigned To:"
		'
		'txtPO
		'
		Me.txtPO.Location = New System.Drawing.Point(126, 129)
		Me.txtPO.Name = "txtPO"
		Me.txtPO.Size = New System.Drawing.Size(218, 21)
		Me.txtPO.TabIndex = 38
		'
		'txtCost
		'
		Me.txtCost.Location = New System.Drawing.Point(126, 103)
		Me.txtCost.Name = "txtCost"
		Me.txtCost.Size = New System.Drawing.Size(218, 21)
		Me.txtCost.TabIndex = 36
		'
		'UltraLabel11
		'
		Me.UltraLabel11.Location = New System.Drawing.Point(9, 104)
		Me.UltraLabel11.Name = "UltraLabel11"
		Me.UltraLabel11.Size = New System.Drawing.Size(92, 23)
		Me.UltraLabel11.TabIndex = 35
		Me.UltraLabel11.Text = "Cost :"
		'
		'UltraLabel10
		'
		Me.UltraLabel10.Location = New System.Drawing.Point(9, 131)
		Me.UltraLabel10.Name = "UltraLabel10"
		Me.UltraLabel10.Size = New System.Drawing.Size(92, 15)
		Me.UltraLabel10.TabIndex = 37
		Me.UltraLabel10.Text = "PO # :"
		'
		'cbCondition
		'
		Me.cbCondition.Location = New System.Drawing.Point(126, 48)
		Me.cbCondition.Name = "cbCondition"
		Me.cbCondition.Size = New System.Drawing.Size(218, 21)
		Me.cbCondition.TabIndex = 30
		'
		'calCompletionDate
		'
		Me.calCompletionDate.BackColor = System.Drawing.SystemColors.Window
		Me.calCompletionDate.DateButtons.Add(UltraCalendarInfo2_DateButton1)
		Me.calCompletionDate.Location = New System.Drawing.Point(126, 23)
		Me.calCompletionDate.Name = "calCompletionDate"
		Me.calCompletionDate.NonAutoSizeHeight = 21
		Me.calCompletionDate.Size = New System.Drawing.Size(218, 21)
		Me.calCompletionDate.TabIndex = 28
		Me.calCompletionDate.Value = New Date(2009, 1, 13, 0, 0, 0, 0)
		'
		'txtDescription
		'
		Me.txtDescription.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtDescription.Location = New System.Drawing.Point(388, 40)
		Me.txtDescription.Multiline = True
		Me.txtDescription.Name = "txtDescription"
		Me.txtDescription.Size = New System.Drawing.Size(599, 136)
		Me.txtDescription.TabIndex = 43
		'
		'UltraLabel7
		'
		Me.UltraLabel7.Location = New System.Drawing.Point(388, 21)
		Me.UltraLabel7.Name = "UltraLabel7"
		Me.UltraLabel7.Size = New System.Drawing.Size(164, 23)
		Me.UltraLabel7.TabIndex = 42
		Me.UltraLabel7.Text = "Description Of Maintenance :"
		'
		'UltraLabel6
		'
		Appearance105.ForeColor = System.Drawing.Color.Red
		Me.UltraLabel6.Appearance = Appearance105
		Me.UltraLabel6.Location = New System.Drawing.Point(9, 47)
		Me.UltraLabel6.Name = "UltraLabel6"
		Me.UltraLabel6.Size = New System.Drawing.Size(92, 23)
		Me.UltraLabel6.TabIndex = 29
		Me.UltraLabel6.Text = "Condition :"
		'
		'UltraLabel5
		'
		Me.UltraLabel5.Location = New System.Drawing.Point(9, 21)
		Me.UltraLabel5.Name = "UltraLabel5"
		Me.UltraLabel5.Size = New System.Drawing.Size(39, 23)
		Me.UltraLabel5.TabIndex = 27
		Me.UltraLabel5.Text = "Date:"
		'
		'UltraExplorerBar1
		'
		Me.UltraExplorerBar1.Dock = System.Windows.Forms.DockStyle.Fill
		UltraExplorerBarItem1.Key = "Save"
		Appearance106.Image = Global.My.Resources.Resources.SelectSave
		UltraExplorerBarItem1.Settings.AppearancesLarge.Appearance = Appearance106
		UltraExplorerBarItem1.Text = "Save"
		UltraExplorerBarItem2.Key = "Export Excel"
		Appearance107.Image = Global.My.Resources.Resources.SelectReport
		UltraExplorerBarItem2.Settings.AppearancesLarge.Appearance = Appearance107
		UltraExplorerBarItem2.Text = "Export Excel"
		UltraExplorerBarGroup1.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem1, UltraExplorerBarItem2})
		UltraExplorerBarGroup1.Key = "Maintenance Entry"
		UltraExplorerBarGroup1.Text = "Maintenance Entry"
		Me.UltraExplorerBar1.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup1})
		Me.UltraExplorerBar1.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ControlContainer
		Me.UltraExplorerBar1.ImageSizeLarge = New System.Drawing.Size(60, 60)
		Me.UltraExplorerBar1.Location = New System.Drawing.Point(0, 0)
		Me.UltraExplorerBar1.Name = "UltraExplorerBar1"
		Me.UltraExplorerBar1.Size = New System.Drawing.Size(170, 626)
		Me.UltraExplorerBar1.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.Listbar
		Me.UltraExplorerBar1.TabIndex = 44
		'
		'UltraGridExcelExporter1
		'
		'
		'frmMaintenanceEntry
		'
		Me.AcceptButton = Me.btnSearch
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(1181, 630)
		Me.Controls.Add(Me.SplitContainer1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
		Me.Name = "frmMaintenanceEntry"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "frmUsersView"
		Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
		Me.SplitContainer1.Panel1.ResumeLayout(False)
		Me.SplitContainer1.Panel1.PerformLayout()
		Me.SplitContainer1.Panel2.ResumeLayout(False)
		Me.SplitContainer1.ResumeLayout(False)
		CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.UltraGroupBox2.ResumeLayout(False)
		CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.UltraGroupBox1.ResumeLayout(False)
		Me.UltraGroupBox1.PerformLayout()
		CType(Me.txtGridLocation, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.gbFilter, System.ComponentModel.ISupportInitialize).EndInit()
		Me.gbFilter.ResumeLayout(False)
		Me.gbFilter.PerformLayout()
		CType(Me.cmbZone, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmbRegion, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cbType, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cbSite, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtAsset, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cbDepartment, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cbLocation, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.gbComplete, System.ComponentModel.ISupportInitialize).EndInit()
		Me.gbComplete.ResumeLayout(False)
		Me.gbComplete.PerformLayout()
		CType(Me.txtMileage, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cbAssignedTo, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.osCheckedOutTo, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtPO, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtCost, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cbCondition, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.calCompletionDate, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtDescription, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.UltraExplorerBar1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub

End Class
