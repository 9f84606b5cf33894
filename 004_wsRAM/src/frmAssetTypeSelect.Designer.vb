<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAssetTypeSelect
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
		Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance91 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance98 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance104 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance294 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance125 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance126 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance124 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance128 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance123 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
		Dim UltraExplorerBarItem25 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
		Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim UltraExplorerBarItem26 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
		Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim UltraExplorerBarItem27 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
		Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim UltraExplorerBarItem28 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
		Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAssetTypeSelect))
		Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
		Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox()
		Me.btnSearch = New Infragistics.Win.Misc.UltraButton()
		Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel()
		Me.btnSupplier = New Infragistics.Win.Misc.UltraButton()
		Me.txtTypeName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
		Me.cbSupplier = New Infragistics.Win.UltraWinGrid.UltraCombo()
		Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
		Me.cbCategory = New Infragistics.Win.UltraWinGrid.UltraCombo()
		Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel()
		Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
		Me.btnGridStart = New Infragistics.Win.Misc.UltraButton()
		Me.btnGridFinalRecord = New Infragistics.Win.Misc.UltraButton()
		Me.txtGridLocation = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
		Me.btnGridNext = New Infragistics.Win.Misc.UltraButton()
		Me.btnGridPrevious = New Infragistics.Win.Misc.UltraButton()
		Me.dg = New Infragistics.Win.UltraWinGrid.UltraGrid()
		Me.UltraExplorerBar1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
		CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SplitContainer1.Panel1.SuspendLayout()
		Me.SplitContainer1.Panel2.SuspendLayout()
		Me.SplitContainer1.SuspendLayout()
		CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.UltraGroupBox2.SuspendLayout()
		CType(Me.txtTypeName, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cbSupplier, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cbCategory, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.UltraGroupBox1.SuspendLayout()
		CType(Me.txtGridLocation, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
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
		Me.SplitContainer1.Panel1.Controls.Add(Me.UltraGroupBox2)
		Me.SplitContainer1.Panel1.Controls.Add(Me.UltraGroupBox1)
		Me.SplitContainer1.Panel1.Controls.Add(Me.dg)
		'
		'SplitContainer1.Panel2
		'
		Me.SplitContainer1.Panel2.Controls.Add(Me.UltraExplorerBar1)
		Me.SplitContainer1.Size = New System.Drawing.Size(1000, 456)
		Me.SplitContainer1.SplitterDistance = 818
		Me.SplitContainer1.TabIndex = 16
		'
		'UltraGroupBox2
		'
		Me.UltraGroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.UltraGroupBox2.Controls.Add(Me.btnSearch)
		Me.UltraGroupBox2.Controls.Add(Me.UltraLabel2)
		Me.UltraGroupBox2.Controls.Add(Me.btnSupplier)
		Me.UltraGroupBox2.Controls.Add(Me.txtTypeName)
		Me.UltraGroupBox2.Controls.Add(Me.cbSupplier)
		Me.UltraGroupBox2.Controls.Add(Me.UltraLabel1)
		Me.UltraGroupBox2.Controls.Add(Me.cbCategory)
		Me.UltraGroupBox2.Controls.Add(Me.UltraLabel4)
		Me.UltraGroupBox2.Location = New System.Drawing.Point(10, 10)
		Me.UltraGroupBox2.Name = "UltraGroupBox2"
		Me.UltraGroupBox2.Size = New System.Drawing.Size(801, 75)
		Me.UltraGroupBox2.TabIndex = 34
		'
		'btnSearch
		'
		Me.btnSearch.Location = New System.Drawing.Point(688, 6)
		Me.btnSearch.Name = "btnSearch"
		Me.btnSearch.Size = New System.Drawing.Size(75, 36)
		Me.btnSearch.TabIndex = 4
		Me.btnSearch.Text = "Search"
		'
		'UltraLabel2
		'
		Me.UltraLabel2.Location = New System.Drawing.Point(6, 19)
		Me.UltraLabel2.Name = "UltraLabel2"
		Me.UltraLabel2.Size = New System.Drawing.Size(85, 23)
		Me.UltraLabel2.TabIndex = 16
		Me.UltraLabel2.Text = "Category:"
		'
		'btnSupplier
		'
		Me.btnSupplier.Location = New System.Drawing.Point(542, 19)
		Me.btnSupplier.Name = "btnSupplier"
		Me.btnSupplier.Size = New System.Drawing.Size(33, 23)
		Me.btnSupplier.TabIndex = 17
		Me.btnSupplier.Text = "..."
		'
		'txtTypeName
		'
		Me.txtTypeName.Location = New System.Drawing.Point(113, 46)
		Me.txtTypeName.Name = "txtTypeName"
		Me.txtTypeName.Size = New System.Drawing.Size(170, 21)
		Me.txtTypeName.TabIndex = 3
		'
		'cbSupplier
		'
		Appearance8.BackColor = System.Drawing.SystemColors.Window
		Appearance8.BorderColor = System.Drawing.SystemColors.InactiveCaption
		Me.cbSupplier.DisplayLayout.Appearance = Appearance8
		Me.cbSupplier.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
		Me.cbSupplier.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
		Appearance1.BackColor = System.Drawing.SystemColors.ActiveBorder
		Appearance1.BackColor2 = System.Drawing.SystemColors.ControlDark
		Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
		Appearance1.BorderColor = System.Drawing.SystemColors.Window
		Me.cbSupplier.DisplayLayout.GroupByBox.Appearance = Appearance1
		Appearance91.ForeColor = System.Drawing.SystemColors.GrayText
		Me.cbSupplier.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance91
		Me.cbSupplier.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
		Appearance98.BackColor = System.Drawing.SystemColors.ControlLightLight
		Appearance98.BackColor2 = System.Drawing.SystemColors.Control
		Appearance98.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
		Appearance98.ForeColor = System.Drawing.SystemColors.GrayText
		Me.cbSupplier.DisplayLayout.GroupByBox.PromptAppearance = Appearance98
		Me.cbSupplier.DisplayLayout.MaxColScrollRegions = 1
		Me.cbSupplier.DisplayLayout.MaxRowScrollRegions = 1
		Appearance104.BackColor = System.Drawing.SystemColors.Window
		Appearance104.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cbSupplier.DisplayLayout.Override.ActiveCellAppearance = Appearance104
		Appearance5.BackColor = System.Drawing.SystemColors.Highlight
		Appearance5.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.cbSupplier.DisplayLayout.Override.ActiveRowAppearance = Appearance5
		Me.cbSupplier.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
		Me.cbSupplier.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
		Appearance4.BackColor = System.Drawing.SystemColors.Window
		Me.cbSupplier.DisplayLayout.Override.CardAreaAppearance = Appearance4
		Appearance6.BorderColor = System.Drawing.Color.Silver
		Appearance6.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
		Me.cbSupplier.DisplayLayout.Override.CellAppearance = Appearance6
		Me.cbSupplier.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
		Me.cbSupplier.DisplayLayout.Override.CellPadding = 0
		Appearance2.BackColor = System.Drawing.SystemColors.Control
		Appearance2.BackColor2 = System.Drawing.SystemColors.ControlDark
		Appearance2.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
		Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
		Appearance2.BorderColor = System.Drawing.SystemColors.Window
		Me.cbSupplier.DisplayLayout.Override.GroupByRowAppearance = Appearance2
		Appearance19.TextHAlignAsString = "Left"
		Me.cbSupplier.DisplayLayout.Override.HeaderAppearance = Appearance19
		Me.cbSupplier.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
		Me.cbSupplier.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
		Appearance3.BackColor = System.Drawing.SystemColors.Window
		Appearance3.BorderColor = System.Drawing.Color.Silver
		Me.cbSupplier.DisplayLayout.Override.RowAppearance = Appearance3
		Me.cbSupplier.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
		Appearance294.BackColor = System.Drawing.SystemColors.ControlLight
		Me.cbSupplier.DisplayLayout.Override.TemplateAddRowAppearance = Appearance294
		Me.cbSupplier.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
		Me.cbSupplier.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
		Me.cbSupplier.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
		Me.cbSupplier.Location = New System.Drawing.Point(365, 18)
		Me.cbSupplier.Name = "cbSupplier"
		Me.cbSupplier.Size = New System.Drawing.Size(167, 22)
		Me.cbSupplier.TabIndex = 2
		'
		'UltraLabel1
		'
		Me.UltraLabel1.Location = New System.Drawing.Point(6, 48)
		Me.UltraLabel1.Name = "UltraLabel1"
		Me.UltraLabel1.Size = New System.Drawing.Size(85, 16)
		Me.UltraLabel1.TabIndex = 15
		Me.UltraLabel1.Text = "Type Name :"
		'
		'cbCategory
		'
		Appearance125.BackColor = System.Drawing.SystemColors.Window
		Appearance125.BorderColor = System.Drawing.SystemColors.InactiveCaption
		Me.cbCategory.DisplayLayout.Appearance = Appearance125
		Me.cbCategory.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
		Me.cbCategory.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
		Appearance126.BackColor = System.Drawing.SystemColors.ActiveBorder
		Appearance126.BackColor2 = System.Drawing.SystemColors.ControlDark
		Appearance126.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
		Appearance126.BorderColor = System.Drawing.SystemColors.Window
		Me.cbCategory.DisplayLayout.GroupByBox.Appearance = Appearance126
		Appearance124.ForeColor = System.Drawing.SystemColors.GrayText
		Me.cbCategory.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance124
		Me.cbCategory.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
		Appearance128.BackColor = System.Drawing.SystemColors.ControlLightLight
		Appearance128.BackColor2 = System.Drawing.SystemColors.Control
		Appearance128.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
		Appearance128.ForeColor = System.Drawing.SystemColors.GrayText
		Me.cbCategory.DisplayLayout.GroupByBox.PromptAppearance = Appearance128
		Me.cbCategory.DisplayLayout.MaxColScrollRegions = 1
		Me.cbCategory.DisplayLayout.MaxRowScrollRegions = 1
		Appearance123.BackColor = System.Drawing.SystemColors.Window
		Appearance123.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cbCategory.DisplayLayout.Override.ActiveCellAppearance = Appearance123
		Appearance9.BackColor = System.Drawing.SystemColors.Highlight
		Appearance9.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.cbCategory.DisplayLayout.Override.ActiveRowAppearance = Appearance9
		Me.cbCategory.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
		Me.cbCategory.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
		Appearance11.BackColor = System.Drawing.SystemColors.Window
		Me.cbCategory.DisplayLayout.Override.CardAreaAppearance = Appearance11
		Appearance13.BorderColor = System.Drawing.Color.Silver
		Appearance13.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
		Me.cbCategory.DisplayLayout.Override.CellAppearance = Appearance13
		Me.cbCategory.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
		Me.cbCategory.DisplayLayout.Override.CellPadding = 0
		Appearance12.BackColor = System.Drawing.SystemColors.Control
		Appearance12.BackColor2 = System.Drawing.SystemColors.ControlDark
		Appearance12.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
		Appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
		Appearance12.BorderColor = System.Drawing.SystemColors.Window
		Me.cbCategory.DisplayLayout.Override.GroupByRowAppearance = Appearance12
		Appearance10.TextHAlignAsString = "Left"
		Me.cbCategory.DisplayLayout.Override.HeaderAppearance = Appearance10
		Me.cbCategory.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
		Me.cbCategory.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
		Appearance15.BackColor = System.Drawing.SystemColors.Window
		Appearance15.BorderColor = System.Drawing.Color.Silver
		Me.cbCategory.DisplayLayout.Override.RowAppearance = Appearance15
		Me.cbCategory.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
		Appearance14.BackColor = System.Drawing.SystemColors.ControlLight
		Me.cbCategory.DisplayLayout.Override.TemplateAddRowAppearance = Appearance14
		Me.cbCategory.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
		Me.cbCategory.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
		Me.cbCategory.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
		Me.cbCategory.Location = New System.Drawing.Point(113, 18)
		Me.cbCategory.Name = "cbCategory"
		Me.cbCategory.Size = New System.Drawing.Size(170, 22)
		Me.cbCategory.TabIndex = 1
		'
		'UltraLabel4
		'
		Me.UltraLabel4.Location = New System.Drawing.Point(289, 19)
		Me.UltraLabel4.Name = "UltraLabel4"
		Me.UltraLabel4.Size = New System.Drawing.Size(70, 23)
		Me.UltraLabel4.TabIndex = 0
		Me.UltraLabel4.Text = "Supplier:"
		'
		'UltraGroupBox1
		'
		Me.UltraGroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.UltraGroupBox1.Controls.Add(Me.btnGridStart)
		Me.UltraGroupBox1.Controls.Add(Me.btnGridFinalRecord)
		Me.UltraGroupBox1.Controls.Add(Me.txtGridLocation)
		Me.UltraGroupBox1.Controls.Add(Me.btnGridNext)
		Me.UltraGroupBox1.Controls.Add(Me.btnGridPrevious)
		Me.UltraGroupBox1.Location = New System.Drawing.Point(10, 418)
		Me.UltraGroupBox1.Name = "UltraGroupBox1"
		Me.UltraGroupBox1.Size = New System.Drawing.Size(238, 31)
		Me.UltraGroupBox1.TabIndex = 33
		'
		'btnGridStart
		'
		Me.btnGridStart.Location = New System.Drawing.Point(7, 3)
		Me.btnGridStart.Name = "btnGridStart"
		Me.btnGridStart.Size = New System.Drawing.Size(28, 26)
		Me.btnGridStart.TabIndex = 17
		Me.btnGridStart.Text = "I<"
		'
		'btnGridFinalRecord
		'
		Me.btnGridFinalRecord.Location = New System.Drawing.Point(203, 4)
		Me.btnGridFinalRecord.Name = "btnGridFinalRecord"
		Me.btnGridFinalRecord.Size = New System.Drawing.Size(25, 26)
		Me.btnGridFinalRecord.TabIndex = 19
		Me.btnGridFinalRecord.Text = ">I"
		'
		'txtGridLocation
		'
		Me.txtGridLocation.Location = New System.Drawing.Point(70, 6)
		Me.txtGridLocation.Name = "txtGridLocation"
		Me.txtGridLocation.ReadOnly = True
		Me.txtGridLocation.Size = New System.Drawing.Size(103, 21)
		Me.txtGridLocation.TabIndex = 20
		Me.txtGridLocation.Text = "0 of 0"
		'
		'btnGridNext
		'
		Me.btnGridNext.Location = New System.Drawing.Point(179, 4)
		Me.btnGridNext.Name = "btnGridNext"
		Me.btnGridNext.Size = New System.Drawing.Size(23, 26)
		Me.btnGridNext.TabIndex = 18
		Me.btnGridNext.Text = ">"
		'
		'btnGridPrevious
		'
		Me.btnGridPrevious.Location = New System.Drawing.Point(41, 3)
		Me.btnGridPrevious.Name = "btnGridPrevious"
		Me.btnGridPrevious.Size = New System.Drawing.Size(23, 26)
		Me.btnGridPrevious.TabIndex = 16
		Me.btnGridPrevious.Text = "<"
		'
		'dg
		'
		Me.dg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
						Or System.Windows.Forms.AnchorStyles.Left) _
						Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Appearance16.BackColor = System.Drawing.SystemColors.Window
		Appearance16.BorderColor = System.Drawing.SystemColors.InactiveCaption
		Me.dg.DisplayLayout.Appearance = Appearance16
		Me.dg.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
		Me.dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
		Me.dg.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
		Appearance18.BackColor = System.Drawing.SystemColors.ActiveBorder
		Appearance18.BackColor2 = System.Drawing.SystemColors.ControlDark
		Appearance18.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
		Appearance18.BorderColor = System.Drawing.SystemColors.Window
		Me.dg.DisplayLayout.GroupByBox.Appearance = Appearance18
		Appearance17.ForeColor = System.Drawing.SystemColors.GrayText
		Me.dg.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance17
		Me.dg.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
		Appearance7.BackColor = System.Drawing.SystemColors.ControlLightLight
		Appearance7.BackColor2 = System.Drawing.SystemColors.Control
		Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
		Appearance7.ForeColor = System.Drawing.SystemColors.GrayText
		Me.dg.DisplayLayout.GroupByBox.PromptAppearance = Appearance7
		Me.dg.DisplayLayout.MaxColScrollRegions = 1
		Me.dg.DisplayLayout.MaxRowScrollRegions = 1
		Appearance24.BackColor = System.Drawing.SystemColors.Window
		Appearance24.ForeColor = System.Drawing.SystemColors.ControlText
		Me.dg.DisplayLayout.Override.ActiveCellAppearance = Appearance24
		Appearance25.BackColor = System.Drawing.SystemColors.Highlight
		Appearance25.ForeColor = System.Drawing.SystemColors.HighlightText
		Me.dg.DisplayLayout.Override.ActiveRowAppearance = Appearance25
		Me.dg.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
		Me.dg.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
		Appearance26.BackColor = System.Drawing.SystemColors.Window
		Me.dg.DisplayLayout.Override.CardAreaAppearance = Appearance26
		Appearance27.BorderColor = System.Drawing.Color.Silver
		Appearance27.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
		Me.dg.DisplayLayout.Override.CellAppearance = Appearance27
		Me.dg.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
		Me.dg.DisplayLayout.Override.CellPadding = 0
		Appearance28.BackColor = System.Drawing.SystemColors.Control
		Appearance28.BackColor2 = System.Drawing.SystemColors.ControlDark
		Appearance28.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
		Appearance28.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
		Appearance28.BorderColor = System.Drawing.SystemColors.Window
		Me.dg.DisplayLayout.Override.GroupByRowAppearance = Appearance28
		Appearance29.TextHAlignAsString = "Left"
		Me.dg.DisplayLayout.Override.HeaderAppearance = Appearance29
		Me.dg.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
		Me.dg.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
		Appearance30.BackColor = System.Drawing.SystemColors.Window
		Appearance30.BorderColor = System.Drawing.Color.Silver
		Me.dg.DisplayLayout.Override.RowAppearance = Appearance30
		Me.dg.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
		Appearance31.BackColor = System.Drawing.SystemColors.ControlLight
		Me.dg.DisplayLayout.Override.TemplateAddRowAppearance = Appearance31
		Me.dg.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
		Me.dg.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
		Me.dg.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
		Me.dg.Location = New System.Drawing.Point(10, 92)
		Me.dg.Name = "dg"
		Me.dg.Size = New System.Drawing.Size(801, 323)
		Me.dg.TabIndex = 0
		Me.dg.Text = "UltraGrid1"
		'
		'UltraExplorerBar1
		'
		Me.UltraExplorerBar1.Dock = System.Windows.Forms.DockStyle.Fill
		UltraExplorerBarItem25.Key = "Select"
		Appearance20.Image = Global.My.Resources.Resources.Select1
		UltraExplorerBarItem25.Settings.AppearancesLarge.Appearance = Appearance20
		UltraExplorerBarItem25.Text = "Select"
		UltraExplorerBarItem26.Key = "Add"
		Appearance21.Image = Global.My.Resources.Resources.SelectAdd
		UltraExplorerBarItem26.Settings.AppearancesLarge.Appearance = Appearance21
		UltraExplorerBarItem26.Text = "Add"
		UltraExplorerBarItem27.Key = "Edit"
		Appearance22.Image = Global.My.Resources.Resources.SelectEdit
		UltraExplorerBarItem27.Settings.AppearancesLarge.Appearance = Appearance22
		UltraExplorerBarItem27.Text = "Edit"
		UltraExplorerBarItem28.Key = "Exit"
		Appearance23.Image = Global.My.Resources.Resources.SelectLogout
		UltraExplorerBarItem28.Settings.AppearancesLarge.Appearance = Appearance23
		UltraExplorerBarItem28.Text = "Exit"
		UltraExplorerBarGroup1.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem25, UltraExplorerBarItem26, UltraExplorerBarItem27, UltraExplorerBarItem28})
		UltraExplorerBarGroup1.Key = "Asset Type"
		UltraExplorerBarGroup1.Text = "Asset Type"
		Me.UltraExplorerBar1.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup1})
		Me.UltraExplorerBar1.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.LargeImagesWithText
		Me.UltraExplorerBar1.ImageSizeLarge = New System.Drawing.Size(60, 60)
		Me.UltraExplorerBar1.Location = New System.Drawing.Point(0, 0)
		Me.UltraExplorerBar1.Name = "UltraExplorerBar1"
		Me.UltraExplorerBar1.Size = New System.Drawing.Size(174, 452)
		Me.UltraExplorerBar1.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.Listbar
		Me.UltraExplorerBar1.TabIndex = 1
		'
		'frmAssetTypeSelect
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(1000, 456)
		Me.ControlBox = False
		Me.Controls.Add(Me.SplitContainer1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "frmAssetTypeSelect"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Asset Type Select"
		Me.SplitContainer1.Panel1.ResumeLayout(False)
		Me.SplitContainer1.Panel2.ResumeLayout(False)
		CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.SplitContainer1.ResumeLayout(False)
		CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.UltraGroupBox2.ResumeLayout(False)
		Me.UltraGroupBox2.PerformLayout()
		CType(Me.txtTypeName, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cbSupplier, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cbCategory, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.UltraGroupBox1.ResumeLayout(False)
		Me.UltraGroupBox1.PerformLayout()
		CType(Me.txtGridLocation, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.UltraExplorerBar1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
	Friend WithEvents dg As Infragistics.Win.UltraWinGrid.UltraGrid
	Friend WithEvents cbSupplier As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents cbCategory As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents btnSearch As Infragistics.Win.Misc.UltraButton
	Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
	Friend WithEvents txtTypeName As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents btnSupplier As Infragistics.Win.Misc.UltraButton
	Friend WithEvents UltraExplorerBar1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
	Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
	Friend WithEvents btnGridStart As Infragistics.Win.Misc.UltraButton
	Friend WithEvents btnGridFinalRecord As Infragistics.Win.Misc.UltraButton
	Friend WithEvents txtGridLocation As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents btnGridNext As Infragistics.Win.Misc.UltraButton
	Friend WithEvents btnGridPrevious As Infragistics.Win.Misc.UltraButton
	Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
End Class
