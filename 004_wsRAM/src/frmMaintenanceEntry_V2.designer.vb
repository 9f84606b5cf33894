Imports Infragistics.Win.UltraWinGrid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMaintenanceEntry_V2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim DateButton1 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem5 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.tvLocationMenu = New System.Windows.Forms.TreeView()
        Me.gbFilter = New Infragistics.Win.Misc.UltraGroupBox()
        Me.chkShowAll = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.txtAssetDescription = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel()
        Me.btnSearch = New Infragistics.Win.Misc.UltraButton()
        Me.btnReadTag = New Infragistics.Win.Misc.UltraButton()
        Me.chkIsCheckedOut = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.txtAsset = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel()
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
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.dg = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.btnGridStart = New Infragistics.Win.Misc.UltraButton()
        Me.btnGridFinalRecord = New Infragistics.Win.Misc.UltraButton()
        Me.txtGridLocation = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.btnGridNext = New Infragistics.Win.Misc.UltraButton()
        Me.btnGridPrevious = New Infragistics.Win.Misc.UltraButton()
        Me.UltraExplorerBar1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.UltraGridExcelExporter1 = New Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter(Me.components)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.gbFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbFilter.SuspendLayout()
        CType(Me.chkShowAll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAssetDescription, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsCheckedOut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAsset, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.txtGridLocation, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.UltraExplorerBar1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1170, 630)
        Me.SplitContainer1.SplitterDistance = 1020
        Me.SplitContainer1.TabIndex = 2
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.tvLocationMenu)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.gbFilter)
        Me.SplitContainer2.Panel2.Controls.Add(Me.gbComplete)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lblStatus)
        Me.SplitContainer2.Panel2.Controls.Add(Me.UltraGroupBox2)
        Me.SplitContainer2.Panel2.Controls.Add(Me.UltraGroupBox1)
        Me.SplitContainer2.Size = New System.Drawing.Size(1020, 630)
        Me.SplitContainer2.SplitterDistance = 156
        Me.SplitContainer2.TabIndex = 33
        '
        'tvLocationMenu
        '
        Me.tvLocationMenu.BackColor = System.Drawing.SystemColors.Control
        Me.tvLocationMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvLocationMenu.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvLocationMenu.Location = New System.Drawing.Point(0, 0)
        Me.tvLocationMenu.Name = "tvLocationMenu"
        Me.tvLocationMenu.Size = New System.Drawing.Size(152, 626)
        Me.tvLocationMenu.TabIndex = 3
        '
        'gbFilter
        '
        Me.gbFilter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbFilter.Controls.Add(Me.chkShowAll)
        Me.gbFilter.Controls.Add(Me.txtAssetDescription)
        Me.gbFilter.Controls.Add(Me.UltraLabel4)
        Me.gbFilter.Controls.Add(Me.btnSearch)
        Me.gbFilter.Controls.Add(Me.btnReadTag)
        Me.gbFilter.Controls.Add(Me.chkIsCheckedOut)
        Me.gbFilter.Controls.Add(Me.txtAsset)
        Me.gbFilter.Controls.Add(Me.UltraLabel3)
        Me.gbFilter.Location = New System.Drawing.Point(3, 3)
        Me.gbFilter.Name = "gbFilter"
        Me.gbFilter.Size = New System.Drawing.Size(850, 80)
        Me.gbFilter.TabIndex = 0
        Me.gbFilter.Text = "Filter"
        '
        'chkShowAll
        '
        Me.chkShowAll.Location = New System.Drawing.Point(255, 20)
        Me.chkShowAll.Name = "chkShowAll"
        Me.chkShowAll.Size = New System.Drawing.Size(104, 20)
        Me.chkShowAll.TabIndex = 37
        Me.chkShowAll.Text = "Show All"
        '
        'txtAssetDescription
        '
        Me.txtAssetDescription.Location = New System.Drawing.Point(86, 46)
        Me.txtAssetDescription.Name = "txtAssetDescription"
        Me.txtAssetDescription.Size = New System.Drawing.Size(150, 21)
        Me.txtAssetDescription.TabIndex = 1
        '
        'UltraLabel4
        '
        Appearance2.TextHAlignAsString = "Right"
        Appearance2.TextVAlignAsString = "Middle"
        Me.UltraLabel4.Appearance = Appearance2
        Me.UltraLabel4.AutoSize = True
        Me.UltraLabel4.Location = New System.Drawing.Point(13, 49)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(67, 14)
        Me.UltraLabel4.TabIndex = 36
        Me.UltraLabel4.Text = "Description :"
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.Location = New System.Drawing.Point(744, 22)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(100, 30)
        Me.btnSearch.TabIndex = 16
        Me.btnSearch.Text = "Search"
        '
        'btnReadTag
        '
        Me.btnReadTag.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReadTag.Location = New System.Drawing.Point(638, 22)
        Me.btnReadTag.Name = "btnReadTag"
        Me.btnReadTag.Size = New System.Drawing.Size(100, 30)
        Me.btnReadTag.TabIndex = 17
        Me.btnReadTag.Text = "Read Tag"
        '
        'chkIsCheckedOut
        '
        Me.chkIsCheckedOut.Location = New System.Drawing.Point(255, 46)
        Me.chkIsCheckedOut.Name = "chkIsCheckedOut"
        Me.chkIsCheckedOut.Size = New System.Drawing.Size(104, 20)
        Me.chkIsCheckedOut.TabIndex = 2
        Me.chkIsCheckedOut.Text = "Is Checked Out"
        '
        'txtAsset
        '
        Me.txtAsset.Location = New System.Drawing.Point(86, 19)
        Me.txtAsset.Name = "txtAsset"
        Me.txtAsset.Size = New System.Drawing.Size(150, 21)
        Me.txtAsset.TabIndex = 0
        '
        'UltraLabel3
        '
        Appearance3.TextHAlignAsString = "Right"
        Appearance3.TextVAlignAsString = "Middle"
        Me.UltraLabel3.Appearance = Appearance3
        Me.UltraLabel3.AutoSize = True
        Me.UltraLabel3.Location = New System.Drawing.Point(41, 22)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(39, 14)
        Me.UltraLabel3.TabIndex = 12
        Me.UltraLabel3.Text = "Asset :"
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
        Me.gbComplete.Location = New System.Drawing.Point(3, 413)
        Me.gbComplete.Name = "gbComplete"
        Me.gbComplete.Size = New System.Drawing.Size(852, 203)
        Me.gbComplete.TabIndex = 26
        Me.gbComplete.Text = "Completion Information"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(323, 174)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "Kms / Hrs"
        '
        'txtMileage
        '
        Me.txtMileage.Location = New System.Drawing.Point(99, 170)
        Me.txtMileage.Name = "txtMileage"
        Me.txtMileage.Size = New System.Drawing.Size(218, 21)
        Me.txtMileage.TabIndex = 40
        '
        'UltraLabel1
        '
        Me.UltraLabel1.AutoSize = True
        Me.UltraLabel1.Location = New System.Drawing.Point(8, 173)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(84, 14)
        Me.UltraLabel1.TabIndex = 39
        Me.UltraLabel1.Text = "Mileage / Hour :"
        '
        'btnAssignedTo
        '
        Me.btnAssignedTo.Location = New System.Drawing.Point(324, 83)
        Me.btnAssignedTo.Name = "btnAssignedTo"
        Me.btnAssignedTo.Size = New System.Drawing.Size(33, 21)
        Me.btnAssignedTo.TabIndex = 34
        Me.btnAssignedTo.Text = "..."
        '
        'cbAssignedTo
        '
        Appearance50.BackColor = System.Drawing.SystemColors.Window
        Appearance50.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cbAssignedTo.DisplayLayout.Appearance = Appearance50
        Me.cbAssignedTo.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbAssignedTo.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance52.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance52.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance52.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance52.BorderColor = System.Drawing.SystemColors.Window
        Me.cbAssignedTo.DisplayLayout.GroupByBox.Appearance = Appearance52
        Appearance53.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbAssignedTo.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance53
        Me.cbAssignedTo.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance54.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance54.BackColor2 = System.Drawing.SystemColors.Control
        Appearance54.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance54.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbAssignedTo.DisplayLayout.GroupByBox.PromptAppearance = Appearance54
        Me.cbAssignedTo.DisplayLayout.MaxColScrollRegions = 1
        Me.cbAssignedTo.DisplayLayout.MaxRowScrollRegions = 1
        Appearance27.BackColor = System.Drawing.SystemColors.Window
        Appearance27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbAssignedTo.DisplayLayout.Override.ActiveCellAppearance = Appearance27
        Appearance55.BackColor = System.Drawing.SystemColors.Highlight
        Appearance55.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cbAssignedTo.DisplayLayout.Override.ActiveRowAppearance = Appearance55
        Me.cbAssignedTo.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cbAssignedTo.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance56.BackColor = System.Drawing.SystemColors.Window
        Me.cbAssignedTo.DisplayLayout.Override.CardAreaAppearance = Appearance56
        Appearance4.BorderColor = System.Drawing.Color.Silver
        Appearance4.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cbAssignedTo.DisplayLayout.Override.CellAppearance = Appearance4
        Me.cbAssignedTo.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cbAssignedTo.DisplayLayout.Override.CellPadding = 0
        Appearance10.BackColor = System.Drawing.SystemColors.Control
        Appearance10.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance10.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance10.BorderColor = System.Drawing.SystemColors.Window
        Me.cbAssignedTo.DisplayLayout.Override.GroupByRowAppearance = Appearance10
        Appearance12.TextHAlignAsString = "Left"
        Me.cbAssignedTo.DisplayLayout.Override.HeaderAppearance = Appearance12
        Me.cbAssignedTo.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cbAssignedTo.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance14.BackColor = System.Drawing.SystemColors.Window
        Appearance14.BorderColor = System.Drawing.Color.Silver
        Me.cbAssignedTo.DisplayLayout.Override.RowAppearance = Appearance14
        Me.cbAssignedTo.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance15.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cbAssignedTo.DisplayLayout.Override.TemplateAddRowAppearance = Appearance15
        Me.cbAssignedTo.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cbAssignedTo.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cbAssignedTo.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cbAssignedTo.Location = New System.Drawing.Point(168, 82)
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
        Me.osCheckedOutTo.Location = New System.Drawing.Point(98, 78)
        Me.osCheckedOutTo.Name = "osCheckedOutTo"
        Me.osCheckedOutTo.Size = New System.Drawing.Size(77, 31)
        Me.osCheckedOutTo.TabIndex = 32
        '
        'UltraLabel12
        '
        Appearance57.ForeColor = System.Drawing.Color.Red
        Me.UltraLabel12.Appearance = Appearance57
        Me.UltraLabel12.Location = New System.Drawing.Point(9, 82)
        Me.UltraLabel12.Name = "UltraLabel12"
        Me.UltraLabel12.Size = New System.Drawing.Size(79, 23)
        Me.UltraLabel12.TabIndex = 31
        Me.UltraLabel12.Text = "Assigned To:"
        '
        'txtPO
        '
        Me.txtPO.Location = New System.Drawing.Point(99, 141)
        Me.txtPO.Name = "txtPO"
        Me.txtPO.Size = New System.Drawing.Size(218, 21)
        Me.txtPO.TabIndex = 38
        '
        'txtCost
        '
        Me.txtCost.Location = New System.Drawing.Point(99, 112)
        Me.txtCost.Name = "txtCost"
        Me.txtCost.Size = New System.Drawing.Size(218, 21)
        Me.txtCost.TabIndex = 36
        '
        'UltraLabel11
        '
        Me.UltraLabel11.Location = New System.Drawing.Point(9, 113)
        Me.UltraLabel11.Name = "UltraLabel11"
        Me.UltraLabel11.Size = New System.Drawing.Size(92, 23)
        Me.UltraLabel11.TabIndex = 35
        Me.UltraLabel11.Text = "Cost :"
        '
        'UltraLabel10
        '
        Me.UltraLabel10.Location = New System.Drawing.Point(9, 143)
        Me.UltraLabel10.Name = "UltraLabel10"
        Me.UltraLabel10.Size = New System.Drawing.Size(92, 15)
        Me.UltraLabel10.TabIndex = 37
        Me.UltraLabel10.Text = "PO # :"
        '
        'cbCondition
        '
        Me.cbCondition.Location = New System.Drawing.Point(99, 51)
        Me.cbCondition.Name = "cbCondition"
        Me.cbCondition.Size = New System.Drawing.Size(218, 21)
        Me.cbCondition.TabIndex = 30
        '
        'calCompletionDate
        '
        Me.calCompletionDate.DateButtons.Add(DateButton1)
        Me.calCompletionDate.Location = New System.Drawing.Point(99, 23)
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
        Me.txtDescription.Size = New System.Drawing.Size(458, 153)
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
        Appearance58.ForeColor = System.Drawing.Color.Red
        Me.UltraLabel6.Appearance = Appearance58
        Me.UltraLabel6.Location = New System.Drawing.Point(9, 50)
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
        'lblStatus
        '
        Me.lblStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.Red
        Me.lblStatus.Location = New System.Drawing.Point(253, 379)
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
        Me.UltraGroupBox2.Location = New System.Drawing.Point(3, 89)
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.Size = New System.Drawing.Size(850, 279)
        Me.UltraGroupBox2.TabIndex = 18
        Me.UltraGroupBox2.Text = "Data Scanned"
        '
        'dg
        '
        Appearance60.BackColor = System.Drawing.SystemColors.Window
        Appearance60.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.dg.DisplayLayout.Appearance = Appearance60
        Me.dg.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.dg.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance19.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance19.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance19.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance19.BorderColor = System.Drawing.SystemColors.Window
        Me.dg.DisplayLayout.GroupByBox.Appearance = Appearance19
        Appearance20.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dg.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance20
        Me.dg.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance1.BackColor2 = System.Drawing.SystemColors.Control
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance1.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dg.DisplayLayout.GroupByBox.PromptAppearance = Appearance1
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
        Appearance11.ForeColor = System.Drawing.Color.Red
        Appearance11.TextHAlignAsString = "Left"
        Me.dg.DisplayLayout.Override.HeaderAppearance = Appearance11
        Me.dg.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.dg.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance13.BackColor = System.Drawing.SystemColors.Window
        Appearance13.BorderColor = System.Drawing.Color.Silver
        Me.dg.DisplayLayout.Override.RowAppearance = Appearance13
        Me.dg.DisplayLayout.Override.RowSelectorHeaderStyle = Infragistics.Win.UltraWinGrid.RowSelectorHeaderStyle.SeparateElement
        Me.dg.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Appearance16.BackColor = System.Drawing.SystemColors.ControlLight
        Me.dg.DisplayLayout.Override.TemplateAddRowAppearance = Appearance16
        Me.dg.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.dg.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.dg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg.Location = New System.Drawing.Point(3, 16)
        Me.dg.Name = "dg"
        Me.dg.Size = New System.Drawing.Size(844, 260)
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
        Me.UltraGroupBox1.Location = New System.Drawing.Point(3, 374)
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
        'UltraExplorerBar1
        '
        Me.UltraExplorerBar1.Dock = System.Windows.Forms.DockStyle.Fill
        UltraExplorerBarItem3.Key = "Save"
        Appearance42.Image = Global.My.Resources.Resources.SelectSave
        UltraExplorerBarItem3.Settings.AppearancesLarge.Appearance = Appearance42
        UltraExplorerBarItem3.Text = "Save"
        UltraExplorerBarItem4.Key = "Export Excel"
        Appearance43.Image = Global.My.Resources.Resources.SelectReport
        UltraExplorerBarItem4.Settings.AppearancesLarge.Appearance = Appearance43
        UltraExplorerBarItem4.Text = "Export Excel"
        UltraExplorerBarItem5.Key = "Print"
        Appearance44.Image = Global.My.Resources.Resources.SelectPrint
        UltraExplorerBarItem5.Settings.AppearancesLarge.Appearance = Appearance44
        UltraExplorerBarItem5.Text = "Print"
        UltraExplorerBarGroup1.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem3, UltraExplorerBarItem4, UltraExplorerBarItem5})
        UltraExplorerBarGroup1.Key = "Maintenance Entry"
        UltraExplorerBarGroup1.Text = "Maintenance Entry"
        Me.UltraExplorerBar1.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup1})
        Me.UltraExplorerBar1.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.LargeImagesWithTextBelow
        Me.UltraExplorerBar1.ImageSizeLarge = New System.Drawing.Size(60, 60)
        Me.UltraExplorerBar1.Location = New System.Drawing.Point(0, 0)
        Me.UltraExplorerBar1.Name = "UltraExplorerBar1"
        Me.UltraExplorerBar1.Size = New System.Drawing.Size(142, 626)
        Me.UltraExplorerBar1.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.Listbar
        Me.UltraExplorerBar1.TabIndex = 44
        '
        'UltraGridExcelExporter1
        '
        '
        'frmMaintenanceEntry_V2
        '
        Me.AcceptButton = Me.btnSearch
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1170, 630)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmMaintenanceEntry_V2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmUsersView"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.gbFilter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbFilter.ResumeLayout(False)
        Me.gbFilter.PerformLayout()
        CType(Me.chkShowAll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAssetDescription, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsCheckedOut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAsset, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        CType(Me.txtGridLocation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraExplorerBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents gbFilter As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents chkIsCheckedOut As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents btnSearch As Infragistics.Win.Misc.UltraButton
    Friend WithEvents txtAsset As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraExplorerBar1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents btnGridStart As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnGridFinalRecord As Infragistics.Win.Misc.UltraButton
    Friend WithEvents txtGridLocation As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents btnGridNext As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnGridPrevious As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnReadTag As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents gbComplete As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtMileage As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnAssignedTo As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cbAssignedTo As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents osCheckedOutTo As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents UltraLabel12 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtPO As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtCost As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel11 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel10 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cbCondition As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents calCompletionDate As Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
    Friend WithEvents txtDescription As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents dg As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UltraGridExcelExporter1 As Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents tvLocationMenu As System.Windows.Forms.TreeView
    Friend WithEvents txtAssetDescription As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents chkShowAll As Infragistics.Win.UltraWinEditors.UltraCheckEditor
End Class
