<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportConsumableTransactionsAll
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
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance76 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance87 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance93 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance103 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance135 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance138 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance140 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance108 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance131 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance132 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance133 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance136 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance137 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance139 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance102 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance134 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim DateButton1 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim DateButton2 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cmbSites = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cmbLocation = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.calTo = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo()
        Me.calFrom = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo()
        Me.osTransaction = New Infragistics.Win.UltraWinEditors.UltraOptionSet()
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel()
        Me.cbEmployee = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.btnEmployee = New Infragistics.Win.Misc.UltraButton()
        Me.UltraExplorerBar1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblLocation = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.cmbSites, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.calTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.calFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.osTransaction, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbEmployee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraExplorerBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraLabel1
        '
        Me.UltraLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UltraLabel1.Location = New System.Drawing.Point(10, 10)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(581, 58)
        Me.UltraLabel1.TabIndex = 3
        Me.UltraLabel1.Text = "Transaction Consumables Report"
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
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel6)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel5)
        Me.UltraGroupBox1.Controls.Add(Me.lblLocation)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel4)
        Me.UltraGroupBox1.Controls.Add(Me.cmbSites)
        Me.UltraGroupBox1.Controls.Add(Me.cmbLocation)
        Me.UltraGroupBox1.Controls.Add(Me.calTo)
        Me.UltraGroupBox1.Controls.Add(Me.calFrom)
        Me.UltraGroupBox1.Controls.Add(Me.osTransaction)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel2)
        Me.UltraGroupBox1.Controls.Add(Me.cbEmployee)
        Me.UltraGroupBox1.Controls.Add(Me.btnEmployee)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(10, 74)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(1003, 232)
        Me.UltraGroupBox1.TabIndex = 43
        Me.UltraGroupBox1.Text = "Filter"
        '
        'cmbSites
        '
        Me.cmbSites.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Appearance36.BackColor = System.Drawing.SystemColors.Window
        Appearance36.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmbSites.DisplayLayout.Appearance = Appearance36
        Me.cmbSites.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cmbSites.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance42.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance42.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance42.BackGradientStyle = Infragistics.Win.GradientStyle.Diagonal
        Appearance42.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbSites.DisplayLayout.GroupByBox.Appearance = Appearance42
        Appearance53.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbSites.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance53
        Me.cmbSites.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance60.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance60.BackColor2 = System.Drawing.SystemColors.Control
        Appearance60.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance60.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbSites.DisplayLayout.GroupByBox.PromptAppearance = Appearance60
        Me.cmbSites.DisplayLayout.MaxColScrollRegions = 1
        Me.cmbSites.DisplayLayout.MaxRowScrollRegions = 1
        Appearance76.BackColor = System.Drawing.SystemColors.Window
        Appearance76.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbSites.DisplayLayout.Override.ActiveCellAppearance = Appearance76
        Appearance87.BackColor = System.Drawing.SystemColors.Highlight
        Appearance87.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmbSites.DisplayLayout.Override.ActiveRowAppearance = Appearance87
        Me.cmbSites.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cmbSites.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance93.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSites.DisplayLayout.Override.CardAreaAppearance = Appearance93
        Appearance103.BorderColor = System.Drawing.Color.Silver
        Appearance103.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cmbSites.DisplayLayout.Override.CellAppearance = Appearance103
        Me.cmbSites.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cmbSites.DisplayLayout.Override.CellPadding = 0
        Appearance135.BackColor = System.Drawing.SystemColors.Control
        Appearance135.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance135.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance135.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance135.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbSites.DisplayLayout.Override.GroupByRowAppearance = Appearance135
        Appearance138.TextHAlignAsString = "Left"
        Me.cmbSites.DisplayLayout.Override.HeaderAppearance = Appearance138
        Me.cmbSites.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cmbSites.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance140.BackColor = System.Drawing.SystemColors.Window
        Appearance140.BorderColor = System.Drawing.Color.Silver
        Me.cmbSites.DisplayLayout.Override.RowAppearance = Appearance140
        Me.cmbSites.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance108.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmbSites.DisplayLayout.Override.TemplateAddRowAppearance = Appearance108
        Me.cmbSites.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cmbSites.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cmbSites.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cmbSites.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.[Default]
        Me.cmbSites.Location = New System.Drawing.Point(97, 77)
        Me.cmbSites.Name = "cmbSites"
        Me.cmbSites.Size = New System.Drawing.Size(211, 22)
        Me.cmbSites.TabIndex = 3
        '
        'cmbLocation
        '
        Me.cmbLocation.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Appearance62.BackColor = System.Drawing.SystemColors.Window
        Appearance62.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmbLocation.DisplayLayout.Appearance = Appearance62
        Me.cmbLocation.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cmbLocation.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance68.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance68.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance68.BackGradientStyle = Infragistics.Win.GradientStyle.Diagonal
        Appearance68.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbLocation.DisplayLayout.GroupByBox.Appearance = Appearance68
        Appearance69.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbLocation.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance69
        Me.cmbLocation.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance70.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance70.BackColor2 = System.Drawing.SystemColors.Control
        Appearance70.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance70.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbLocation.DisplayLayout.GroupByBox.PromptAppearance = Appearance70
        Me.cmbLocation.DisplayLayout.MaxColScrollRegions = 1
        Me.cmbLocation.DisplayLayout.MaxRowScrollRegions = 1
        Appearance131.BackColor = System.Drawing.SystemColors.Window
        Appearance131.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbLocation.DisplayLayout.Override.ActiveCellAppearance = Appearance131
        Appearance132.BackColor = System.Drawing.SystemColors.Highlight
        Appearance132.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmbLocation.DisplayLayout.Override.ActiveRowAppearance = Appearance132
        Me.cmbLocation.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cmbLocation.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance133.BackColor = System.Drawing.SystemColors.Window
        Me.cmbLocation.DisplayLayout.Override.CardAreaAppearance = Appearance133
        Appearance136.BorderColor = System.Drawing.Color.Silver
        Appearance136.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cmbLocation.DisplayLayout.Override.CellAppearance = Appearance136
        Me.cmbLocation.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cmbLocation.DisplayLayout.Override.CellPadding = 0
        Appearance137.BackColor = System.Drawing.SystemColors.Control
        Appearance137.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance137.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance137.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance137.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbLocation.DisplayLayout.Override.GroupByRowAppearance = Appearance137
        Appearance139.TextHAlignAsString = "Left"
        Me.cmbLocation.DisplayLayout.Override.HeaderAppearance = Appearance139
        Me.cmbLocation.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cmbLocation.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance102.BackColor = System.Drawing.SystemColors.Window
        Appearance102.BorderColor = System.Drawing.Color.Silver
        Me.cmbLocation.DisplayLayout.Override.RowAppearance = Appearance102
        Me.cmbLocation.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance134.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmbLocation.DisplayLayout.Override.TemplateAddRowAppearance = Appearance134
        Me.cmbLocation.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cmbLocation.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cmbLocation.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cmbLocation.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.[Default]
        Me.cmbLocation.Location = New System.Drawing.Point(97, 105)
        Me.cmbLocation.Name = "cmbLocation"
        Me.cmbLocation.Size = New System.Drawing.Size(211, 22)
        Me.cmbLocation.TabIndex = 4
        '
        'calTo
        '
        Me.calTo.BackColor = System.Drawing.SystemColors.Window
        Me.calTo.DateButtons.Add(DateButton1)
        Me.calTo.Location = New System.Drawing.Point(209, 22)
        Me.calTo.Name = "calTo"
        Me.calTo.NonAutoSizeHeight = 21
        Me.calTo.Size = New System.Drawing.Size(99, 21)
        Me.calTo.TabIndex = 1
        Me.calTo.Value = New Date(2011, 1, 5, 0, 0, 0, 0)
        '
        'calFrom
        '
        Me.calFrom.BackColor = System.Drawing.SystemColors.Window
        Me.calFrom.DateButtons.Add(DateButton2)
        Me.calFrom.Location = New System.Drawing.Point(97, 22)
        Me.calFrom.Name = "calFrom"
        Me.calFrom.NonAutoSizeHeight = 21
        Me.calFrom.Size = New System.Drawing.Size(99, 21)
        Me.calFrom.TabIndex = 0
        Me.calFrom.Value = New Date(2011, 1, 5, 0, 0, 0, 0)
        '
        'osTransaction
        '
        ValueListItem1.DataValue = "All"
        ValueListItem1.DisplayText = "All"
        ValueListItem2.DataValue = "Show Check In"
        ValueListItem2.DisplayText = "Show Check In"
        ValueListItem3.DataValue = "Show Check Out"
        ValueListItem3.DisplayText = "Show Check Out"
        Me.osTransaction.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2, ValueListItem3})
        Me.osTransaction.ItemSpacingVertical = 5
        Me.osTransaction.Location = New System.Drawing.Point(496, 18)
        Me.osTransaction.Name = "osTransaction"
        Me.osTransaction.Size = New System.Drawing.Size(150, 64)
        Me.osTransaction.TabIndex = 5
        '
        'UltraLabel2
        '
        Appearance54.TextVAlignAsString = "Middle"
        Me.UltraLabel2.Appearance = Appearance54
        Me.UltraLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.UltraLabel2.Location = New System.Drawing.Point(14, 187)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(671, 23)
        Me.UltraLabel2.TabIndex = 37
        Me.UltraLabel2.Text = "Make a Selection above or simply click open to generate"
        '
        'cbEmployee
        '
        Me.cbEmployee.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cbEmployee.DisplayLayout.Appearance = Appearance1
        Me.cbEmployee.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbEmployee.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance10.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance10.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.Diagonal
        Appearance10.BorderColor = System.Drawing.SystemColors.Window
        Me.cbEmployee.DisplayLayout.GroupByBox.Appearance = Appearance10
        Appearance11.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbEmployee.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance11
        Me.cbEmployee.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance37.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance37.BackColor2 = System.Drawing.SystemColors.Control
        Appearance37.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance37.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbEmployee.DisplayLayout.GroupByBox.PromptAppearance = Appearance37
        Me.cbEmployee.DisplayLayout.MaxColScrollRegions = 1
        Me.cbEmployee.DisplayLayout.MaxRowScrollRegions = 1
        Appearance39.BackColor = System.Drawing.SystemColors.Window
        Appearance39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbEmployee.DisplayLayout.Override.ActiveCellAppearance = Appearance39
        Appearance3.BackColor = System.Drawing.SystemColors.Highlight
        Appearance3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cbEmployee.DisplayLayout.Override.ActiveRowAppearance = Appearance3
        Me.cbEmployee.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cbEmployee.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance8.BackColor = System.Drawing.SystemColors.Window
        Me.cbEmployee.DisplayLayout.Override.CardAreaAppearance = Appearance8
        Appearance14.BorderColor = System.Drawing.Color.Silver
        Appearance14.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cbEmployee.DisplayLayout.Override.CellAppearance = Appearance14
        Me.cbEmployee.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cbEmployee.DisplayLayout.Override.CellPadding = 0
        Appearance15.BackColor = System.Drawing.SystemColors.Control
        Appearance15.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance15.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance15.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance15.BorderColor = System.Drawing.SystemColors.Window
        Me.cbEmployee.DisplayLayout.Override.GroupByRowAppearance = Appearance15
        Appearance16.TextHAlignAsString = "Left"
        Me.cbEmployee.DisplayLayout.Override.HeaderAppearance = Appearance16
        Me.cbEmployee.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cbEmployee.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance38.BackColor = System.Drawing.SystemColors.Window
        Appearance38.BorderColor = System.Drawing.Color.Silver
        Me.cbEmployee.DisplayLayout.Override.RowAppearance = Appearance38
        Me.cbEmployee.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance43.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cbEmployee.DisplayLayout.Override.TemplateAddRowAppearance = Appearance43
        Me.cbEmployee.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cbEmployee.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cbEmployee.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cbEmployee.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.[Default]
        Me.cbEmployee.Location = New System.Drawing.Point(97, 49)
        Me.cbEmployee.Name = "cbEmployee"
        Me.cbEmployee.Size = New System.Drawing.Size(211, 22)
        Me.cbEmployee.TabIndex = 2
        '
        'btnEmployee
        '
        Me.btnEmployee.Location = New System.Drawing.Point(314, 49)
        Me.btnEmployee.Name = "btnEmployee"
        Me.btnEmployee.Size = New System.Drawing.Size(33, 22)
        Me.btnEmployee.TabIndex = 6
        Me.btnEmployee.Text = "..."
        '
        'UltraExplorerBar1
        '
        Me.UltraExplorerBar1.Dock = System.Windows.Forms.DockStyle.Fill
        UltraExplorerBarItem2.Key = "Open"
        Appearance2.Image = Global.My.Resources.Resources.SelectReport
        UltraExplorerBarItem2.Settings.AppearancesLarge.Appearance = Appearance2
        UltraExplorerBarItem2.Text = "Open"
        UltraExplorerBarGroup2.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem2})
        UltraExplorerBarGroup2.Key = "Check Out Reports"
        UltraExplorerBarGroup2.Text = "Check Out Reports"
        Me.UltraExplorerBar1.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup2})
        Me.UltraExplorerBar1.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.LargeImagesWithTextBelow
        Me.UltraExplorerBar1.ImageSizeLarge = New System.Drawing.Size(60, 60)
        Me.UltraExplorerBar1.Location = New System.Drawing.Point(0, 0)
        Me.UltraExplorerBar1.Name = "UltraExplorerBar1"
        Me.UltraExplorerBar1.Size = New System.Drawing.Size(142, 626)
        Me.UltraExplorerBar1.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.Listbar
        Me.UltraExplorerBar1.TabIndex = 1
        '
        'UltraLabel6
        '
        Appearance4.TextHAlignAsString = "Right"
        Appearance4.TextVAlignAsString = "Middle"
        Me.UltraLabel6.Appearance = Appearance4
        Me.UltraLabel6.Location = New System.Drawing.Point(14, 20)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(77, 23)
        Me.UltraLabel6.TabIndex = 61
        Me.UltraLabel6.Text = "Date Range :"
        '
        'UltraLabel5
        '
        Appearance5.TextHAlignAsString = "Right"
        Appearance5.TextVAlignAsString = "Middle"
        Me.UltraLabel5.Appearance = Appearance5
        Me.UltraLabel5.Location = New System.Drawing.Point(14, 75)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(77, 23)
        Me.UltraLabel5.TabIndex = 60
        Me.UltraLabel5.Text = "Site :"
        '
        'lblLocation
        '
        Appearance6.TextHAlignAsString = "Right"
        Appearance6.TextVAlignAsString = "Middle"
        Me.lblLocation.Appearance = Appearance6
        Me.lblLocation.Location = New System.Drawing.Point(14, 104)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(77, 23)
        Me.lblLocation.TabIndex = 59
        Me.lblLocation.Text = "Location 1 :"
        '
        'UltraLabel4
        '
        Appearance7.TextHAlignAsString = "Right"
        Appearance7.TextVAlignAsString = "Middle"
        Me.UltraLabel4.Appearance = Appearance7
        Me.UltraLabel4.Location = New System.Drawing.Point(14, 47)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(77, 23)
        Me.UltraLabel4.TabIndex = 58
        Me.UltraLabel4.Text = "Employee :"
        '
        'frmReportConsumableTransactionsAll
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1170, 630)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmReportConsumableTransactionsAll"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmUsersView"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        CType(Me.cmbSites, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbLocation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.calTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.calFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.osTransaction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbEmployee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraExplorerBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents cbEmployee As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents btnEmployee As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraExplorerBar1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents osTransaction As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents calTo As Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
    Friend WithEvents calFrom As Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
    Friend WithEvents cmbLocation As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents cmbSites As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblLocation As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
End Class
