Partial Class frmAssetEdit_Calvevik
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DateButton1 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim DateButton2 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim DateButton3 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim DateButton4 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim DateButton5 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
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
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.tabSchedule = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.gbDate = New Infragistics.Win.Misc.UltraGroupBox
        Me.calNextDate = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.UltraTabPageControl9 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraGroupBox5 = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraLabel29 = New Infragistics.Win.Misc.UltraLabel
        Me.calWeekStart = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.UltraTabPageControl10 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraGroupBox6 = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraLabel30 = New Infragistics.Win.Misc.UltraLabel
        Me.calMonthlyStart = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.UltraTabPageControl11 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.gbAnnually = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraLabel42 = New Infragistics.Win.Misc.UltraLabel
        Me.calAnuallyStart = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.UltraTabPageControl12 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraGroupBox3 = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraLabel31 = New Infragistics.Win.Misc.UltraLabel
        Me.calBiAnnuallyStart = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.UltraTabPageControl13 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraGroupBox4 = New Infragistics.Win.Misc.UltraGroupBox
        Me.txtHours = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraLabel11 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.btnZone = New Infragistics.Win.Misc.UltraButton
        Me.cmbZone = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.UltraLabel54 = New Infragistics.Win.Misc.UltraLabel
        Me.btnRegion = New Infragistics.Win.Misc.UltraButton
        Me.cmbRegion = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.UltraLabel53 = New Infragistics.Win.Misc.UltraLabel
        Me.grAsset = New Infragistics.Win.Misc.UltraGroupBox
        Me.txtSerialNo = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblSerialNumber = New Infragistics.Win.Misc.UltraLabel
        Me.txtUserDefined10 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel52 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel49 = New Infragistics.Win.Misc.UltraLabel
        Me.btnSite = New Infragistics.Win.Misc.UltraButton
        Me.btnDeptCode = New Infragistics.Win.Misc.UltraButton
        Me.btnAssetType = New Infragistics.Win.Misc.UltraButton
        Me.btnLocation = New Infragistics.Win.Misc.UltraButton
        Me.gbTypeInfo = New Infragistics.Win.Misc.UltraGroupBox
        Me.lblSupplier = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel50 = New Infragistics.Win.Misc.UltraLabel
        Me.lblCategory = New Infragistics.Win.Misc.UltraLabel
        Me.lblModel = New Infragistics.Win.Misc.UltraLabel
        Me.lblManufacturer = New Infragistics.Win.Misc.UltraLabel
        Me.lblDescription = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel12 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.txtAdditionalInfo = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel
        Me.cbSite = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.UltraLabel8 = New Infragistics.Win.Misc.UltraLabel
        Me.cbCondition = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.cbLocation = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.UltraLabel10 = New Infragistics.Win.Misc.UltraLabel
        Me.cmbDeptCode = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.UltraLabel9 = New Infragistics.Win.Misc.UltraLabel
        Me.cbType = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraTabPageControl8 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.gbDepreciate = New Infragistics.Win.Misc.UltraGroupBox
        Me.lblYearConverions = New Infragistics.Win.Misc.UltraLabel
        Me.ceCurrentValue = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
        Me.UltraLabel43 = New Infragistics.Win.Misc.UltraLabel
        Me.txtPeriod = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel14 = New Infragistics.Win.Misc.UltraLabel
        Me.calDepreciationEndDate = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.chkDepreciate = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.calDepreciationBeginDate = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.calPurchaseDate = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.ceTotalDepreciation = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
        Me.ceCurrentDepreciation = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
        Me.ceBookValue = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
        Me.ceSalvageValue = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
        Me.cePurchaseCost = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
        Me.txtDepreciationPO = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.gbDepreciationClassInfo = New Infragistics.Win.Misc.UltraGroupBox
        Me.lblDepreciationLife = New Infragistics.Win.Misc.UltraLabel
        Me.lblDepreciationMethod = New Infragistics.Win.Misc.UltraLabel
        Me.lblDepreciationClass = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel48 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel47 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel46 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel45 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel44 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel41 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel40 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel39 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel38 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.dgAttachment = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.pbAssetPicture = New Infragistics.Win.UltraWinEditors.UltraPictureBox
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkMaintainAsset = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.UltraLabel17 = New Infragistics.Win.Misc.UltraLabel
        Me.txtInstructions = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.txtProvider = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel19 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel18 = New Infragistics.Win.Misc.UltraLabel
        Me.calWarrantyEnds = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.calWarrantyBegins = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.gbSchedule = New Infragistics.Win.Misc.UltraGroupBox
        Me.lblAssignedTo = New Infragistics.Win.Misc.UltraLabel
        Me.btnEmployee = New Infragistics.Win.Misc.UltraButton
        Me.cbAssignedTo = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.UltraLabel37 = New Infragistics.Win.Misc.UltraLabel
        Me.tcMaintainancePeriod = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage2 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.txtNextDate = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel20 = New Infragistics.Win.Misc.UltraLabel
        Me.gbHistory = New Infragistics.Win.Misc.UltraGroupBox
        Me.dgMaintenanceHistory = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraTabPageControl5 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.dgTransactionHistory = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraTabPageControl7 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraGroupBox9 = New Infragistics.Win.Misc.UltraGroupBox
        Me.calUserDefined13 = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.calUserDefined15 = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.calUserDefined14 = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.calUserDefined12 = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.calUserDefined11 = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.lblUserDefined14 = New Infragistics.Win.Misc.UltraLabel
        Me.lblUserDefined15 = New Infragistics.Win.Misc.UltraLabel
        Me.lblUserDefined11 = New Infragistics.Win.Misc.UltraLabel
        Me.lblUserDefined12 = New Infragistics.Win.Misc.UltraLabel
        Me.lblUserDefined13 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraGroupBox8 = New Infragistics.Win.Misc.UltraGroupBox
        Me.txtUserDefined9 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblUserDefined9 = New Infragistics.Win.Misc.UltraLabel
        Me.lblUserDefined6 = New Infragistics.Win.Misc.UltraLabel
        Me.txtUserDefined8 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblUserDefined7 = New Infragistics.Win.Misc.UltraLabel
        Me.txtUserDefined7 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblUserDefined8 = New Infragistics.Win.Misc.UltraLabel
        Me.txtUserDefined6 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraGroupBox7 = New Infragistics.Win.Misc.UltraGroupBox
        Me.txtUserDefined5 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.txtUserDefined4 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblUserDefined4 = New Infragistics.Win.Misc.UltraLabel
        Me.lblUserDefined5 = New Infragistics.Win.Misc.UltraLabel
        Me.lblUserDefined1 = New Infragistics.Win.Misc.UltraLabel
        Me.txtUserDefined3 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblUserDefined2 = New Infragistics.Win.Misc.UltraLabel
        Me.txtUserDefined2 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.lblUserDefined3 = New Infragistics.Win.Misc.UltraLabel
        Me.txtUserDefined1 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraTabPageControl6 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.lblResult = New Infragistics.Win.Misc.UltraLabel
        Me.txtAssetTypeDescription = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.tabAsset = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox
        Me.txtBarcode = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel55 = New Infragistics.Win.Misc.UltraLabel
        Me.btnAutoNumber = New Infragistics.Win.Misc.UltraButton
        Me.btnReadTag = New Infragistics.Win.Misc.UltraButton
        Me.txtAssetNo = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel13 = New Infragistics.Win.Misc.UltraLabel
        Me.lstbarAction = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
        Me.UltraPrintPreviewControl1 = New Infragistics.Win.Printing.UltraPrintPreviewControl
        Me.UltraTextEditor1 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraTextEditor2 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel15 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel16 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel21 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraTextEditor3 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel22 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraTextEditor4 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel23 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraTextEditor5 = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel24 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel25 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel26 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel27 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel28 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraPrintPreviewDialog1 = New Infragistics.Win.Printing.UltraPrintPreviewDialog(Me.components)
        Me.UltraGridPrintDocument1 = New Infragistics.Win.UltraWinGrid.UltraGridPrintDocument(Me.components)
        Me.UltraGridPrintDocument2 = New Infragistics.Win.UltraWinGrid.UltraGridPrintDocument(Me.components)
        Me.UltraPrintPreviewDialog2 = New Infragistics.Win.Printing.UltraPrintPreviewDialog(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tabSchedule.SuspendLayout()
        CType(Me.gbDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDate.SuspendLayout()
        CType(Me.calNextDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl9.SuspendLayout()
        CType(Me.UltraGroupBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox5.SuspendLayout()
        CType(Me.calWeekStart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl10.SuspendLayout()
        CType(Me.UltraGroupBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox6.SuspendLayout()
        CType(Me.calMonthlyStart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl11.SuspendLayout()
        CType(Me.gbAnnually, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAnnually.SuspendLayout()
        CType(Me.calAnuallyStart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl12.SuspendLayout()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox3.SuspendLayout()
        CType(Me.calBiAnnuallyStart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl13.SuspendLayout()
        CType(Me.UltraGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox4.SuspendLayout()
        CType(Me.txtHours, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl1.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox1.SuspendLayout()
        CType(Me.cmbZone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbRegion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grAsset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grAsset.SuspendLayout()
        CType(Me.txtSerialNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUserDefined10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbTypeInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTypeInfo.SuspendLayout()
        CType(Me.txtAdditionalInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbSite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbCondition, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDeptCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl8.SuspendLayout()
        CType(Me.gbDepreciate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDepreciate.SuspendLayout()
        CType(Me.ceCurrentValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPeriod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.calDepreciationEndDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkDepreciate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.calDepreciationBeginDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.calPurchaseDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceTotalDepreciation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceCurrentDepreciation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceBookValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceSalvageValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cePurchaseCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDepreciationPO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbDepreciationClassInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDepreciationClassInfo.SuspendLayout()
        Me.UltraTabPageControl2.SuspendLayout()
        CType(Me.dgAttachment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl3.SuspendLayout()
        Me.UltraTabPageControl4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.chkMaintainAsset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.txtInstructions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.calWarrantyEnds, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.calWarrantyBegins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbSchedule, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSchedule.SuspendLayout()
        CType(Me.cbAssignedTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tcMaintainancePeriod, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tcMaintainancePeriod.SuspendLayout()
        CType(Me.txtNextDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbHistory.SuspendLayout()
        CType(Me.dgMaintenanceHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl5.SuspendLayout()
        CType(Me.dgTransactionHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl7.SuspendLayout()
        CType(Me.UltraGroupBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox9.SuspendLayout()
        CType(Me.calUserDefined13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.calUserDefined15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.calUserDefined14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.calUserDefined12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.calUserDefined11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox8.SuspendLayout()
        CType(Me.txtUserDefined9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUserDefined8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUserDefined7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUserDefined6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraGroupBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox7.SuspendLayout()
        CType(Me.txtUserDefined5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUserDefined4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUserDefined3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUserDefined2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUserDefined1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.txtAssetTypeDescription, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabAsset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAsset.SuspendLayout()
        CType(Me.UltraGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox2.SuspendLayout()
        CType(Me.txtBarcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAssetNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lstbarAction, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraPrintPreviewControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraTextEditor1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraTextEditor2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraTextEditor3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraTextEditor4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UltraTextEditor5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabSchedule
        '
        Me.tabSchedule.Controls.Add(Me.gbDate)
        Me.tabSchedule.Location = New System.Drawing.Point(1, 23)
        Me.tabSchedule.Name = "tabSchedule"
        Me.tabSchedule.Size = New System.Drawing.Size(290, 168)
        '
        'gbDate
        '
        Me.gbDate.Controls.Add(Me.calNextDate)
        Me.gbDate.Location = New System.Drawing.Point(6, 3)
        Me.gbDate.Name = "gbDate"
        Me.gbDate.Size = New System.Drawing.Size(284, 162)
        Me.gbDate.TabIndex = 3
        Me.gbDate.Text = "Date:"
        '
        'calNextDate
        '
        Me.calNextDate.DateButtons.Add(DateButton1)
        Me.calNextDate.Format = "dddd  , dd/MM/yyyy"
        Me.calNextDate.Location = New System.Drawing.Point(81, 19)
        Me.calNextDate.Name = "calNextDate"
        Me.calNextDate.NonAutoSizeHeight = 21
        Me.calNextDate.Size = New System.Drawing.Size(186, 21)
        Me.calNextDate.TabIndex = 0
        Me.calNextDate.Value = New Date(2009, 5, 6, 0, 0, 0, 0)
        '
        'UltraTabPageControl9
        '
        Me.UltraTabPageControl9.Controls.Add(Me.UltraGroupBox5)
        Me.UltraTabPageControl9.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl9.Name = "UltraTabPageControl9"
        Me.UltraTabPageControl9.Size = New System.Drawing.Size(290, 168)
        '
        'UltraGroupBox5
        '
        Me.UltraGroupBox5.Controls.Add(Me.UltraLabel29)
        Me.UltraGroupBox5.Controls.Add(Me.calWeekStart)
        Me.UltraGroupBox5.Location = New System.Drawing.Point(3, 3)
        Me.UltraGroupBox5.Name = "UltraGroupBox5"
        Me.UltraGroupBox5.Size = New System.Drawing.Size(284, 162)
        Me.UltraGroupBox5.TabIndex = 16
        Me.UltraGroupBox5.Text = "3 Monthly"
        '
        'UltraLabel29
        '
        Appearance1.TextHAlignAsString = "Center"
        Appearance1.TextVAlignAsString = "Middle"
        Me.UltraLabel29.Appearance = Appearance1
        Me.UltraLabel29.Location = New System.Drawing.Point(6, 44)
        Me.UltraLabel29.Name = "UltraLabel29"
        Me.UltraLabel29.Size = New System.Drawing.Size(72, 18)
        Me.UltraLabel29.TabIndex = 1
        Me.UltraLabel29.Text = "Sched. Start:"
        '
        'calWeekStart
        '
        Me.calWeekStart.DateButtons.Add(DateButton2)
        Me.calWeekStart.Format = "dddd  , dd/MM/yyyy"
        Me.calWeekStart.Location = New System.Drawing.Point(84, 43)
        Me.calWeekStart.Name = "calWeekStart"
        Me.calWeekStart.NonAutoSizeHeight = 21
        Me.calWeekStart.Size = New System.Drawing.Size(186, 21)
        Me.calWeekStart.TabIndex = 0
        Me.calWeekStart.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        '
        'UltraTabPageControl10
        '
        Me.UltraTabPageControl10.Controls.Add(Me.UltraGroupBox6)
        Me.UltraTabPageControl10.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl10.Name = "UltraTabPageControl10"
        Me.UltraTabPageControl10.Size = New System.Drawing.Size(290, 168)
        '
        'UltraGroupBox6
        '
        Me.UltraGroupBox6.Controls.Add(Me.UltraLabel30)
        Me.UltraGroupBox6.Controls.Add(Me.calMonthlyStart)
        Me.UltraGroupBox6.Location = New System.Drawing.Point(3, 3)
        Me.UltraGroupBox6.Name = "UltraGroupBox6"
        Me.UltraGroupBox6.Size = New System.Drawing.Size(284, 162)
        Me.UltraGroupBox6.TabIndex = 17
        Me.UltraGroupBox6.Text = "6 Monthly"
        '
        'UltraLabel30
        '
        Appearance2.TextHAlignAsString = "Center"
        Appearance2.TextVAlignAsString = "Middle"
        Me.UltraLabel30.Appearance = Appearance2
        Me.UltraLabel30.Location = New System.Drawing.Point(6, 44)
        Me.UltraLabel30.Name = "UltraLabel30"
        Me.UltraLabel30.Size = New System.Drawing.Size(72, 18)
        Me.UltraLabel30.TabIndex = 1
        Me.UltraLabel30.Text = "Sched. Start:"
        '
        'calMonthlyStart
        '
        Me.calMonthlyStart.DateButtons.Add(DateButton3)
        Me.calMonthlyStart.Format = "dddd  , dd/MM/yyyy"
        Me.calMonthlyStart.Location = New System.Drawing.Point(84, 43)
        Me.calMonthlyStart.Name = "calMonthlyStart"
        Me.calMonthlyStart.NonAutoSizeHeight = 21
        Me.calMonthlyStart.Size = New System.Drawing.Size(186, 21)
        Me.calMonthlyStart.TabIndex = 0
        Me.calMonthlyStart.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        '
        'UltraTabPageControl11
        '
        Me.UltraTabPageControl11.Controls.Add(Me.gbAnnually)
        Me.UltraTabPageControl11.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl11.Name = "UltraTabPageControl11"
        Me.UltraTabPageControl11.Size = New System.Drawing.Size(290, 168)
        '
        'gbAnnually
        '
        Me.gbAnnually.Controls.Add(Me.UltraLabel42)
        Me.gbAnnually.Controls.Add(Me.calAnuallyStart)
        Me.gbAnnually.Location = New System.Drawing.Point(3, 3)
        Me.gbAnnually.Name = "gbAnnually"
        Me.gbAnnually.Size = New System.Drawing.Size(284, 162)
        Me.gbAnnually.TabIndex = 15
        Me.gbAnnually.Text = "Annually:"
        '
        'UltraLabel42
        '
        Appearance3.TextHAlignAsString = "Center"
        Appearance3.TextVAlignAsString = "Middle"
        Me.UltraLabel42.Appearance = Appearance3
        Me.UltraLabel42.Location = New System.Drawing.Point(6, 44)
        Me.UltraLabel42.Name = "UltraLabel42"
        Me.UltraLabel42.Size = New System.Drawing.Size(72, 18)
        Me.UltraLabel42.TabIndex = 1
        Me.UltraLabel42.Text = "Sched. Start:"
        '
        'calAnuallyStart
        '
        Me.calAnuallyStart.DateButtons.Add(DateButton4)
        Me.calAnuallyStart.Format = "dddd  , dd/MM/yyyy"
        Me.calAnuallyStart.Location = New System.Drawing.Point(84, 43)
        Me.calAnuallyStart.Name = "calAnuallyStart"
        Me.calAnuallyStart.NonAutoSizeHeight = 21
        Me.calAnuallyStart.Size = New System.Drawing.Size(186, 21)
        Me.calAnuallyStart.TabIndex = 0
        Me.calAnuallyStart.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        '
        'UltraTabPageControl12
        '
        Me.UltraTabPageControl12.Controls.Add(Me.UltraGroupBox3)
        Me.UltraTabPageControl12.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl12.Name = "UltraTabPageControl12"
        Me.UltraTabPageControl12.Size = New System.Drawing.Size(290, 168)
        '
        'UltraGroupBox3
        '
        Me.UltraGroupBox3.Controls.Add(Me.UltraLabel31)
        Me.UltraGroupBox3.Controls.Add(Me.calBiAnnuallyStart)
        Me.UltraGroupBox3.Location = New System.Drawing.Point(3, 3)
        Me.UltraGroupBox3.Name = "UltraGroupBox3"
        Me.UltraGroupBox3.Size = New System.Drawing.Size(284, 162)
        Me.UltraGroupBox3.TabIndex = 16
        Me.UltraGroupBox3.Text = "Annually:"
        '
        'UltraLabel31
        '
        Appearance4.TextHAlignAsString = "Center"
        Appearance4.TextVAlignAsString = "Middle"
        Me.UltraLabel31.Appearance = Appearance4
        Me.UltraLabel31.Location = New System.Drawing.Point(6, 44)
        Me.UltraLabel31.Name = "UltraLabel31"
        Me.UltraLabel31.Size = New System.Drawing.Size(72, 18)
        Me.UltraLabel31.TabIndex = 1
        Me.UltraLabel31.Text = "Sched. Start:"
        '
        'calBiAnnuallyStart
        '
        Me.calBiAnnuallyStart.DateButtons.Add(DateButton5)
        Me.calBiAnnuallyStart.Format = "dddd  , dd/MM/yyyy"
        Me.calBiAnnuallyStart.Location = New System.Drawing.Point(84, 43)
        Me.calBiAnnuallyStart.Name = "calBiAnnuallyStart"
        Me.calBiAnnuallyStart.NonAutoSizeHeight = 21
        Me.calBiAnnuallyStart.Size = New System.Drawing.Size(186, 21)
        Me.calBiAnnuallyStart.TabIndex = 0
        Me.calBiAnnuallyStart.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        '
        'UltraTabPageControl13
        '
        Me.UltraTabPageControl13.Controls.Add(Me.UltraGroupBox4)
        Me.UltraTabPageControl13.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl13.Name = "UltraTabPageControl13"
        Me.UltraTabPageControl13.Size = New System.Drawing.Size(290, 168)
        '
        'UltraGroupBox4
        '
        Me.UltraGroupBox4.Controls.Add(Me.txtHours)
        Me.UltraGroupBox4.Controls.Add(Me.UltraLabel11)
        Me.UltraGroupBox4.Location = New System.Drawing.Point(3, 3)
        Me.UltraGroupBox4.Name = "UltraGroupBox4"
        Me.UltraGroupBox4.Size = New System.Drawing.Size(284, 162)
        Me.UltraGroupBox4.TabIndex = 17
        '
        'txtHours
        '
        Me.txtHours.Location = New System.Drawing.Point(47, 40)
        Me.txtHours.Name = "txtHours"
        Me.txtHours.Size = New System.Drawing.Size(149, 21)
        Me.txtHours.TabIndex = 21
        '
        'UltraLabel11
        '
        Me.UltraLabel11.AutoSize = True
        Me.UltraLabel11.Location = New System.Drawing.Point(202, 44)
        Me.UltraLabel11.Name = "UltraLabel11"
        Me.UltraLabel11.Size = New System.Drawing.Size(22, 14)
        Me.UltraLabel11.TabIndex = 3
        Me.UltraLabel11.Text = "Hrs"
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.UltraTabPageControl1.Controls.Add(Me.UltraGroupBox1)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(1, 23)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(836, 508)
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Appearance5.BackColor = System.Drawing.SystemColors.Control
        Appearance5.BackColor2 = System.Drawing.SystemColors.Control
        Me.UltraGroupBox1.Appearance = Appearance5
        Me.UltraGroupBox1.Controls.Add(Me.btnZone)
        Me.UltraGroupBox1.Controls.Add(Me.cmbZone)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel54)
        Me.UltraGroupBox1.Controls.Add(Me.btnRegion)
        Me.UltraGroupBox1.Controls.Add(Me.cmbRegion)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel53)
        Me.UltraGroupBox1.Controls.Add(Me.grAsset)
        Me.UltraGroupBox1.Controls.Add(Me.btnSite)
        Me.UltraGroupBox1.Controls.Add(Me.btnDeptCode)
        Me.UltraGroupBox1.Controls.Add(Me.btnAssetType)
        Me.UltraGroupBox1.Controls.Add(Me.btnLocation)
        Me.UltraGroupBox1.Controls.Add(Me.gbTypeInfo)
        Me.UltraGroupBox1.Controls.Add(Me.txtAdditionalInfo)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel7)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel4)
        Me.UltraGroupBox1.Controls.Add(Me.cbSite)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel8)
        Me.UltraGroupBox1.Controls.Add(Me.cbCondition)
        Me.UltraGroupBox1.Controls.Add(Me.cbLocation)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel10)
        Me.UltraGroupBox1.Controls.Add(Me.cmbDeptCode)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel9)
        Me.UltraGroupBox1.Controls.Add(Me.cbType)
        Me.UltraGroupBox1.Controls.Add(Me.UltraLabel3)
        Me.UltraGroupBox1.Location = New System.Drawing.Point(2, 3)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(831, 499)
        Me.UltraGroupBox1.TabIndex = 0
        Me.UltraGroupBox1.Text = "Details"
        '
        'btnZone
        '
        Me.btnZone.Location = New System.Drawing.Point(308, 102)
        Me.btnZone.Name = "btnZone"
        Me.btnZone.Size = New System.Drawing.Size(33, 22)
        Me.btnZone.TabIndex = 9
        Me.btnZone.Text = "..."
        '
        'cmbZone
        '
        Appearance6.BackColor = System.Drawing.SystemColors.Window
        Appearance6.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmbZone.DisplayLayout.Appearance = Appearance6
        Me.cmbZone.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cmbZone.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance7.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance7.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance7.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbZone.DisplayLayout.GroupByBox.Appearance = Appearance7
        Appearance8.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbZone.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance8
        Me.cmbZone.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance9.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance9.BackColor2 = System.Drawing.SystemColors.Control
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance9.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbZone.DisplayLayout.GroupByBox.PromptAppearance = Appearance9
        Me.cmbZone.DisplayLayout.MaxColScrollRegions = 1
        Me.cmbZone.DisplayLayout.MaxRowScrollRegions = 1
        Appearance10.BackColor = System.Drawing.SystemColors.Window
        Appearance10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbZone.DisplayLayout.Override.ActiveCellAppearance = Appearance10
        Appearance11.BackColor = System.Drawing.SystemColors.Highlight
        Appearance11.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmbZone.DisplayLayout.Override.ActiveRowAppearance = Appearance11
        Me.cmbZone.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cmbZone.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance12.BackColor = System.Drawing.SystemColors.Window
        Me.cmbZone.DisplayLayout.Override.CardAreaAppearance = Appearance12
        Appearance13.BorderColor = System.Drawing.Color.Silver
        Appearance13.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cmbZone.DisplayLayout.Override.CellAppearance = Appearance13
        Me.cmbZone.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        Me.cmbZone.DisplayLayout.Override.CellPadding = 0
        Appearance14.BackColor = System.Drawing.SystemColors.Control
        Appearance14.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance14.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance14.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance14.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbZone.DisplayLayout.Override.GroupByRowAppearance = Appearance14
        Appearance15.TextHAlignAsString = "Left"
        Me.cmbZone.DisplayLayout.Override.HeaderAppearance = Appearance15
        Me.cmbZone.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.cmbZone.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance16.BackColor = System.Drawing.SystemColors.Window
        Appearance16.BorderColor = System.Drawing.Color.Silver
        Me.cmbZone.DisplayLayout.Override.RowAppearance = Appearance16
        Me.cmbZone.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance17.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmbZone.DisplayLayout.Override.TemplateAddRowAppearance = Appearance17
        Me.cmbZone.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cmbZone.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cmbZone.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cmbZone.Location = New System.Drawing.Point(130, 102)
        Me.cmbZone.Name = "cmbZone"
        Me.cmbZone.Size = New System.Drawing.Size(172, 22)
        Me.cmbZone.TabIndex = 2
        '
        'UltraLabel54
        '
        Appearance18.ForeColor = System.Drawing.Color.Red
        Me.UltraLabel54.Appearance = Appearance18
        Me.UltraLabel54.Location = New System.Drawing.Point(13, 104)
        Me.UltraLabel54.Name = "UltraLabel54"
        Me.UltraLabel54.Size = New System.Drawing.Size(80, 23)
        Me.UltraLabel54.TabIndex = 41
        Me.UltraLabel54.Text = "Zone :"
        '
        'btnRegion
        '
        Me.btnRegion.Location = New System.Drawing.Point(308, 74)
        Me.btnRegion.Name = "btnRegion"
        Me.btnRegion.Size = New System.Drawing.Size(33, 22)
        Me.btnRegion.TabIndex = 8
        Me.btnRegion.Text = "..."
        '
        'cmbRegion
        '
        Appearance19.BackColor = System.Drawing.SystemColors.Window
        Appearance19.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cmbRegion.DisplayLayout.Appearance = Appearance19
        Me.cmbRegion.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cmbRegion.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance20.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance20.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance20.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance20.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbRegion.DisplayLayout.GroupByBox.Appearance = Appearance20
        Appearance21.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbRegion.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance21
        Me.cmbRegion.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance22.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance22.BackColor2 = System.Drawing.SystemColors.Control
        Appearance22.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance22.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cmbRegion.DisplayLayout.GroupByBox.PromptAppearance = Appearance22
        Me.cmbRegion.DisplayLayout.MaxColScrollRegions = 1
        Me.cmbRegion.DisplayLayout.MaxRowScrollRegions = 1
        Appearance23.BackColor = System.Drawing.SystemColors.Window
        Appearance23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbRegion.DisplayLayout.Override.ActiveCellAppearance = Appearance23
        Appearance24.BackColor = System.Drawing.SystemColors.Highlight
        Appearance24.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cmbRegion.DisplayLayout.Override.ActiveRowAppearance = Appearance24
        Me.cmbRegion.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cmbRegion.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance25.BackColor = System.Drawing.SystemColors.Window
        Me.cmbRegion.DisplayLayout.Override.CardAreaAppearance = Appearance25
        Appearance26.BorderColor = System.Drawing.Color.Silver
        Appearance26.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cmbRegion.DisplayLayout.Override.CellAppearance = Appearance26
        Me.cmbRegion.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        Me.cmbRegion.DisplayLayout.Override.CellPadding = 0
        Appearance27.BackColor = System.Drawing.SystemColors.Control
        Appearance27.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance27.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance27.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance27.BorderColor = System.Drawing.SystemColors.Window
        Me.cmbRegion.DisplayLayout.Override.GroupByRowAppearance = Appearance27
        Appearance28.TextHAlignAsString = "Left"
        Me.cmbRegion.DisplayLayout.Override.HeaderAppearance = Appearance28
        Me.cmbRegion.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.cmbRegion.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance29.BackColor = System.Drawing.SystemColors.Window
        Appearance29.BorderColor = System.Drawing.Color.Silver
        Me.cmbRegion.DisplayLayout.Override.RowAppearance = Appearance29
        Me.cmbRegion.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance30.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cmbRegion.DisplayLayout.Override.TemplateAddRowAppearance = Appearance30
        Me.cmbRegion.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cmbRegion.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cmbRegion.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cmbRegion.Location = New System.Drawing.Point(130, 74)
        Me.cmbRegion.Name = "cmbRegion"
        Me.cmbRegion.Size = New System.Drawing.Size(172, 22)
        Me.cmbRegion.TabIndex = 1
        '
        'UltraLabel53
        '
        Appearance31.ForeColor = System.Drawing.Color.Red
        Me.UltraLabel53.Appearance = Appearance31
        Me.UltraLabel53.Location = New System.Drawing.Point(13, 76)
        Me.UltraLabel53.Name = "UltraLabel53"
        Me.UltraLabel53.Size = New System.Drawing.Size(80, 23)
        Me.UltraLabel53.TabIndex = 38
        Me.UltraLabel53.Text = "Region :"
        '
        'grAsset
        '
        Me.grAsset.Controls.Add(Me.txtSerialNo)
        Me.grAsset.Controls.Add(Me.lblSerialNumber)
        Me.grAsset.Controls.Add(Me.txtUserDefined10)
        Me.grAsset.Controls.Add(Me.UltraLabel52)
        Me.grAsset.Controls.Add(Me.UltraLabel49)
        Me.grAsset.Location = New System.Drawing.Point(13, 244)
        Me.grAsset.Name = "grAsset"
        Me.grAsset.Size = New System.Drawing.Size(812, 55)
        Me.grAsset.TabIndex = 35
        Me.grAsset.Text = "Asset"
        '
        'txtSerialNo
        '
        Me.txtSerialNo.Location = New System.Drawing.Point(132, 19)
        Me.txtSerialNo.Name = "txtSerialNo"
        Me.InitializeAssetTypeAndFinancialsLayout()
        Me.InitializeMaintenanceTabLayout()
        Me.InitializeUserDefinedAndTabsLayout()
    End Sub
End Class
