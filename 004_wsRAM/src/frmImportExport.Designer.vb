<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportExport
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
        Dim Appearance77 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance76 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance73 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance75 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance74 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance121 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18003 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18004 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18005 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18006 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18001 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18008 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18007 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18009 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance18010 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup9 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem14 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportExport))
        Dim UltraExplorerBarItem15 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem16 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance119 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarGroup10 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup()
        Dim UltraExplorerBarItem9 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance110 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem10 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance109 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem11 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance114 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem12 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance112 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem13 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance118 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraExplorerBarItem18 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem()
        Dim Appearance120 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.txtLocation = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.UltraGroupBox4 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.btnGridStart = New Infragistics.Win.Misc.UltraButton()
        Me.btnGridFinalRecord = New Infragistics.Win.Misc.UltraButton()
        Me.txtGridLocation = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.btnGridNext = New Infragistics.Win.Misc.UltraButton()
        Me.btnGridPrevious = New Infragistics.Win.Misc.UltraButton()
        Me.UltraGroupBox3 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.lblSummary = New System.Windows.Forms.Label()
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.dg = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.lblCompany = New System.Windows.Forms.Label()
        Me.cmbCompany = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.lblType = New System.Windows.Forms.Label()
        Me.cmbType = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.btnBrowse = New Infragistics.Win.Misc.UltraButton()
        Me.UltraExplorerBar1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.UltraGridExcelExporter1 = New Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        CType(Me.txtLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox4.SuspendLayout()
        CType(Me.txtGridLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox3.SuspendLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.cmbCompany, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraExplorerBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtLocation
        '
        Me.txtLocation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLocation.Location = New System.Drawing.Point(101, 32)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Size = New System.Drawing.Size(551, 21)
        Me.txtLocation.TabIndex = 1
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
        Me.SplitContainer1.Panel1.Controls.Add(Me.UltraGroupBox4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.UltraGroupBox3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.UltraGroupBox2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.UltraGroupBox1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.UltraExplorerBar1)
        Me.SplitContainer1.Size = New System.Drawing.Size(883, 659)
        Me.SplitContainer1.SplitterDistance = 749
        Me.SplitContainer1.TabIndex = 2
        '
        'UltraGroupBox4
        '
        Me.UltraGroupBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.UltraGroupBox4.Controls.Add(Me.btnGridStart)
        Me.UltraGroupBox4.Controls.Add(Me.btnGridFinalRecord)
        Me.UltraGroupBox4.Controls.Add(Me.txtGridLocation)
        Me.UltraGroupBox4.Controls.Add(Me.btnGridNext)
        Me.UltraGroupBox4.Controls.Add(Me.btnGridPrevious)
        Me.UltraGroupBox4.Location = New System.Drawing.Point(3, 612)
        Me.UltraGroupBox4.Name = "UltraGroupBox4"
        Me.UltraGroupBox4.Size = New System.Drawing.Size(238, 33)
        Me.UltraGroupBox4.TabIndex = 22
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
        'UltraGroupBox3
        '
        Me.UltraGroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UltraGroupBox3.Controls.Add(Me.lblSummary)
        Me.UltraGroupBox3.Location = New System.Drawing.Point(3, 126)
        Me.UltraGroupBox3.Name = "UltraGroupBox3"
        Me.UltraGroupBox3.Size = New System.Drawing.Size(739, 95)
        Me.UltraGroupBox3.TabIndex = 19
        Me.UltraGroupBox3.Text = "Summary"
        '
        'lblSummary
        '
        Me.lblSummary.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSummary.Location = New System.Drawing.Point(6, 28)
        Me.lblSummary.Name = "lblSummary"
        Me.lblSummary.Size = New System.Drawing.Size(727, 64)
        Me.lblSummary.TabIndex = 16
        Me.lblSummary.Text = "Import File :"
        '
        'UltraGroupBox2
        '
        Me.UltraGroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UltraGroupBox2.Controls.Add(Me.dg)
        Me.UltraGroupBox2.Location = New System.Drawing.Point(3, 227)
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.Size = New System.Drawing.Size(739, 379)
        Me.UltraGroupBox2.TabIndex = 19
        Me.UltraGroupBox2.Text = "Data"
        '
        'dg
        '
        Appearance77.BackColor = System.Drawing.SystemColors.Window
        Appearance77.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.dg.DisplayLayout.Appearance = Appearance77
        Me.dg.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        Me.dg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.dg.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance76.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance76.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance76.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance76.BorderColor = System.Drawing.SystemColors.Window
        Me.dg.DisplayLayout.GroupByBox.Appearance = Appearance76
        Appearance72.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dg.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance72
        Me.dg.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance73.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance73.BackColor2 = System.Drawing.SystemColors.Control
        Appearance73.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance73.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dg.DisplayLayout.GroupByBox.PromptAppearance = Appearance73
        Me.dg.DisplayLayout.MaxColScrollRegions = 1
        Me.dg.DisplayLayout.MaxRowScrollRegions = 1
        Appearance57.BackColor = System.Drawing.SystemColors.Window
        Appearance57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dg.DisplayLayout.Override.ActiveCellAppearance = Appearance57
        Appearance68.BackColor = System.Drawing.SystemColors.Highlight
        Appearance68.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.dg.DisplayLayout.Override.ActiveRowAppearance = Appearance68
        Me.dg.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.dg.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.dg.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Me.dg.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.dg.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance75.BackColor = System.Drawing.SystemColors.Window
        Me.dg.DisplayLayout.Override.CardAreaAppearance = Appearance75
        Appearance74.BorderColor = System.Drawing.Color.Silver
        Appearance74.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.dg.DisplayLayout.Override.CellAppearance = Appearance74
        Me.dg.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.dg.DisplayLayout.Override.CellPadding = 0
        Appearance64.BackColor = System.Drawing.SystemColors.Control
        Appearance64.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance64.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance64.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance64.BorderColor = System.Drawing.SystemColors.Window
        Me.dg.DisplayLayout.Override.GroupByRowAppearance = Appearance64
        Appearance65.ForeColor = System.Drawing.Color.Red
        Appearance65.TextHAlignAsString = "Left"
        Me.dg.DisplayLayout.Override.HeaderAppearance = Appearance65
        Me.dg.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.dg.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance67.BackColor = System.Drawing.SystemColors.Window
        Appearance67.BorderColor = System.Drawing.Color.Silver
        Me.dg.DisplayLayout.Override.RowAppearance = Appearance67
        Me.dg.DisplayLayout.Override.RowSelectorHeaderStyle = Infragistics.Win.UltraWinGrid.RowSelectorHeaderStyle.SeparateElement
        Me.dg.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Appearance66.BackColor = System.Drawing.SystemColors.ControlLight
        Me.dg.DisplayLayout.Override.TemplateAddRowAppearance = Appearance66
        Me.dg.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.dg.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.dg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg.Location = New System.Drawing.Point(3, 16)
        Me.dg.Name = "dg"
        Me.dg.Size = New System.Drawing.Size(733, 360)
        Me.dg.TabIndex = 2
        Me.dg.Text = "UltraGrid1"
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UltraGroupBox1.Controls.Add(Me.lblCompany)
        Me.UltraGroupBox1.Controls.Add(Me.cmbCompany)
        Me.UltraGroupBox1.Controls.Add(Me.lblType)
        Me.UltraGroupBox1.Controls.Add(Me.cmbType)
        Me.UltraGroupBox1.Controls.Add(Me.lblFile)
        Me.UltraGroupBox1.Controls.Add(Me.btnBrowse)
        Me.UltraGroupBox1.Controls.Add(Me.txtLocation)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(3, 12)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(739, 108)
        Me.UltraGroupBox1.TabIndex = 16
        Me.UltraGroupBox1.Text = "Import"
        '
        'lblCompany
        '
        Me.lblCompany.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompany.Location = New System.Drawing.Point(365, 62)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(89, 20)
        Me.lblCompany.TabIndex = 20
        Me.lblCompany.Text = "Company :"
        Me.lblCompany.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbCompany
        '
        Me.cmbCompany.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance40.BackColor = System.Drawing.SystemColors.Window
        Appearance40.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmbCompany.DisplayLayout.Appearance = Appearance40
        Me.cmbCompany.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cmbCompany.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance20.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance20.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance20.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance20.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbCompany.DisplayLayout.GroupByBox.Appearance = Appearance20
        Appearance19.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbCompany.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance19
        Me.cmbCompany.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance18.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance18.BackColor2 = System.Drawing.SystemColors.Control
        Appearance18.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance18.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbCompany.DisplayLayout.GroupByBox.PromptAppearance = Appearance18
        Me.cmbCompany.DisplayLayout.MaxColScrollRegions = 1
        Me.cmbCompany.DisplayLayout.MaxRowScrollRegions = 1
        Appearance121.BackColor = System.Drawing.SystemColors.Window
        Appearance121.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbCompany.DisplayLayout.Override.ActiveCellAppearance = Appearance121
        Appearance3.BackColor = System.Drawing.SystemColors.Highlight
        Appearance3.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmbCompany.DisplayLayout.Override.ActiveRowAppearance = Appearance3
        Me.cmbCompany.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cmbCompany.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance5.BackColor = System.Drawing.SystemColors.Window
        Me.cmbCompany.DisplayLayout.Override.CardAreaAppearance = Appearance5
        Appearance18003.BorderColor = System.Drawing.Color.Silver
        Appearance18003.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cmbCompany.DisplayLayout.Override.CellAppearance = Appearance18003
        Me.cmbCompany.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cmbCompany.DisplayLayout.Override.CellPadding = 0
        Appearance18004.BackColor = System.Drawing.SystemColors.Control
        Appearance18004.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance18004.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance18004.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance18004.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbCompany.DisplayLayout.Override.GroupByRowAppearance = Appearance18004
        Appearance18005.TextHAlignAsString = "Left"
        Me.cmbCompany.DisplayLayout.Override.HeaderAppearance = Appearance18005
        Me.cmbCompany.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cmbCompany.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance18006.BackColor = System.Drawing.SystemColors.Window
        Appearance18006.BorderColor = System.Drawing.Color.Silver
        Me.cmbCompany.DisplayLayout.Override.RowAppearance = Appearance18006
        Me.cmbCompany.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance18001.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmbCompany.DisplayLayout.Override.TemplateAddRowAppearance = Appearance18001
        Me.cmbCompany.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cmbCompany.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cmbCompany.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cmbCompany.Location = New System.Drawing.Point(460, 61)
        Me.cmbCompany.Name = "cmbCompany"
        Me.cmbCompany.Size = New System.Drawing.Size(192, 22)
        Me.cmbCompany.TabIndex = 19
        '
        'lblType
        '
        Me.lblType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblType.Location = New System.Drawing.Point(6, 62)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(89, 20)
        Me.lblType.TabIndex = 18
        Me.lblType.Text = "Import Type :"
        Me.lblType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbType
        '
        Appearance18008.BackColor = System.Drawing.SystemColors.Window
        Appearance18008.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmbType.DisplayLayout.Appearance = Appearance18008
        Me.cmbType.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cmbType.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance18007.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance18007.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance18007.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance18007.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbType.DisplayLayout.GroupByBox.Appearance = Appearance18007
        Appearance18009.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbType.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance18009
        Me.cmbType.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance18010.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance18010.BackColor2 = System.Drawing.SystemColors.Control
        Appearance18010.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance18010.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbType.DisplayLayout.GroupByBox.PromptAppearance = Appearance18010
        Me.cmbType.DisplayLayout.MaxColScrollRegions = 1
        Me.cmbType.DisplayLayout.MaxRowScrollRegions = 1
        Appearance2.BackColor = System.Drawing.SystemColors.Window
        Appearance2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbType.DisplayLayout.Override.ActiveCellAppearance = Appearance2
        Appearance4.BackColor = System.Drawing.SystemColors.Highlight
        Appearance4.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmbType.DisplayLayout.Override.ActiveRowAppearance = Appearance4
        Me.cmbType.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cmbType.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance6.BackColor = System.Drawing.SystemColors.Window
        Me.cmbType.DisplayLayout.Override.CardAreaAppearance = Appearance6
        Appearance7.BorderColor = System.Drawing.Color.Silver
        Appearance7.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cmbType.DisplayLayout.Override.CellAppearance = Appearance7
        Me.cmbType.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cmbType.DisplayLayout.Override.CellPadding = 0
        Appearance8.BackColor = System.Drawing.SystemColors.Control
        Appearance8.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance8.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance8.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbType.DisplayLayout.Override.GroupByRowAppearance = Appearance8
        Appearance9.TextHAlignAsString = "Left"
        Me.cmbType.DisplayLayout.Override.HeaderAppearance = Appearance9
        Me.cmbType.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cmbType.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance10.BackColor = System.Drawing.SystemColors.Window
        Appearance10.BorderColor = System.Drawing.Color.Silver
        Me.cmbType.DisplayLayout.Override.RowAppearance = Appearance10
        Me.cmbType.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance11.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmbType.DisplayLayout.Override.TemplateAddRowAppearance = Appearance11
        Me.cmbType.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cmbType.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cmbType.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cmbType.Location = New System.Drawing.Point(101, 61)
        Me.cmbType.Name = "cmbType"
        Me.cmbType.Size = New System.Drawing.Size(192, 22)
        Me.cmbType.TabIndex = 17
        '
        'lblFile
        '
        Me.lblFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile.Location = New System.Drawing.Point(6, 32)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(89, 20)
        Me.lblFile.TabIndex = 16
        Me.lblFile.Text = "Import File :"
        Me.lblFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnBrowse
        '
        Me.btnBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowse.Location = New System.Drawing.Point(658, 32)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(75, 23)
        Me.btnBrowse.TabIndex = 15
        Me.btnBrowse.Text = "Browse"
        '
        'UltraExplorerBar1
        '
        Me.UltraExplorerBar1.Dock = System.Windows.Forms.DockStyle.Fill
        UltraExplorerBarItem14.Key = "Get File From Device"
        Appearance37.Image = CType(resources.GetObject("Appearance37.Image"), Object)
        UltraExplorerBarItem14.Settings.AppearancesLarge.Appearance = Appearance37
        UltraExplorerBarItem14.Text = "Get File From Device"
        UltraExplorerBarItem14.Visible = False
        UltraExplorerBarItem15.Key = "Validate Data Import"
        Appearance28.Image = Global.My.Resources.Resources.CheckData
        UltraExplorerBarItem15.Settings.AppearancesLarge.Appearance = Appearance28
        UltraExplorerBarItem15.Text = "Validate Data"
        UltraExplorerBarItem16.Key = "Import"
        Appearance119.Image = Global.My.Resources.Resources.Import
        UltraExplorerBarItem16.Settings.AppearancesLarge.Appearance = Appearance119
        UltraExplorerBarItem16.Text = "Import"
        UltraExplorerBarGroup9.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem14, UltraExplorerBarItem15, UltraExplorerBarItem16})
        UltraExplorerBarGroup9.Key = "Import"
        UltraExplorerBarGroup9.Text = "Import"
        UltraExplorerBarItem9.Key = "Import Employee Template"
        Appearance110.Image = Global.My.Resources.Resources.Export
        UltraExplorerBarItem9.Settings.AppearancesLarge.Appearance = Appearance110
        UltraExplorerBarItem9.Text = "Import Employee Template"
        UltraExplorerBarItem10.Key = "Import Customer Template"
        Appearance109.Image = Global.My.Resources.Resources.Export
        UltraExplorerBarItem10.Settings.AppearancesLarge.Appearance = Appearance109
        UltraExplorerBarItem10.Text = "Import Customer Template"
        UltraExplorerBarItem11.Key = "Import Asset Template"
        Appearance114.Image = Global.My.Resources.Resources.Export
        UltraExplorerBarItem11.Settings.AppearancesLarge.Appearance = Appearance114
        UltraExplorerBarItem11.Text = "Import Asset Template"
        UltraExplorerBarItem12.Key = "Import Consumable Template"
        Appearance112.Image = Global.My.Resources.Resources.Export
        UltraExplorerBarItem12.Settings.AppearancesLarge.Appearance = Appearance112
        UltraExplorerBarItem12.Text = "Import Consumable Template"
        UltraExplorerBarItem13.Key = "Import Welding Consumable Template"
        Appearance118.Image = Global.My.Resources.Resources.Export
        UltraExplorerBarItem13.Settings.AppearancesLarge.Appearance = Appearance118
        UltraExplorerBarItem13.Text = "Import Welding Consumable Template"
        UltraExplorerBarItem18.Key = "Import Truck/Trailer Template"
        Appearance120.Image = Global.My.Resources.Resources.Export
        UltraExplorerBarItem18.Settings.AppearancesLarge.Appearance = Appearance120
        UltraExplorerBarItem18.Text = "Import Truck/Trailer Template"
        UltraExplorerBarGroup10.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem9, UltraExplorerBarItem10, UltraExplorerBarItem11, UltraExplorerBarItem12, UltraExplorerBarItem13, UltraExplorerBarItem18})
        UltraExplorerBarGroup10.Key = "Import Template"
        UltraExplorerBarGroup10.Text = "Import Template"
        Me.UltraExplorerBar1.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup9, UltraExplorerBarGroup10})
        Me.UltraExplorerBar1.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.LargeImagesWithTextBelow
        Me.UltraExplorerBar1.ImageSizeLarge = New System.Drawing.Size(60, 60)
        Me.UltraExplorerBar1.Location = New System.Drawing.Point(0, 0)
        Me.UltraExplorerBar1.Name = "UltraExplorerBar1"
        Me.UltraExplorerBar1.Size = New System.Drawing.Size(126, 655)
        Me.UltraExplorerBar1.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.ExplorerBar
        Me.UltraExplorerBar1.TabIndex = 1
        '
        'frmImportExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(883, 659)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmImportExport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmUsersView"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.txtLocation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox4.ResumeLayout(False)
        Me.UltraGroupBox4.PerformLayout()
        CType(Me.txtGridLocation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox3.ResumeLayout(False)
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox1.ResumeLayout(False)
        Me.UltraGroupBox1.PerformLayout()
        CType(Me.cmbCompany, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraExplorerBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtLocation As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraExplorerBar1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents btnBrowse As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents cmbType As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraGroupBox3 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents lblSummary As System.Windows.Forms.Label
    Friend WithEvents UltraGridExcelExporter1 As Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents dg As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UltraGroupBox4 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents btnGridStart As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnGridFinalRecord As Infragistics.Win.Misc.UltraButton
    Friend WithEvents txtGridLocation As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents btnGridNext As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnGridPrevious As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblCompany As System.Windows.Forms.Label
    Friend WithEvents cmbCompany As Infragistics.Win.UltraWinGrid.UltraCombo
End Class
