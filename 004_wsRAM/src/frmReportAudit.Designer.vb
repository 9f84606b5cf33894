<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportAudit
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
        Dim DateButton1 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim DateButton2 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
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
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.lblLocation = New Infragistics.Win.Misc.UltraLabel()
        Me.calTo = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo()
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel()
        Me.calFrom = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo()
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel49 = New Infragistics.Win.Misc.UltraLabel()
        Me.cbSite = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.btnSite = New Infragistics.Win.Misc.UltraButton()
        Me.btnLocation = New Infragistics.Win.Misc.UltraButton()
        Me.cbLocation = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.osAudit = New Infragistics.Win.UltraWinEditors.UltraOptionSet()
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel()
        Me.cbAsset = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.btnAsset = New Infragistics.Win.Misc.UltraButton()
        Me.UltraExplorerBar1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.calTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.calFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbSite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.osAudit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbAsset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraExplorerBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraLabel1
        '
        Me.UltraLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(10, 10)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(262, 58)
        Me.UltraLabel1.TabIndex = 3
        Me.UltraLabel1.Text = "Audit Reports"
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.UltraGroupBox1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.UltraLabel1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.UltraExplorerBar1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1170, 630)
        Me.SplitContainer1.SplitterDistance = 1020
        Me.SplitContainer1.TabIndex = 2
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UltraGroupBox1.Controls.Add(Me.lblLocation)
        Me.UltraGroupBox1.Controls.Add(Me.calTo)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel4)
        Me.UltraGroupBox1.Controls.Add(Me.calFrom)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel3)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel49)
        Me.UltraGroupBox1.Controls.Add(Me.cbSite)
        Me.UltraGroupBox1.Controls.Add(Me.btnSite)
        Me.UltraGroupBox1.Controls.Add(Me.btnLocation)
        Me.UltraGroupBox1.Controls.Add(Me.cbLocation)
        Me.UltraGroupBox1.Controls.Add(Me.osAudit)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel2)
        Me.UltraGroupBox1.Controls.Add(Me.cbAsset)
        Me.UltraGroupBox1.Controls.Add(Me.btnAsset)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(10, 74)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(1003, 185)
        Me.UltraGroupBox1.TabIndex = 42
        Me.UltraGroupBox1.Text = "Filter"
        '
        'lblLocation
        '
        Appearance10.TextHAlignAsString = "Right"
        Appearance10.TextVAlignAsString = "Middle"
        Me.lblLocation.Appearance = Appearance10
        Me.lblLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblLocation.Location = New System.Drawing.Point(13, 110)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(113, 23)
        Me.lblLocation.TabIndex = 62
        Me.lblLocation.Text = "Location :"
        '
        'calTo
        '
        Me.calTo.BackColor = System.Drawing.SystemColors.Window
        Me.calTo.DateButtons.Add(DateButton1)
        Me.calTo.Location = New System.Drawing.Point(237, 27)
        Me.calTo.Name = "calTo"
        Me.calTo.NonAutoSizeHeight = 21
        Me.calTo.Size = New System.Drawing.Size(99, 21)
        Me.calTo.TabIndex = 49
        Me.calTo.Value = New Date(2011, 1, 5, 0, 0, 0, 0)
        '
        'UltraLabel4
        '
        Appearance12.TextHAlignAsString = "Right"
        Appearance12.TextVAlignAsString = "Middle"
        Me.UltraLabel4.Appearance = Appearance12
        Me.UltraLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.UltraLabel4.Location = New System.Drawing.Point(64, 82)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(62, 23)
        Me.UltraLabel4.TabIndex = 61
        Me.UltraLabel4.Text = "Site :"
        '
        'calFrom
        '
        Me.calFrom.BackColor = System.Drawing.SystemColors.Window
        Me.calFrom.DateButtons.Add(DateButton2)
        Me.calFrom.Location = New System.Drawing.Point(132, 27)
        Me.calFrom.Name = "calFrom"
        Me.calFrom.NonAutoSizeHeight = 21
        Me.calFrom.Size = New System.Drawing.Size(99, 21)
        Me.calFrom.TabIndex = 48
        Me.calFrom.Value = New Date(2011, 1, 5, 0, 0, 0, 0)
        '
        'UltraLabel3
        '
        Appearance1.TextHAlignAsString = "Right"
        Appearance1.TextVAlignAsString = "Middle"
        Me.UltraLabel3.Appearance = Appearance1
        Me.UltraLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.UltraLabel3.Location = New System.Drawing.Point(64, 54)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(62, 23)
        Me.UltraLabel3.TabIndex = 60
        Me.UltraLabel3.Text = "Asset No :"
        '
        'UltraLabel49
        '
        Appearance2.TextHAlignAsString = "Right"
        Appearance2.TextVAlignAsString = "Middle"
        Me.UltraLabel49.Appearance = Appearance2
        Me.UltraLabel49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.UltraLabel49.Location = New System.Drawing.Point(26, 27)
        Me.UltraLabel49.Name = "UltraLabel49"
        Me.UltraLabel49.Size = New System.Drawing.Size(100, 23)
        Me.UltraLabel49.TabIndex = 59
        Me.UltraLabel49.Text = "Date Range :"
        '
        'cbSite
        '
        Me.cbSite.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Appearance13.BackColor = System.Drawing.SystemColors.Window
        Appearance13.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cbSite.DisplayLayout.Appearance = Appearance13
        Me.cbSite.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbSite.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance14.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance14.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.[Vertical]
        Appearance14.BorderColor = System.Drawing.SystemColors.Window
        Me.cbSite.DisplayLayout.GroupByBox.Appearance = Appearance14
        Appearance15.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbSite.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance15
        Me.cbSite.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance16.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance16.BackColor2 = System.Drawing.SystemColors.Control
        Appearance16.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance16.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbSite.DisplayLayout.GroupByBox.PromptAppearance = Appearance16
        Me.cbSite.DisplayLayout.MaxColScrollRegions = 1
        Me.cbSite.DisplayLayout.MaxRowScrollRegions = 1
        Appearance17.BackColor = System.Drawing.SystemColors.Window
        Appearance17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbSite.DisplayLayout.Override.ActiveCellAppearance = Appearance17
        Appearance18.BackColor = System.Drawing.SystemColors.Highlight
        Appearance18.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cbSite.DisplayLayout.Override.ActiveRowAppearance = Appearance18
        Me.cbSite.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cbSite.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance3.BackColor = System.Drawing.SystemColors.Window
        Me.cbSite.DisplayLayout.Override.CardAreaAppearance = Appearance3
        Appearance20.BorderColor = System.Drawing.Color.Silver
        Appearance20.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cbSite.DisplayLayout.Override.CellAppearance = Appearance20
        Me.cbSite.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cbSite.DisplayLayout.Override.CellPadding = 0
        Appearance21.BackColor = System.Drawing.SystemColors.Control
        Appearance21.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance21.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance21.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance21.BorderColor = System.Drawing.SystemColors.Window
        Me.cbSite.DisplayLayout.Override.GroupByRowAppearance = Appearance21
        Appearance22.TextHAlignAsString = "Left"
        Me.cbSite.DisplayLayout.Override.HeaderAppearance = Appearance22
        Me.cbSite.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cbSite.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance23.BackColor = System.Drawing.SystemColors.Window
        Appearance23.BorderColor = System.Drawing.Color.Silver
        Me.cbSite.DisplayLayout.Override.RowAppearance = Appearance23
        Me.cbSite.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance24.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cbSite.DisplayLayout.Override.TemplateAddRowAppearance = Appearance24
        Me.cbSite.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cbSite.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cbSite.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cbSite.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.[Default]
        Me.cbSite.Location = New System.Drawing.Point(132, 82)
        Me.cbSite.Name = "cbSite"
        Me.cbSite.Size = New System.Drawing.Size(204, 22)
        Me.cbSite.TabIndex = 41
        '
        'btnSite
        '
        Me.btnSite.Location = New System.Drawing.Point(342, 82)
        Me.btnSite.Name = "btnSite"
        Me.btnSite.Size = New System.Drawing.Size(33, 22)
        Me.btnSite.TabIndex = 42
        Me.btnSite.Text = "..."
        '
        'btnLocation
        '
        Me.btnLocation.Location = New System.Drawing.Point(342, 110)
        Me.btnLocation.Name = "btnLocation"
        Me.btnLocation.Size = New System.Drawing.Size(33, 22)
        Me.btnLocation.TabIndex = 44
        Me.btnLocation.Text = "..."
        '
        'cbLocation
        '
        Me.cbLocation.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Appearance25.BackColor = System.Drawing.SystemColors.Window
        Appearance25.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cbLocation.DisplayLayout.Appearance = Appearance25
        Me.cbLocation.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbLocation.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance4.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance4.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.[Vertical]
        Appearance4.BorderColor = System.Drawing.SystemColors.Window
        Me.cbLocation.DisplayLayout.GroupByBox.Appearance = Appearance4
        Appearance27.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbLocation.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance27
        Me.cbLocation.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance28.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance28.BackColor2 = System.Drawing.SystemColors.Control
        Appearance28.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance28.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbLocation.DisplayLayout.GroupByBox.PromptAppearance = Appearance28
        Me.cbLocation.DisplayLayout.MaxColScrollRegions = 1
        Me.cbLocation.DisplayLayout.MaxRowScrollRegions = 1
        Appearance30.BackColor = System.Drawing.SystemColors.Window
        Appearance30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbLocation.DisplayLayout.Override.ActiveCellAppearance = Appearance30
        Appearance31.BackColor = System.Drawing.SystemColors.Highlight
        Appearance31.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cbLocation.DisplayLayout.Override.ActiveRowAppearance = Appearance31
        Me.cbLocation.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cbLocation.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance32.BackColor = System.Drawing.SystemColors.Window
        Me.cbLocation.DisplayLayout.Override.CardAreaAppearance = Appearance32
        Appearance33.BorderColor = System.Drawing.Color.Silver
        Appearance33.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cbLocation.DisplayLayout.Override.CellAppearance = Appearance33
        Me.cbLocation.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cbLocation.DisplayLayout.Override.CellPadding = 0
        Appearance34.BackColor = System.Drawing.SystemColors.Control
        Appearance34.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance34.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance34.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance34.BorderColor = System.Drawing.SystemColors.Window
        Me.cbLocation.DisplayLayout.Override.GroupByRowAppearance = Appearance34
        Appearance35.TextHAlignAsString = "Left"
        Me.cbLocation.DisplayLayout.Override.HeaderAppearance = Appearance35
        Me.cbLocation.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cbLocation.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance36.BackColor = System.Drawing.SystemColors.Window
        Appearance36.BorderColor = System.Drawing.Color.Silver
        Me.cbLocation.DisplayLayout.Override.RowAppearance = Appearance36
        Me.cbLocation.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance37.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cbLocation.DisplayLayout.Override.TemplateAddRowAppearance = Appearance37
        Me.cbLocation.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cbLocation.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cbLocation.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cbLocation.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.[Default]
        Me.cbLocation.Location = New System.Drawing.Point(132, 110)
        Me.cbLocation.Name = "cbLocation"
        Me.cbLocation.Size = New System.Drawing.Size(204, 22)
        Me.cbLocation.TabIndex = 43
        '
        'osAudit
        '
        ValueListItem1.DataValue = "All"
        ValueListItem1.DisplayText = "All"
        ValueListItem2.DataValue = "Show Missing"
        ValueListItem2.DisplayText = "Show Missing"
        ValueListItem3.DataValue = "Show Found"
        ValueListItem3.DisplayText = "Show Found"
        ValueListItem4.DataValue = "Show Wrong Location"
        ValueListItem4.DisplayText = "Show Wrong Location"
        Me.osAudit.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2, ValueListItem3, ValueListItem4})
        Me.osAudit.ItemSpacingVertical = 5
        Me.osAudit.Location = New System.Drawing.Point(471, 27)
        Me.osAudit.Name = "osAudit"
        Me.osAudit.Size = New System.Drawing.Size(323, 81)
        Me.osAudit.TabIndex = 40
        '
        'UltraLabel2
        '
        Me.UltraLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.UltraLabel2.Location = New System.Drawing.Point(13, 156)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(323, 23)
        Me.UltraLabel2.TabIndex = 37
        Me.UltraLabel2.Text = "Make a Selection above or simply click open to generate"
        '
        'cbAsset
        '
        Me.cbAsset.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Appearance38.BackColor = System.Drawing.SystemColors.Window
        Appearance38.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cbAsset.DisplayLayout.Appearance = Appearance38
        Me.cbAsset.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbAsset.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance39.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance39.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance39.BackGradientStyle = Infragistics.Win.GradientStyle.[Vertical]
        Appearance39.BorderColor = System.Drawing.SystemColors.Window
        Me.cbAsset.DisplayLayout.GroupByBox.Appearance = Appearance39
        Appearance40.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbAsset.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance40
        Me.cbAsset.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance41.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance41.BackColor2 = System.Drawing.SystemColors.Control
        Appearance41.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance41.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbAsset.DisplayLayout.GroupByBox.PromptAppearance = Appearance41
        Me.cbAsset.DisplayLayout.MaxColScrollRegions = 1
        Me.cbAsset.DisplayLayout.MaxRowScrollRegions = 1
        Appearance42.BackColor = System.Drawing.SystemColors.Window
        Appearance42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbAsset.DisplayLayout.Override.ActiveCellAppearance = Appearance42
        Appearance43.BackColor = System.Drawing.SystemColors.Highlight
        Appearance43.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cbAsset.DisplayLayout.Override.ActiveRowAppearance = Appearance43
        Me.cbAsset.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cbAsset.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance44.BackColor = System.Drawing.SystemColors.Window
        Me.cbAsset.DisplayLayout.Override.CardAreaAppearance = Appearance44
        Appearance45.BorderColor = System.Drawing.Color.Silver
        Appearance45.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cbAsset.DisplayLayout.Override.CellAppearance = Appearance45
        Me.cbAsset.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cbAsset.DisplayLayout.Override.CellPadding = 0
        Appearance46.BackColor = System.Drawing.SystemColors.Control
        Appearance46.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance46.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance46.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance46.BorderColor = System.Drawing.SystemColors.Window
        Me.cbAsset.DisplayLayout.Override.GroupByRowAppearance = Appearance46
        Appearance47.TextHAlignAsString = "Left"
        Me.cbAsset.DisplayLayout.Override.HeaderAppearance = Appearance47
        Me.cbAsset.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cbAsset.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance48.BackColor = System.Drawing.SystemColors.Window
        Appearance48.BorderColor = System.Drawing.Color.Silver
        Me.cbAsset.DisplayLayout.Override.RowAppearance = Appearance48
        Me.cbAsset.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance49.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cbAsset.DisplayLayout.Override.TemplateAddRowAppearance = Appearance49
        Me.cbAsset.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cbAsset.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cbAsset.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cbAsset.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.[Default]
        Me.cbAsset.Location = New System.Drawing.Point(132, 54)
        Me.cbAsset.Name = "cbAsset"
        Me.cbAsset.Size = New System.Drawing.Size(204, 22)
        Me.cbAsset.TabIndex = 3
        '
        'btnAsset
        '
        Me.btnAsset.Location = New System.Drawing.Point(342, 54)
        Me.btnAsset.Name = "btnAsset"
        Me.btnAsset.Size = New System.Drawing.Size(33, 22)
        Me.btnAsset.TabIndex = 4
        Me.btnAsset.Text = "..."
        '
        'UltraExplorerBar1
        '
        Me.UltraExplorerBar1.Dock = System.Windows.Forms.DockStyle.Fill
        UltraExplorerBarItem1.Key = "Open"
        Appearance51.Image = Global.My.Resources.Resources.SelectReport
        UltraExplorerBarItem1.Settings.AppearancesLarge.Appearance = Appearance51
        UltraExplorerBarItem1.Text = "Open"
        UltraExplorerBarGroup1.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem1})
        UltraExplorerBarGroup1.Key = "Audit Report"
        UltraExplorerBarGroup1.Text = "Audit Report"
        Me.UltraExplorerBar1.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup1})
        Me.UltraExplorerBar1.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.LargeImagesWithText
        Me.UltraExplorerBar1.ImageSizeLarge = New System.Drawing.Size(60, 60)
        Me.UltraExplorerBar1.Location = New System.Drawing.Point(0, 0)
        Me.UltraExplorerBar1.Name = "UltraExplorerBar1"
        Me.UltraExplorerBar1.Size = New System.Drawing.Size(142, 626)
        Me.UltraExplorerBar1.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.Listbar
        Me.UltraExplorerBar1.TabIndex = 1
        '
        'frmReportAudit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1170, 630)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmReportAudit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmUsersView"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        CType(Me.calTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.calFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbSite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbLocation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.osAudit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbAsset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraExplorerBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents UltraExplorerBar1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents cbAsset As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents btnAsset As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents osAudit As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents cbSite As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents btnSite As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnLocation As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cbLocation As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents calTo As Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
    Friend WithEvents calFrom As Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
    Friend WithEvents UltraLabel49 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblLocation As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
End Class
