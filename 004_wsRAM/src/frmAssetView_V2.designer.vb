Partial Class frmAssetView_V2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("aTemporyAsset", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TemporyAssetID")
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TemporyAssetPO")
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TemporyAssetCode")
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TemporyAssetDescription")
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TemporyAssetReceivedDate")
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TemporyAssetReceivedBy")
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TemporyAssetFor")
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TemporyAssetPickupDate")
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TemporyAssetPickupBy")
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TemporyAssetIsActive")
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarGroup1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarItem1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAssetView_V2))
        Dim UltraExplorerBarItem2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance59 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance61 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem13 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance62 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem5 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem6 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem11 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarGroup2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup
        Dim UltraExplorerBarItem18 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem19 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem20 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem21 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance69 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem22 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem7 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance71 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem8 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem9 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance73 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem12 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance74 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem14 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance75 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraExplorerBarItem15 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
        Dim Appearance76 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.UltraTabPageControl6 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.dg = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraTabPageControl9 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.dgConsumables = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraTabPageControl10 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.dgWeldingConsumables = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraTabPageControl11 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.dgTempAssetEdit = New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel
        Me.ugcpTemporyAssetIsActive = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy
        Me.ugcpTemporyAssetPickupBy = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy
        Me.lblPickupFirstName = New Infragistics.Win.Misc.UltraLabel
        Me.ugcpTemporyAssetPickupDate = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy
        Me.lblTemporyAssetPickupDate = New Infragistics.Win.Misc.UltraLabel
        Me.ugcpTemporyAssetFor = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy
        Me.lblForFirstName = New Infragistics.Win.Misc.UltraLabel
        Me.ugcpTemporyAssetReceivedBy = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy
        Me.lblReceivedFirstName = New Infragistics.Win.Misc.UltraLabel
        Me.ugcpTemporyAssetReceivedDate = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy
        Me.lblTemporyAssetReceivedDate = New Infragistics.Win.Misc.UltraLabel
        Me.ugcpTemporyAssetDescription = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy
        Me.lblTemporyAssetDescription = New Infragistics.Win.Misc.UltraLabel
        Me.ugcpTemporyAssetCode = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy
        Me.lblTemporyAssetCode = New Infragistics.Win.Misc.UltraLabel
        Me.ugcpTemporyAssetPO = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy
        Me.lblTemporyAssetPO = New Infragistics.Win.Misc.UltraLabel
        Me.ugcpTemporyAssetID = New Infragistics.Win.UltraWinGrid.UltraGridCellProxy
        Me.btnTemplateOk = New Infragistics.Win.Misc.UltraButton
        Me.btnTemplateCancel = New Infragistics.Win.Misc.UltraButton
        Me.dgTempAsset = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.DsDispatchBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsDispatch = New dsDispatch
        Me.DsDispatchBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.tvLocationMenu = New System.Windows.Forms.TreeView
        Me.lblDefaultSite = New Infragistics.Win.Misc.UltraLabel
        Me.tabControl = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.picImage = New System.Windows.Forms.PictureBox
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.lblSearch = New Infragistics.Win.Misc.UltraLabel
        Me.chkIsActive = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.lblInfo = New Infragistics.Win.Misc.UltraLabel
        Me.lblStatus = New Infragistics.Win.Misc.UltraLabel
        Me.lblLastName = New Infragistics.Win.Misc.UltraLabel
        Me.txtLastName = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblFirstName = New Infragistics.Win.Misc.UltraLabel
        Me.txtFirstName = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.txtTypeDescription = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.btnAdvanceSearch = New Infragistics.Win.Misc.UltraButton
        Me.lblAssetNo = New Infragistics.Win.Misc.UltraLabel
        Me.txtAsset = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.btnSearch = New Infragistics.Win.Misc.UltraButton
        Me.btnReadTag = New Infragistics.Win.Misc.UltraButton
        Me.UltraExplorerBar1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
        Me.UltraTabPageControl8 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.gbDepreciate = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraTabPageControl7 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraTabPageControl5 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraGridPrintDocument1 = New Infragistics.Win.UltraWinGrid.UltraGridPrintDocument(Me.components)
        Me.UltraPrintPreviewDialog1 = New Infragistics.Win.Printing.UltraPrintPreviewDialog(Me.components)
        Me.UltraGridExcelExporter1 = New Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter(Me.components)
        Me.UltraGridPrintDocument2 = New Infragistics.Win.UltraWinGrid.UltraGridPrintDocument(Me.components)
        Me.UltraTabPageControl6.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl9.SuspendLayout()
        CType(Me.dgConsumables, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl10.SuspendLayout()
        CType(Me.dgWeldingConsumables, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl11.SuspendLayout()
        CType(Me.dgTempAssetEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.dgTempAssetEdit.SuspendLayout()
        CType(Me.dgTempAsset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsDispatchBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsDispatch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsDispatchBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.tabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabControl.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        CType(Me.chkIsActive, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLastName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFirstName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTypeDescription, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAsset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraExplorerBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl8.SuspendLayout()
        CType(Me.gbDepreciate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraTabPageControl6
        '
        Me.UltraTabPageControl6.Controls.Add(Me.dg)
        Me.UltraTabPageControl6.Location = New System.Drawing.Point(1, 23)
        Me.UltraTabPageControl6.Name = "UltraTabPageControl6"
        Me.UltraTabPageControl6.Size = New System.Drawing.Size(845, 444)
        '
        'dg
        '
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.dg.DisplayLayout.Appearance = Appearance1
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
        Appearance14.BackColor = System.Drawing.SystemColors.Highlight
        Appearance14.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.dg.DisplayLayout.Override.ActiveRowAppearance = Appearance14
        Me.dg.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.dg.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.dg.DisplayLayout.Override.AllowMultiCellOperations = Infragistics.Win.UltraWinGrid.AllowMultiCellOperation.CopyWithHeaders
        Me.dg.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        Me.dg.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.dg.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance18.BackColor = System.Drawing.SystemColors.Window
        Me.dg.DisplayLayout.Override.CardAreaAppearance = Appearance18
        Appearance12.BorderColor = System.Drawing.Color.Silver
        Appearance12.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.dg.DisplayLayout.Override.CellAppearance = Appearance12
        Me.dg.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.dg.DisplayLayout.Override.CellPadding = 0
        Appearance13.BackColor = System.Drawing.SystemColors.Control
        Appearance13.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance13.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance13.BorderColor = System.Drawing.SystemColors.Window
        Me.dg.DisplayLayout.Override.GroupByRowAppearance = Appearance13
        Appearance57.ForeColor = System.Drawing.Color.Red
        Appearance57.TextHAlignAsString = "Left"
        Me.dg.DisplayLayout.Override.HeaderAppearance = Appearance57
        Me.dg.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.dg.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance56.BackColor = System.Drawing.SystemColors.Window
        Appearance56.BorderColor = System.Drawing.Color.Silver
        Me.dg.DisplayLayout.Override.RowAppearance = Appearance56
        Me.dg.DisplayLayout.Override.RowSelectorHeaderStyle = Infragistics.Win.UltraWinGrid.RowSelectorHeaderStyle.SeparateElement
        Me.dg.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Appearance7.BackColor = System.Drawing.SystemColors.ControlLight
        Me.dg.DisplayLayout.Override.TemplateAddRowAppearance = Appearance7
        Me.dg.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.dg.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.dg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg.Location = New System.Drawing.Point(0, 0)
        Me.dg.Name = "dg"
        Me.dg.Size = New System.Drawing.Size(845, 444)
        Me.dg.TabIndex = 12
        Me.dg.Text = "UltraGrid1"
        '
        'UltraTabPageControl9
        '
        Me.UltraTabPageControl9.Controls.Add(Me.dgConsumables)
        Me.UltraTabPageControl9.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl9.Name = "UltraTabPageControl9"
        Me.UltraTabPageControl9.Size = New System.Drawing.Size(845, 444)
        '
        'dgConsumables
        '
        Appearance8.BackColor = System.Drawing.SystemColors.Window
        Appearance8.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.dgConsumables.DisplayLayout.Appearance = Appearance8
        Me.dgConsumables.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.dgConsumables.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance9.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance9.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance9.BorderColor = System.Drawing.SystemColors.Window
        Me.dgConsumables.DisplayLayout.GroupByBox.Appearance = Appearance9
        Appearance10.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgConsumables.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance10
        Me.dgConsumables.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance11.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance11.BackColor2 = System.Drawing.SystemColors.Control
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance11.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgConsumables.DisplayLayout.GroupByBox.PromptAppearance = Appearance11
        Me.dgConsumables.DisplayLayout.MaxColScrollRegions = 1
        Me.dgConsumables.DisplayLayout.MaxRowScrollRegions = 1
        Appearance15.BackColor = System.Drawing.SystemColors.Window
        Appearance15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dgConsumables.DisplayLayout.Override.ActiveCellAppearance = Appearance15
        Appearance16.BackColor = System.Drawing.SystemColors.Highlight
        Appearance16.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgConsumables.DisplayLayout.Override.ActiveRowAppearance = Appearance16
        Me.dgConsumables.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.dgConsumables.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        Me.dgConsumables.DisplayLayout.Override.AllowMultiCellOperations = Infragistics.Win.UltraWinGrid.AllowMultiCellOperation.CopyWithHeaders
        Me.dgConsumables.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Me.dgConsumables.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.dgConsumables.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance17.BackColor = System.Drawing.SystemColors.Window
        Me.dgConsumables.DisplayLayout.Override.CardAreaAppearance = Appearance17
        Appearance19.BorderColor = System.Drawing.Color.Silver
        Appearance19.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.dgConsumables.DisplayLayout.Override.CellAppearance = Appearance19
        Me.dgConsumables.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.dgConsumables.DisplayLayout.Override.CellPadding = 0
        Appearance6.BackColor = System.Drawing.SystemColors.Control
        Appearance6.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance6.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance6.BorderColor = System.Drawing.SystemColors.Window
        Me.dgConsumables.DisplayLayout.Override.GroupByRowAppearance = Appearance6
        Appearance33.ForeColor = System.Drawing.Color.Red
        Appearance33.TextHAlignAsString = "Left"
        Me.dgConsumables.DisplayLayout.Override.HeaderAppearance = Appearance33
        Me.dgConsumables.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.dgConsumables.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance37.BackColor = System.Drawing.SystemColors.Window
        Appearance37.BorderColor = System.Drawing.Color.Silver
        Me.dgConsumables.DisplayLayout.Override.RowAppearance = Appearance37
        Me.dgConsumables.DisplayLayout.Override.RowSelectorHeaderStyle = Infragistics.Win.UltraWinGrid.RowSelectorHeaderStyle.SeparateElement
        Me.dgConsumables.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Me.dgConsumables.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.[Single]
        Appearance21.BackColor = System.Drawing.SystemColors.ControlLight
        Me.dgConsumables.DisplayLayout.Override.TemplateAddRowAppearance = Appearance21
        Me.dgConsumables.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.dgConsumables.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.dgConsumables.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgConsumables.Location = New System.Drawing.Point(0, 0)
        Me.dgConsumables.Name = "dgConsumables"
        Me.dgConsumables.Size = New System.Drawing.Size(845, 444)
        Me.dgConsumables.TabIndex = 13
        Me.dgConsumables.Text = "UltraGrid1"
        '
        'UltraTabPageControl10
        '
        Me.UltraTabPageControl10.Controls.Add(Me.dgWeldingConsumables)
        Me.UltraTabPageControl10.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl10.Name = "UltraTabPageControl10"
        Me.UltraTabPageControl10.Size = New System.Drawing.Size(845, 444)
        '
        'dgWeldingConsumables
        '
        Appearance22.BackColor = System.Drawing.SystemColors.Window
        Appearance22.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.dgWeldingConsumables.DisplayLayout.Appearance = Appearance22
        Me.dgWeldingConsumables.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.dgWeldingConsumables.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance23.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance23.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance23.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance23.BorderColor = System.Drawing.SystemColors.Window
        Me.dgWeldingConsumables.DisplayLayout.GroupByBox.Appearance = Appearance23
        Appearance24.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgWeldingConsumables.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance24
        Me.dgWeldingConsumables.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance25.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance25.BackColor2 = System.Drawing.SystemColors.Control
        Appearance25.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance25.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgWeldingConsumables.DisplayLayout.GroupByBox.PromptAppearance = Appearance25
        Me.dgWeldingConsumables.DisplayLayout.MaxColScrollRegions = 1
        Me.dgWeldingConsumables.DisplayLayout.MaxRowScrollRegions = 1
        Appearance29.BackColor = System.Drawing.SystemColors.Window
        Appearance29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dgWeldingConsumables.DisplayLayout.Override.ActiveCellAppearance = Appearance29
        Appearance30.BackColor = System.Drawing.SystemColors.Highlight
        Appearance30.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgWeldingConsumables.DisplayLayout.Override.ActiveRowAppearance = Appearance30
        Me.dgWeldingConsumables.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.dgWeldingConsumables.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.dgWeldingConsumables.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        Me.dgWeldingConsumables.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.dgWeldingConsumables.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance31.BackColor = System.Drawing.SystemColors.Window
        Me.dgWeldingConsumables.DisplayLayout.Override.CardAreaAppearance = Appearance31
        Appearance20.BorderColor = System.Drawing.Color.Silver
        Appearance20.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.dgWeldingConsumables.DisplayLayout.Override.CellAppearance = Appearance20
        Me.dgWeldingConsumables.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.dgWeldingConsumables.DisplayLayout.Override.CellPadding = 0
        Appearance26.BackColor = System.Drawing.SystemColors.Control
        Appearance26.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance26.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance26.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance26.BorderColor = System.Drawing.SystemColors.Window
        Me.dgWeldingConsumables.DisplayLayout.Override.GroupByRowAppearance = Appearance26
        Appearance27.ForeColor = System.Drawing.Color.Red
        Appearance27.TextHAlignAsString = "Left"
        Me.dgWeldingConsumables.DisplayLayout.Override.HeaderAppearance = Appearance27
        Me.dgWeldingConsumables.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.dgWeldingConsumables.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance28.BackColor = System.Drawing.SystemColors.Window
        Appearance28.BorderColor = System.Drawing.Color.Silver
        Me.dgWeldingConsumables.DisplayLayout.Override.RowAppearance = Appearance28
        Me.dgWeldingConsumables.DisplayLayout.Override.RowSelectorHeaderStyle = Infragistics.Win.UltraWinGrid.RowSelectorHeaderStyle.SeparateElement
        Me.dgWeldingConsumables.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Appearance32.BackColor = System.Drawing.SystemColors.ControlLight
        Me.dgWeldingConsumables.DisplayLayout.Override.TemplateAddRowAppearance = Appearance32
        Me.dgWeldingConsumables.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.dgWeldingConsumables.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.dgWeldingConsumables.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgWeldingConsumables.Location = New System.Drawing.Point(0, 0)
        Me.dgWeldingConsumables.Name = "dgWeldingConsumables"
        Me.dgWeldingConsumables.Size = New System.Drawing.Size(845, 444)
        Me.dgWeldingConsumables.TabIndex = 13
        Me.dgWeldingConsumables.Text = "UltraGrid1"
        '
        'UltraTabPageControl11
        '
        Me.UltraTabPageControl11.Controls.Add(Me.dgTempAssetEdit)
        Me.UltraTabPageControl11.Controls.Add(Me.dgTempAsset)
        Me.UltraTabPageControl11.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl11.Name = "UltraTabPageControl11"
        Me.UltraTabPageControl11.Size = New System.Drawing.Size(845, 444)
        '
        'dgTempAssetEdit
        '
        Me.dgTempAssetEdit.AutoScroll = True
        Me.dgTempAssetEdit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dgTempAssetEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("TemporyAssetID", GetType(System.Guid), "vwDispatch", 0))
        Me.dgTempAssetEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("TemporyAssetPO", GetType(String), "vwDispatch", 0))
        Me.dgTempAssetEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("TemporyAssetCode", GetType(String), "vwDispatch", 0))
        Me.dgTempAssetEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("TemporyAssetDescription", GetType(String), "vwDispatch", 0))
        Me.dgTempAssetEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("TemporyAssetReceivedDate", GetType(Date), "vwDispatch", 0))
        Me.dgTempAssetEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("ReceivedFirstName", GetType(String), "vwDispatch", 0))
        Me.dgTempAssetEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("ReceivedLastName", GetType(String), "vwDispatch", 0))
        Me.dgTempAssetEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("ForFirstName", GetType(String), "vwDispatch", 0))
        Me.dgTempAssetEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("ForLastName", GetType(String), "vwDispatch", 0))
        Me.dgTempAssetEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("TemporyAssetPickupDate", GetType(Date), "vwDispatch", 0))
        Me.dgTempAssetEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("PickupFirstName", GetType(String), "vwDispatch", 0))
        Me.dgTempAssetEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("PickupLastName", GetType(String), "vwDispatch", 0))
        Me.dgTempAssetEdit.ColumnData.Add(New Infragistics.Win.UltraWinGrid.UltraGridRowEditTemplate.ColumnDescriptorData("TemporyAssetIsActive", GetType(Boolean), "vwDispatch", 0))
        Me.dgTempAssetEdit.Controls.Add(Me.UltraLabel4)
        Me.dgTempAssetEdit.Controls.Add(Me.ugcpTemporyAssetIsActive)
        Me.dgTempAssetEdit.Controls.Add(Me.ugcpTemporyAssetPickupBy)
        Me.dgTempAssetEdit.Controls.Add(Me.lblPickupFirstName)
        Me.dgTempAssetEdit.Controls.Add(Me.ugcpTemporyAssetPickupDate)
        Me.dgTempAssetEdit.Controls.Add(Me.lblTemporyAssetPickupDate)
        Me.dgTempAssetEdit.Controls.Add(Me.ugcpTemporyAssetFor)
        Me.dgTempAssetEdit.Controls.Add(Me.lblForFirstName)
        Me.dgTempAssetEdit.Controls.Add(Me.ugcpTemporyAssetReceivedBy)
        Me.dgTempAssetEdit.Controls.Add(Me.lblReceivedFirstName)
        Me.dgTempAssetEdit.Controls.Add(Me.ugcpTemporyAssetReceivedDate)
        Me.dgTempAssetEdit.Controls.Add(Me.lblTemporyAssetReceivedDate)
        Me.dgTempAssetEdit.Controls.Add(Me.ugcpTemporyAssetDescription)
        Me.dgTempAssetEdit.Controls.Add(Me.lblTemporyAssetDescription)
        Me.dgTempAssetEdit.Controls.Add(Me.ugcpTemporyAssetCode)
        Me.dgTempAssetEdit.Controls.Add(Me.lblTemporyAssetCode)
        Me.dgTempAssetEdit.Controls.Add(Me.ugcpTemporyAssetPO)
        Me.dgTempAssetEdit.Controls.Add(Me.lblTemporyAssetPO)
        Me.dgTempAssetEdit.Controls.Add(Me.ugcpTemporyAssetID)
        Me.dgTempAssetEdit.Controls.Add(Me.btnTemplateOk)
        Me.dgTempAssetEdit.Controls.Add(Me.btnTemplateCancel)
        Me.dgTempAssetEdit.DialogSettings.AcceptButton = Me.btnTemplateOk
        Me.dgTempAssetEdit.DialogSettings.CancelButton = Me.btnTemplateCancel
        Me.dgTempAssetEdit.Location = New System.Drawing.Point(24, 85)
        Me.dgTempAssetEdit.Name = "dgTempAssetEdit"
        Me.dgTempAssetEdit.Size = New System.Drawing.Size(535, 207)
        Me.dgTempAssetEdit.TabIndex = 15
        Me.dgTempAssetEdit.Visible = False
        '
        'UltraLabel4
        '
        Me.UltraLabel4.AutoSize = True
        Me.UltraLabel4.Location = New System.Drawing.Point(54, 148)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(53, 14)
        Me.UltraLabel4.TabIndex = 28
        Me.UltraLabel4.Tag = "TemporyAssetPickupDate"
        Me.UltraLabel4.Text = "Is Active :"
        '
        'ugcpTemporyAssetIsActive
        '
        Me.ugcpTemporyAssetIsActive.ColumnKey = "TemporyAssetIsActive"
        Me.ugcpTemporyAssetIsActive.Location = New System.Drawing.Point(113, 145)
        Me.ugcpTemporyAssetIsActive.Name = "ugcpTemporyAssetIsActive"
        Me.ugcpTemporyAssetIsActive.Size = New System.Drawing.Size(146, 20)
        Me.ugcpTemporyAssetIsActive.TabIndex = 25
        Me.ugcpTemporyAssetIsActive.Text = "Band or column does not exist."
        '
        'ugcpTemporyAssetPickupBy
        '
        Me.ugcpTemporyAssetPickupBy.ColumnKey = "TemporyAssetPickupBy"
        Me.ugcpTemporyAssetPickupBy.Location = New System.Drawing.Point(374, 119)
        Me.ugcpTemporyAssetPickupBy.Name = "ugcpTemporyAssetPickupBy"
        Me.ugcpTemporyAssetPickupBy.Size = New System.Drawing.Size(146, 20)
        Me.ugcpTemporyAssetPickupBy.TabIndex = 21
        Me.ugcpTemporyAssetPickupBy.Text = "Band or column does not exist."
        '
        'lblPickupFirstName
        '
        Me.lblPickupFirstName.AutoSize = True
        Me.lblPickupFirstName.Location = New System.Drawing.Point(307, 122)
        Me.lblPickupFirstName.Name = "lblPickupFirstName"
        Me.lblPickupFirstName.Size = New System.Drawing.Size(61, 14)
        Me.lblPickupFirstName.TabIndex = 20
        Me.lblPickupFirstName.Tag = "PickupFirstName"
        Me.lblPickupFirstName.Text = "Pickup By :"
        '
        'ugcpTemporyAssetPickupDate
        '
        Me.ugcpTemporyAssetPickupDate.ColumnKey = "TemporyAssetPickupDate"
        Me.ugcpTemporyAssetPickupDate.Location = New System.Drawing.Point(113, 119)
        Me.ugcpTemporyAssetPickupDate.Name = "ugcpTemporyAssetPickupDate"
        Me.ugcpTemporyAssetPickupDate.Size = New System.Drawing.Size(146, 20)
        Me.ugcpTemporyAssetPickupDate.TabIndex = 19
        Me.ugcpTemporyAssetPickupDate.Text = "Band or column does not exist."
        '
        'lblTemporyAssetPickupDate
        '
        Me.lblTemporyAssetPickupDate.AutoSize = True
        Me.lblTemporyAssetPickupDate.Location = New System.Drawing.Point(36, 122)
        Me.lblTemporyAssetPickupDate.Name = "lblTemporyAssetPickupDate"
        Me.lblTemporyAssetPickupDate.Size = New System.Drawing.Size(71, 14)
        Me.lblTemporyAssetPickupDate.TabIndex = 18
        Me.lblTemporyAssetPickupDate.Tag = "TemporyAssetPickupDate"
        Me.lblTemporyAssetPickupDate.Text = "Pickup Date :"
        '
        'ugcpTemporyAssetFor
        '
        Me.ugcpTemporyAssetFor.ColumnKey = "TemporyAssetFor"
        Me.ugcpTemporyAssetFor.Location = New System.Drawing.Point(113, 93)
        Me.ugcpTemporyAssetFor.Name = "ugcpTemporyAssetFor"
        Me.ugcpTemporyAssetFor.Size = New System.Drawing.Size(146, 20)
        Me.ugcpTemporyAssetFor.TabIndex = 15
        Me.ugcpTemporyAssetFor.Text = "Band or column does not exist."
        '
        'lblForFirstName
        '
        Me.lblForFirstName.AutoSize = True
        Me.lblForFirstName.Location = New System.Drawing.Point(80, 96)
        Me.lblForFirstName.Name = "lblForFirstName"
        Me.lblForFirstName.Size = New System.Drawing.Size(27, 14)
        Me.lblForFirstName.TabIndex = 14
        Me.lblForFirstName.Tag = "ForFirstName"
        Me.lblForFirstName.Text = "For :"
        '
        'ugcpTemporyAssetReceivedBy
        '
        Me.ugcpTemporyAssetReceivedBy.ColumnKey = "TemporyAssetReceivedBy"
        Me.ugcpTemporyAssetReceivedBy.Location = New System.Drawing.Point(374, 67)
        Me.ugcpTemporyAssetReceivedBy.Name = "ugcpTemporyAssetReceivedBy"
        Me.ugcpTemporyAssetReceivedBy.Size = New System.Drawing.Size(146, 20)
        Me.ugcpTemporyAssetReceivedBy.TabIndex = 11
        Me.ugcpTemporyAssetReceivedBy.Text = "Band or column does not exist."
        '
        'lblReceivedFirstName
        '
        Me.lblReceivedFirstName.AutoSize = True
        Me.lblReceivedFirstName.Location = New System.Drawing.Point(297, 70)
        Me.lblReceivedFirstName.Name = "lblReceivedFirstName"
        Me.lblReceivedFirstName.Size = New System.Drawing.Size(71, 14)
        Me.lblReceivedFirstName.TabIndex = 10
        Me.lblReceivedFirstName.Tag = "ReceivedFirstName"
        Me.lblReceivedFirstName.Text = "Received By:"
        '
        'ugcpTemporyAssetReceivedDate
        '
        Me.ugcpTemporyAssetReceivedDate.ColumnKey = "TemporyAssetReceivedDate"
        Me.ugcpTemporyAssetReceivedDate.Location = New System.Drawing.Point(113, 67)
        Me.ugcpTemporyAssetReceivedDate.Name = "ugcpTemporyAssetReceivedDate"
        Me.ugcpTemporyAssetReceivedDate.Size = New System.Drawing.Size(146, 20)
        Me.ugcpTemporyAssetReceivedDate.TabIndex = 9
        Me.ugcpTemporyAssetReceivedDate.Text = "Band or column does not exist."
        '
        'lblTemporyAssetReceivedDate
        '
        Me.lblTemporyAssetReceivedDate.AutoSize = True
        Me.lblTemporyAssetReceivedDate.Location = New System.Drawing.Point(22, 70)
        Me.lblTemporyAssetReceivedDate.Name = "lblTemporyAssetReceivedDate"
        Me.lblTemporyAssetReceivedDate.Size = New System.Drawing.Size(85, 14)
        Me.lblTemporyAssetReceivedDate.TabIndex = 8
        Me.lblTemporyAssetReceivedDate.Tag = "TemporyAssetReceivedDate"
        Me.lblTemporyAssetReceivedDate.Text = "Received Date :"
        '
        'ugcpTemporyAssetDescription
        '
        Me.ugcpTemporyAssetDescription.ColumnKey = "TemporyAssetDescription"
        Me.ugcpTemporyAssetDescription.Location = New System.Drawing.Point(374, 41)
        Me.ugcpTemporyAssetDescription.Name = "ugcpTemporyAssetDescription"
        Me.ugcpTemporyAssetDescription.Size = New System.Drawing.Size(146, 20)
        Me.ugcpTemporyAssetDescription.TabIndex = 7
        Me.ugcpTemporyAssetDescription.Text = "Band or column does not exist."
        '
        'lblTemporyAssetDescription
        '
        Me.lblTemporyAssetDescription.AutoSize = True
        Me.lblTemporyAssetDescription.Location = New System.Drawing.Point(301, 44)
        Me.lblTemporyAssetDescription.Name = "lblTemporyAssetDescription"
        Me.lblTemporyAssetDescription.Size = New System.Drawing.Size(67, 14)
        Me.lblTemporyAssetDescription.TabIndex = 6
        Me.lblTemporyAssetDescription.Tag = "TemporyAssetDescription"
        Me.lblTemporyAssetDescription.Text = "Description :"
        '
        'ugcpTemporyAssetCode
        '
        Me.ugcpTemporyAssetCode.ColumnKey = "TemporyAssetCode"
        Me.ugcpTemporyAssetCode.Location = New System.Drawing.Point(113, 41)
        Me.ugcpTemporyAssetCode.Name = "ugcpTemporyAssetCode"
        Me.ugcpTemporyAssetCode.Size = New System.Drawing.Size(146, 20)
        Me.ugcpTemporyAssetCode.TabIndex = 5
        Me.ugcpTemporyAssetCode.Text = "Band or column does not exist."
        '
        'lblTemporyAssetCode
        '
        Me.lblTemporyAssetCode.AutoSize = True
        Me.lblTemporyAssetCode.Location = New System.Drawing.Point(70, 44)
        Me.lblTemporyAssetCode.Name = "lblTemporyAssetCode"
        Me.lblTemporyAssetCode.Size = New System.Drawing.Size(37, 14)
        Me.lblTemporyAssetCode.TabIndex = 4
        Me.lblTemporyAssetCode.Tag = "TemporyAssetCode"
        Me.lblTemporyAssetCode.Text = "Code :"
        '
        'ugcpTemporyAssetPO
        '
        Me.ugcpTemporyAssetPO.ColumnKey = "TemporyAssetPO"
        Me.ugcpTemporyAssetPO.Location = New System.Drawing.Point(113, 15)
        Me.ugcpTemporyAssetPO.Name = "ugcpTemporyAssetPO"
        Me.ugcpTemporyAssetPO.Size = New System.Drawing.Size(146, 20)
        Me.ugcpTemporyAssetPO.TabIndex = 3
        Me.ugcpTemporyAssetPO.Text = "Band or column does not exist."
        '
        'lblTemporyAssetPO
        '
        Me.lblTemporyAssetPO.AutoSize = True
        Me.lblTemporyAssetPO.Location = New System.Drawing.Point(80, 18)
        Me.lblTemporyAssetPO.Name = "lblTemporyAssetPO"
        Me.lblTemporyAssetPO.Size = New System.Drawing.Size(27, 14)
        Me.lblTemporyAssetPO.TabIndex = 2
        Me.lblTemporyAssetPO.Tag = "TemporyAssetPO"
        Me.lblTemporyAssetPO.Text = "PO :"
        '
        'ugcpTemporyAssetID
        '
        Me.ugcpTemporyAssetID.ColumnKey = "TemporyAssetID"
        Me.ugcpTemporyAssetID.Location = New System.Drawing.Point(276, 166)
        Me.ugcpTemporyAssetID.Name = "ugcpTemporyAssetID"
        Me.ugcpTemporyAssetID.Size = New System.Drawing.Size(57, 20)
        Me.ugcpTemporyAssetID.TabIndex = 1
        Me.ugcpTemporyAssetID.Text = "Band or column does not exist."
        Me.ugcpTemporyAssetID.Visible = False
        '
        'btnTemplateOk
        '
        Me.btnTemplateOk.Location = New System.Drawing.Point(365, 163)
        Me.btnTemplateOk.Name = "btnTemplateOk"
        Me.btnTemplateOk.Size = New System.Drawing.Size(75, 23)
        Me.btnTemplateOk.TabIndex = 26
        Me.btnTemplateOk.Text = "&OK"
        '
        'btnTemplateCancel
        '
        Me.btnTemplateCancel.Location = New System.Drawing.Point(445, 163)
        Me.btnTemplateCancel.Name = "btnTemplateCancel"
        Me.btnTemplateCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnTemplateCancel.TabIndex = 27
        Me.btnTemplateCancel.Text = "&Cancel"
        '
        'dgTempAsset
        '
        Me.dgTempAsset.DataSource = Me.DsDispatchBindingSource1
        Me.dgTempAsset.DisplayLayout.AddNewBox.Hidden = False
        Appearance34.BackColor = System.Drawing.SystemColors.Window
        Appearance34.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.dgTempAsset.DisplayLayout.Appearance = Appearance34
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridColumn2.Header.VisiblePosition = 1
        UltraGridColumn3.Header.VisiblePosition = 2
        UltraGridColumn4.Header.VisiblePosition = 3
        UltraGridColumn5.Header.VisiblePosition = 4
        UltraGridColumn6.Header.VisiblePosition = 5
        UltraGridColumn7.Header.VisiblePosition = 6
        UltraGridColumn8.Header.VisiblePosition = 7
        UltraGridColumn9.Header.VisiblePosition = 8
        UltraGridColumn10.Header.VisiblePosition = 9
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn1, UltraGridColumn2, UltraGridColumn3, UltraGridColumn4, UltraGridColumn5, UltraGridColumn6, UltraGridColumn7, UltraGridColumn8, UltraGridColumn9, UltraGridColumn10})
        Me.dgTempAsset.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.dgTempAsset.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.dgTempAsset.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance35.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance35.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance35.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance35.BorderColor = System.Drawing.SystemColors.Window
        Me.dgTempAsset.DisplayLayout.GroupByBox.Appearance = Appearance35
        Appearance36.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgTempAsset.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance36
        Me.dgTempAsset.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance38.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance38.BackColor2 = System.Drawing.SystemColors.Control
        Appearance38.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance38.ForeColor = System.Drawing.SystemColors.GrayText
        Me.dgTempAsset.DisplayLayout.GroupByBox.PromptAppearance = Appearance38
        Me.dgTempAsset.DisplayLayout.MaxColScrollRegions = 1
        Me.dgTempAsset.DisplayLayout.MaxRowScrollRegions = 1
        Appearance39.BackColor = System.Drawing.SystemColors.Window
        Appearance39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.dgTempAsset.DisplayLayout.Override.ActiveCellAppearance = Appearance39
        Appearance40.BackColor = System.Drawing.SystemColors.Highlight
        Appearance40.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgTempAsset.DisplayLayout.Override.ActiveRowAppearance = Appearance40
        Me.dgTempAsset.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.FixedAddRowOnTop
        Me.dgTempAsset.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[False]
        Me.dgTempAsset.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        Me.dgTempAsset.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.dgTempAsset.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance41.BackColor = System.Drawing.SystemColors.Window
        Me.dgTempAsset.DisplayLayout.Override.CardAreaAppearance = Appearance41
        Appearance42.BorderColor = System.Drawing.Color.Silver
        Appearance42.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.dgTempAsset.DisplayLayout.Override.CellAppearance = Appearance42
        Me.dgTempAsset.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.dgTempAsset.DisplayLayout.Override.CellPadding = 0
        Appearance43.BackColor = System.Drawing.SystemColors.Control
        Appearance43.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance43.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance43.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance43.BorderColor = System.Drawing.SystemColors.Window
        Me.dgTempAsset.DisplayLayout.Override.GroupByRowAppearance = Appearance43
        Appearance44.ForeColor = System.Drawing.Color.Red
        Appearance44.TextHAlignAsString = "Left"
        Me.dgTempAsset.DisplayLayout.Override.HeaderAppearance = Appearance44
        Me.dgTempAsset.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.dgTempAsset.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance45.BackColor = System.Drawing.SystemColors.Window
        Appearance45.BorderColor = System.Drawing.Color.Silver
        Me.dgTempAsset.DisplayLayout.Override.RowAppearance = Appearance45
        Me.dgTempAsset.DisplayLayout.Override.RowSelectorHeaderStyle = Infragistics.Win.UltraWinGrid.RowSelectorHeaderStyle.SeparateElement
        Me.dgTempAsset.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[True]
        Appearance46.BackColor = System.Drawing.SystemColors.ControlLight
        Me.dgTempAsset.DisplayLayout.Override.TemplateAddRowAppearance = Appearance46
        Me.dgTempAsset.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.dgTempAsset.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.dgTempAsset.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgTempAsset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgTempAsset.Location = New System.Drawing.Point(0, 0)
        Me.dgTempAsset.Name = "dgTempAsset"
        Me.dgTempAsset.Size = New System.Drawing.Size(845, 444)
        Me.dgTempAsset.TabIndex = 14
        Me.dgTempAsset.Text = "UltraGrid1"
        '
        'DsDispatchBindingSource1
        '
        Me.DsDispatchBindingSource1.DataSource = Me.DsDispatch
        Me.DsDispatchBindingSource1.Position = 0
        '
        'DsDispatch
        '
        Me.DsDispatch.DataSetName = "dsDispatch"
        Me.DsDispatch.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'DsDispatchBindingSource
        '
        Me.DsDispatchBindingSource.DataSource = Me.DsDispatch
        Me.DsDispatchBindingSource.Position = 0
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
        Me.SplitContainer2.Panel2.Controls.Add(Me.lblDefaultSite)
        Me.SplitContainer2.Panel2.Controls.Add(Me.tabControl)
        Me.SplitContainer2.Panel2.Controls.Add(Me.GroupBox1)
        Me.SplitContainer2.Panel2.Controls.Add(Me.UltraGroupBox2)
        Me.SplitContainer2.Size = New System.Drawing.Size(1020, 630)
        Me.SplitContainer2.SplitterDistance = 156
        Me.SplitContainer2.TabIndex = 25
        '
        'tvLocationMenu
        '
        Me.tvLocationMenu.BackColor = System.Drawing.SystemColors.Control
        Me.tvLocationMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvLocationMenu.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvLocationMenu.Location = New System.Drawing.Point(0, 0)
        Me.tvLocationMenu.Name = "tvLocationMenu"
        Me.tvLocationMenu.Size = New System.Drawing.Size(152, 626)
        Me.tvLocationMenu.TabIndex = 1
        '
        'lblDefaultSite
        '
        Appearance47.TextHAlignAsString = "Center"
        Appearance47.TextVAlignAsString = "Middle"
        Me.lblDefaultSite.Appearance = Appearance47
        Me.lblDefaultSite.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDefaultSite.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDefaultSite.Location = New System.Drawing.Point(0, 0)
        Me.lblDefaultSite.Name = "lblDefaultSite"
        Me.lblDefaultSite.Size = New System.Drawing.Size(856, 21)
        Me.lblDefaultSite.TabIndex = 25
        '
        'tabControl
        '
        Me.tabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance48.BackColor = System.Drawing.SystemColors.Control
        Appearance48.BackColor2 = System.Drawing.SystemColors.Control
        Me.tabControl.Appearance = Appearance48
        Me.tabControl.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.tabControl.Controls.Add(Me.UltraTabPageControl6)
        Me.tabControl.Controls.Add(Me.UltraTabPageControl9)
        Me.tabControl.Controls.Add(Me.UltraTabPageControl10)
        Me.tabControl.Controls.Add(Me.UltraTabPageControl11)
        Me.tabControl.ImageTransparentColor = System.Drawing.Color.DimGray
        Me.tabControl.Location = New System.Drawing.Point(3, 153)
        Me.tabControl.Name = "tabControl"
        Me.tabControl.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.tabControl.Size = New System.Drawing.Size(849, 470)
        Me.tabControl.TabIndex = 23
        UltraTab1.Key = "Assets"
        UltraTab1.TabPage = Me.UltraTabPageControl6
        UltraTab1.Text = "Assets"
        UltraTab2.Key = "Consumables"
        UltraTab2.TabPage = Me.UltraTabPageControl9
        UltraTab2.Text = "Consumables"
        UltraTab3.Key = "Welding Consumables"
        UltraTab3.TabPage = Me.UltraTabPageControl10
        UltraTab3.Text = "Welding Consumables"
        UltraTab4.Key = "Items To Be Dispatched"
        UltraTab4.TabPage = Me.UltraTabPageControl11
        UltraTab4.Text = "Items To Be Dispatched"
        Me.tabControl.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2, UltraTab3, UltraTab4})
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(845, 444)
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.picImage)
        Me.GroupBox1.Location = New System.Drawing.Point(699, 27)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(153, 120)
        Me.GroupBox1.TabIndex = 24
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Item Picture"
        '
        'picImage
        '
        Me.picImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picImage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picImage.Location = New System.Drawing.Point(3, 16)
        Me.picImage.Name = "picImage"
        Me.picImage.Size = New System.Drawing.Size(147, 101)
        Me.picImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picImage.TabIndex = 30
        Me.picImage.TabStop = False
        '
        'UltraGroupBox2
        '
        Me.UltraGroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UltraGroupBox2.Controls.Add(Me.lblSearch)
        Me.UltraGroupBox2.Controls.Add(Me.chkIsActive)
        Me.UltraGroupBox2.Controls.Add(Me.lblInfo)
        Me.UltraGroupBox2.Controls.Add(Me.lblStatus)
        Me.UltraGroupBox2.Controls.Add(Me.lblLastName)
        Me.UltraGroupBox2.Controls.Add(Me.txtLastName)
        Me.UltraGroupBox2.Controls.Add(Me.lblFirstName)
        Me.UltraGroupBox2.Controls.Add(Me.txtFirstName)
        Me.UltraGroupBox2.Controls.Add(Me.UltraLabel1)
        Me.UltraGroupBox2.Controls.Add(Me.txtTypeDescription)
        Me.UltraGroupBox2.Controls.Add(Me.btnAdvanceSearch)
        Me.UltraGroupBox2.Controls.Add(Me.lblAssetNo)
        Me.UltraGroupBox2.Controls.Add(Me.txtAsset)
        Me.UltraGroupBox2.Controls.Add(Me.btnSearch)
        Me.UltraGroupBox2.Controls.Add(Me.btnReadTag)
        Me.UltraGroupBox2.Location = New System.Drawing.Point(3, 27)
        Me.UltraGroupBox2.Name = "UltraGroupBox2"
        Me.UltraGroupBox2.Size = New System.Drawing.Size(690, 120)
        Me.UltraGroupBox2.TabIndex = 22
        Me.UltraGroupBox2.Text = "Filter"
        '
        'lblSearch
        '
        Me.lblSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Appearance49.TextHAlignAsString = "Right"
        Appearance49.TextVAlignAsString = "Middle"
        Me.lblSearch.Appearance = Appearance49
        Me.lblSearch.AutoSize = True
        Me.lblSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblSearch.Location = New System.Drawing.Point(13, 97)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(40, 14)
        Me.lblSearch.TabIndex = 76
        Me.lblSearch.Text = "Search"
        '
        'chkIsActive
        '
        Me.chkIsActive.Checked = True
        Me.chkIsActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIsActive.Location = New System.Drawing.Point(91, 76)
        Me.chkIsActive.Name = "chkIsActive"
        Me.chkIsActive.Size = New System.Drawing.Size(71, 20)
        Me.chkIsActive.TabIndex = 75
        Me.chkIsActive.Text = "Is Active"
        '
        'lblInfo
        '
        Me.lblInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance50.TextHAlignAsString = "Right"
        Appearance50.TextVAlignAsString = "Middle"
        Me.lblInfo.Appearance = Appearance50
        Me.lblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblInfo.Location = New System.Drawing.Point(439, 97)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(242, 21)
        Me.lblInfo.TabIndex = 19
        Me.lblInfo.Text = "kgigi"
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance51.TextHAlignAsString = "Left"
        Appearance51.TextVAlignAsString = "Top"
        Me.lblStatus.Appearance = Appearance51
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblStatus.Location = New System.Drawing.Point(524, 22)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(51, 95)
        Me.lblStatus.TabIndex = 74
        '
        'lblLastName
        '
        Appearance52.TextHAlignAsString = "Right"
        Appearance52.TextVAlignAsString = "Middle"
        Me.lblLastName.Appearance = Appearance52
        Me.lblLastName.Location = New System.Drawing.Point(269, 51)
        Me.lblLastName.Name = "lblLastName"
        Me.lblLastName.Size = New System.Drawing.Size(72, 16)
        Me.lblLastName.TabIndex = 35
        Me.lblLastName.Text = "Last Name :"
        '
        'txtLastName
        '
        Me.txtLastName.Location = New System.Drawing.Point(347, 49)
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(171, 21)
        Me.txtLastName.TabIndex = 36
        '
        'lblFirstName
        '
        Appearance53.TextHAlignAsString = "Right"
        Appearance53.TextVAlignAsString = "Middle"
        Me.lblFirstName.Appearance = Appearance53
        Me.lblFirstName.Location = New System.Drawing.Point(269, 24)
        Me.lblFirstName.Name = "lblFirstName"
        Me.lblFirstName.Size = New System.Drawing.Size(72, 16)
        Me.lblFirstName.TabIndex = 33
        Me.lblFirstName.Text = "First Name :"
        '
        'txtFirstName
        '
        Me.txtFirstName.Location = New System.Drawing.Point(347, 22)
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(171, 21)
        Me.txtFirstName.TabIndex = 34
        '
        'UltraLabel1
        '
        Appearance54.TextHAlignAsString = "Right"
        Appearance54.TextVAlignAsString = "Middle"
        Me.UltraLabel1.Appearance = Appearance54
        Me.UltraLabel1.Location = New System.Drawing.Point(13, 51)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(72, 16)
        Me.UltraLabel1.TabIndex = 31
        Me.UltraLabel1.Text = "Description :"
        '
        'txtTypeDescription
        '
        Me.txtTypeDescription.Location = New System.Drawing.Point(91, 49)
        Me.txtTypeDescription.Name = "txtTypeDescription"
        Me.txtTypeDescription.Size = New System.Drawing.Size(172, 21)
        Me.txtTypeDescription.TabIndex = 32
        '
        'btnAdvanceSearch
        '
        Me.btnAdvanceSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdvanceSearch.Location = New System.Drawing.Point(581, 53)
        Me.btnAdvanceSearch.Name = "btnAdvanceSearch"
        Me.btnAdvanceSearch.Size = New System.Drawing.Size(100, 30)
        Me.btnAdvanceSearch.TabIndex = 30
        Me.btnAdvanceSearch.Text = "Advance Search"
        '
        'lblAssetNo
        '
        Appearance55.TextHAlignAsString = "Right"
        Appearance55.TextVAlignAsString = "Middle"
        Me.lblAssetNo.Appearance = Appearance55
        Me.lblAssetNo.Location = New System.Drawing.Point(13, 24)
        Me.lblAssetNo.Name = "lblAssetNo"
        Me.lblAssetNo.Size = New System.Drawing.Size(72, 16)
        Me.lblAssetNo.TabIndex = 8
        Me.lblAssetNo.Text = "Asset  No.:"
        '
        'txtAsset
        '
        Me.txtAsset.Location = New System.Drawing.Point(91, 22)
        Me.txtAsset.Name = "txtAsset"
        Me.txtAsset.Size = New System.Drawing.Size(172, 21)
        Me.txtAsset.TabIndex = 9
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.Location = New System.Drawing.Point(581, 17)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(100, 30)
        Me.btnSearch.TabIndex = 10
        Me.btnSearch.Text = "Search"
        '
        'btnReadTag
        '
        Me.btnReadTag.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReadTag.Location = New System.Drawing.Point(534, 21)
        Me.btnReadTag.Name = "btnReadTag"
        Me.btnReadTag.Size = New System.Drawing.Size(41, 30)
        Me.btnReadTag.TabIndex = 11
        Me.btnReadTag.Text = "Read Tag"
        '
        'UltraExplorerBar1
        '
        Me.UltraExplorerBar1.Dock = System.Windows.Forms.DockStyle.Fill
        UltraExplorerBarItem1.Key = "Add"
        Appearance58.Image = CType(resources.GetObject("Appearance58.Image"), Object)
        UltraExplorerBarItem1.Settings.AppearancesLarge.Appearance = Appearance58
        UltraExplorerBarItem1.Text = "Add"
        UltraExplorerBarItem2.Key = "Edit"
        Appearance59.Image = CType(resources.GetObject("Appearance59.Image"), Object)
        UltraExplorerBarItem2.Settings.AppearancesLarge.Appearance = Appearance59
        UltraExplorerBarItem2.Text = "Edit"
        UltraExplorerBarItem3.Key = "Export Excel"
        Appearance60.Image = My.Resources.Resources.SelectReport
        UltraExplorerBarItem3.Settings.AppearancesLarge.Appearance = Appearance60
        UltraExplorerBarItem3.Text = "Export Excel"
        UltraExplorerBarItem4.Key = "Bulk Print"
        Appearance61.Image = My.Resources.Resources.SelectPrint
        UltraExplorerBarItem4.Settings.AppearancesLarge.Appearance = Appearance61
        UltraExplorerBarItem4.Text = "Print Selected"
        UltraExplorerBarItem13.Key = "Calculate Depreciation"
        Appearance62.Image = CType(resources.GetObject("Appearance62.Image"), Object)
        UltraExplorerBarItem13.Settings.AppearancesLarge.Appearance = Appearance62
        UltraExplorerBarItem13.Text = "Calculate Depreciation"
        UltraExplorerBarItem13.Visible = False
        UltraExplorerBarItem5.Key = "Select All"
        Appearance63.Image = My.Resources.Resources.SelectComplete
        UltraExplorerBarItem5.Settings.AppearancesLarge.Appearance = Appearance63
        UltraExplorerBarItem5.Text = "Select All"
        UltraExplorerBarItem6.Key = "Unselect All"
        Appearance64.Image = My.Resources.Resources.SelectDelete
        UltraExplorerBarItem6.Settings.AppearancesLarge.Appearance = Appearance64
        UltraExplorerBarItem6.Text = "Unselect All"
        UltraExplorerBarItem11.Key = "Delete Asset"
        Appearance65.Image = My.Resources.Resources.SelectDelete
        UltraExplorerBarItem11.Settings.AppearancesLarge.Appearance = Appearance65
        UltraExplorerBarItem11.Text = "Delete"
        UltraExplorerBarGroup1.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem1, UltraExplorerBarItem2, UltraExplorerBarItem3, UltraExplorerBarItem4, UltraExplorerBarItem13, UltraExplorerBarItem5, UltraExplorerBarItem6, UltraExplorerBarItem11})
        UltraExplorerBarGroup1.Key = "Asset"
        UltraExplorerBarGroup1.Text = "Assets"
        UltraExplorerBarItem18.Key = "AddConsumable"
        Appearance66.Image = CType(resources.GetObject("Appearance66.Image"), Object)
        UltraExplorerBarItem18.Settings.AppearancesLarge.Appearance = Appearance66
        UltraExplorerBarItem18.Text = "Add"
        UltraExplorerBarItem19.Key = "EditConsumable"
        Appearance67.Image = CType(resources.GetObject("Appearance67.Image"), Object)
        UltraExplorerBarItem19.Settings.AppearancesLarge.Appearance = Appearance67
        UltraExplorerBarItem19.Text = "Edit"
        UltraExplorerBarItem20.Key = "Adjust Quantity"
        Appearance68.Image = My.Resources.Resources.SelectEdit
        UltraExplorerBarItem20.Settings.AppearancesLarge.Appearance = Appearance68
        UltraExplorerBarItem20.Text = "Adjust Quantity"
        UltraExplorerBarItem21.Key = "Export Excel Consumable"
        Appearance69.Image = My.Resources.Resources.SelectReport
        UltraExplorerBarItem21.Settings.AppearancesLarge.Appearance = Appearance69
        UltraExplorerBarItem21.Text = "Export Excel"
        UltraExplorerBarItem22.Key = "Consumable Bulk Print"
        Appearance70.Image = My.Resources.Resources.SelectPrint
        UltraExplorerBarItem22.Settings.AppearancesLarge.Appearance = Appearance70
        UltraExplorerBarItem22.Text = "Print Selected"
        UltraExplorerBarItem7.Key = "Print"
        Appearance71.Image = My.Resources.Resources.SelectPrint
        UltraExplorerBarItem7.Settings.AppearancesLarge.Appearance = Appearance71
        UltraExplorerBarItem7.Text = "Print"
        UltraExplorerBarItem7.Visible = False
        UltraExplorerBarItem8.Key = "Consumable Select All"
        Appearance72.Image = My.Resources.Resources.SelectComplete
        UltraExplorerBarItem8.Settings.AppearancesLarge.Appearance = Appearance72
        UltraExplorerBarItem8.Text = "Select All"
        UltraExplorerBarItem9.Key = "Consumable Unselect All"
        Appearance73.Image = My.Resources.Resources.SelectDelete
        UltraExplorerBarItem9.Settings.AppearancesLarge.Appearance = Appearance73
        UltraExplorerBarItem9.Text = "Unselect All"
        UltraExplorerBarItem12.Key = "View Transactions"
        Appearance74.Image = My.Resources.Resources.SelectReport
        UltraExplorerBarItem12.Settings.AppearancesLarge.Appearance = Appearance74
        UltraExplorerBarItem12.Text = "View Transactions"
        UltraExplorerBarItem14.Key = "Delete Consumable"
        Appearance75.Image = My.Resources.Resources.SelectDelete
        UltraExplorerBarItem14.Settings.AppearancesLarge.Appearance = Appearance75
        UltraExplorerBarItem14.Text = "Delete Consumable"
        UltraExplorerBarItem15.Key = "Delete Location"
        Appearance76.Image = My.Resources.Resources.SelectDelete
        UltraExplorerBarItem15.Settings.AppearancesLarge.Appearance = Appearance76
        UltraExplorerBarItem15.Text = "Delete Location"
        UltraExplorerBarGroup2.Items.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem() {UltraExplorerBarItem18, UltraExplorerBarItem19, UltraExplorerBarItem20, UltraExplorerBarItem21, UltraExplorerBarItem22, UltraExplorerBarItem7, UltraExplorerBarItem8, UltraExplorerBarItem9, UltraExplorerBarItem12, UltraExplorerBarItem14, UltraExplorerBarItem15})
        UltraExplorerBarGroup2.Key = "Consumables"
        UltraExplorerBarGroup2.Text = "Consumables"
        Me.UltraExplorerBar1.Groups.AddRange(New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup() {UltraExplorerBarGroup1, UltraExplorerBarGroup2})
        Me.UltraExplorerBar1.GroupSettings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.LargeImagesWithText
        Me.UltraExplorerBar1.ImageSizeLarge = New System.Drawing.Size(60, 60)
        Me.UltraExplorerBar1.Location = New System.Drawing.Point(0, 0)
        Me.UltraExplorerBar1.Name = "UltraExplorerBar1"
        Me.UltraExplorerBar1.SettingsKey = "frmAssetView_V2.UltraExplorerBar1"
        Me.UltraExplorerBar1.Size = New System.Drawing.Size(142, 626)
        Me.UltraExplorerBar1.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.Listbar
        Me.UltraExplorerBar1.TabIndex = 18
        '
        'UltraTabPageControl8
        '
        Me.UltraTabPageControl8.Controls.Add(Me.gbDepreciate)
        Me.UltraTabPageControl8.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl8.Name = "UltraTabPageControl8"
        Me.UltraTabPageControl8.Size = New System.Drawing.Size(836, 405)
        '
        'gbDepreciate
        '
        Me.gbDepreciate.Location = New System.Drawing.Point(3, 3)
        Me.gbDepreciate.Name = "gbDepreciate"
        Me.gbDepreciate.Size = New System.Drawing.Size(830, 432)
        Me.gbDepreciate.TabIndex = 1
        '
        'UltraTabPageControl7
        '
        Me.UltraTabPageControl7.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl7.Name = "UltraTabPageControl7"
        Me.UltraTabPageControl7.Size = New System.Drawing.Size(836, 405)
        '
        'UltraTabPageControl5
        '
        Me.UltraTabPageControl5.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl5.Name = "UltraTabPageControl5"
        Me.UltraTabPageControl5.Size = New System.Drawing.Size(836, 405)
        '
        'UltraTabPageControl4
        '
        Me.UltraTabPageControl4.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        Me.UltraTabPageControl4.Size = New System.Drawing.Size(836, 405)
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(836, 405)
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(836, 405)
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(836, 405)
        '
        'UltraGridPrintDocument1
        '
        Me.UltraGridPrintDocument1.Grid = Me.dgConsumables
        Me.UltraGridPrintDocument1.OriginAtMargins = True
        Me.UltraGridPrintDocument1.SaveSettings = True
        Me.UltraGridPrintDocument1.SettingsKey = "frmAssetView.UltraGridPrintDocument1"
        '
        'UltraPrintPreviewDialog1
        '
        Me.UltraPrintPreviewDialog1.Document = Me.UltraGridPrintDocument1
        Me.UltraPrintPreviewDialog1.Name = "UltraPrintPreviewDialog1"
        '
        'UltraGridPrintDocument2
        '
        Me.UltraGridPrintDocument2.SettingsKey = "frmAssetView_V2.UltraGridPrintDocument2"
        '
        'frmAssetView_V2
        '
        Me.AcceptButton = Me.btnSearch
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1170, 630)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmAssetView_V2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmUsersView"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.UltraTabPageControl6.ResumeLayout(False)
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl9.ResumeLayout(False)
        CType(Me.dgConsumables, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl10.ResumeLayout(False)
        CType(Me.dgWeldingConsumables, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl11.ResumeLayout(False)
        CType(Me.dgTempAssetEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dgTempAssetEdit.ResumeLayout(False)
        Me.dgTempAssetEdit.PerformLayout()
        CType(Me.dgTempAsset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsDispatchBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsDispatch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsDispatchBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.tabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabControl.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.picImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraGroupBox2.ResumeLayout(False)
        Me.UltraGroupBox2.PerformLayout()
        CType(Me.chkIsActive, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLastName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFirstName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTypeDescription, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAsset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraExplorerBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl8.ResumeLayout(False)
        CType(Me.gbDepreciate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraGridPrintDocument1, System.Configuration.IPersistComponentSettings).LoadComponentSettings()
        Me.ResumeLayout(False)

    End Sub

End Class
