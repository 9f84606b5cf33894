Partial Class frmAssetEdit
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DateButton3 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim DateButton2 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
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
        Me.tabSchedule = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.gbDate = New Infragistics.Win.Misc.UltraGroupBox
        Me.calNextDate = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.UltraTabPageControl9 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.gbWeekly = New Infragistics.Win.Misc.UltraGroupBox
        Me.chkWeeklyFri = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkWeeklySat = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkWeeklyWed = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkWeeklyTue = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkWeeklyThu = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkWeeklyMon = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.chkWeeklySun = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraLabel30 = New Infragistics.Win.Misc.UltraLabel
        Me.cbNoOfWeeks = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.UltraLabel29 = New Infragistics.Win.Misc.UltraLabel
        Me.calWeekStart = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.UltraTabPageControl10 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.gbMonthly = New Infragistics.Win.Misc.UltraGroupBox
        Me.cbMonthlyDay3 = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.cbMonthlyDay2 = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.UltraLabel36 = New Infragistics.Win.Misc.UltraLabel
        Me.cbMonthlyMonth2 = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.UltraLabel35 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel34 = New Infragistics.Win.Misc.UltraLabel
        Me.cbMonthlyMonth1 = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.UltraLabel33 = New Infragistics.Win.Misc.UltraLabel
        Me.cbMonthlyDay1 = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.UltraLabel32 = New Infragistics.Win.Misc.UltraLabel
        Me.osMonthType1 = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UltraLabel31 = New Infragistics.Win.Misc.UltraLabel
        Me.calMonthlyStart = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.UltraTabPageControl11 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.gbAnnually = New Infragistics.Win.Misc.UltraGroupBox
        Me.UltraLabel42 = New Infragistics.Win.Misc.UltraLabel
        Me.calAnuallyStart = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
        Me.UltraTabPageControl12 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.UltraGroupBox3 = New Infragistics.Win.Misc.UltraGroupBox
        Me.txtMileage = New Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Me.UltraLabel51 = New Infragistics.Win.Misc.UltraLabel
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
        Me.UltraLabel46 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel47 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel48 = New Infragistics.Win.Misc.UltraLabel
        Me.gbDepreciationClassInfo = New Infragistics.Win.Misc.UltraGroupBox
        Me.lblDepreciationLife = New Infragistics.Win.Misc.UltraLabel
        Me.lblDepreciationMethod = New Infragistics.Win.Misc.UltraLabel
        Me.lblDepreciationClass = New Infragistics.Win.Misc.UltraLabel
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
        CType(Me.gbWeekly, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbWeekly.SuspendLayout()
        CType(Me.chkWeeklyFri, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkWeeklySat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkWeeklyWed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkWeeklyTue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkWeeklyThu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkWeeklyMon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkWeeklySun, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbNoOfWeeks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.calWeekStart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl10.SuspendLayout()
        CType(Me.gbMonthly, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbMonthly.SuspendLayout()
        CType(Me.cbMonthlyDay3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbMonthlyDay2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbMonthlyMonth2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbMonthlyMonth1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbMonthlyDay1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.osMonthType1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.calMonthlyStart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl11.SuspendLayout()
        CType(Me.gbAnnually, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAnnually.SuspendLayout()
        CType(Me.calAnuallyStart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl12.SuspendLayout()
        CType(Me.UltraGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraGroupBox3.SuspendLayout()
        CType(Me.txtMileage, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.calNextDate.DateButtons.Add(DateButton3)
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
        Me.UltraTabPageControl9.Controls.Add(Me.gbWeekly)
        Me.UltraTabPageControl9.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl9.Name = "UltraTabPageControl9"
        Me.UltraTabPageControl9.Size = New System.Drawing.Size(290, 168)
        '
        'gbWeekly
        '
        Me.gbWeekly.Controls.Add(Me.chkWeeklyFri)
        Me.gbWeekly.Controls.Add(Me.chkWeeklySat)
        Me.gbWeekly.Controls.Add(Me.chkWeeklyWed)
        Me.gbWeekly.Controls.Add(Me.chkWeeklyTue)
        Me.gbWeekly.Controls.Add(Me.chkWeeklyThu)
        Me.gbWeekly.Controls.Add(Me.chkWeeklyMon)
        Me.gbWeekly.Controls.Add(Me.chkWeeklySun)
        Me.gbWeekly.Controls.Add(Me.UltraLabel30)
        Me.gbWeekly.Controls.Add(Me.cbNoOfWeeks)
        Me.gbWeekly.Controls.Add(Me.UltraLabel29)
        Me.gbWeekly.Controls.Add(Me.calWeekStart)
        Me.gbWeekly.Location = New System.Drawing.Point(3, 3)
        Me.gbWeekly.Name = "gbWeekly"
        Me.gbWeekly.Size = New System.Drawing.Size(282, 162)
        Me.gbWeekly.TabIndex = 4
        Me.gbWeekly.Text = "Weekly:"
        '
        'chkWeeklyFri
        '
        Me.chkWeeklyFri.Location = New System.Drawing.Point(73, 101)
        Me.chkWeeklyFri.Name = "chkWeeklyFri"
        Me.chkWeeklyFri.Size = New System.Drawing.Size(49, 20)
        Me.chkWeeklyFri.TabIndex = 9
        Me.chkWeeklyFri.Text = "Fri"
        '
        'chkWeeklySat
        '
        Me.chkWeeklySat.Location = New System.Drawing.Point(128, 101)
        Me.chkWeeklySat.Name = "chkWeeklySat"
        Me.chkWeeklySat.Size = New System.Drawing.Size(49, 20)
        Me.chkWeeklySat.TabIndex = 10
        Me.chkWeeklySat.Text = "Sat"
        '
        'chkWeeklyWed
        '
        Me.chkWeeklyWed.Location = New System.Drawing.Point(183, 82)
        Me.chkWeeklyWed.Name = "chkWeeklyWed"
        Me.chkWeeklyWed.Size = New System.Drawing.Size(49, 20)
        Me.chkWeeklyWed.TabIndex = 6
        Me.chkWeeklyWed.Text = "Wed"
        '
        'chkWeeklyTue
        '
        Me.chkWeeklyTue.Location = New System.Drawing.Point(128, 82)
        Me.chkWeeklyTue.Name = "chkWeeklyTue"
        Me.chkWeeklyTue.Size = New System.Drawing.Size(49, 20)
        Me.chkWeeklyTue.TabIndex = 5
        Me.chkWeeklyTue.Text = "Tue"
        '
        'chkWeeklyThu
        '
        Me.chkWeeklyThu.Location = New System.Drawing.Point(18, 101)
        Me.chkWeeklyThu.Name = "chkWeeklyThu"
        Me.chkWeeklyThu.Size = New System.Drawing.Size(49, 20)
        Me.chkWeeklyThu.TabIndex = 7
        Me.chkWeeklyThu.Text = "Thu"
        '
        'chkWeeklyMon
        '
        Me.chkWeeklyMon.Location = New System.Drawing.Point(73, 82)
        Me.chkWeeklyMon.Name = "chkWeeklyMon"
        Me.chkWeeklyMon.Size = New System.Drawing.Size(49, 20)
        Me.chkWeeklyMon.TabIndex = 4
        Me.chkWeeklyMon.Text = "Mon"
        '
        'chkWeeklySun
        '
        Me.chkWeeklySun.Location = New System.Drawing.Point(18, 82)
        Me.chkWeeklySun.Name = "chkWeeklySun"
        Me.chkWeeklySun.Size = New System.Drawing.Size(49, 20)
        Me.chkWeeklySun.TabIndex = 3
        Me.chkWeeklySun.Text = "Sun"
        '
        'UltraLabel30
        '
        Me.UltraLabel30.Location = New System.Drawing.Point(111, 57)
        Me.UltraLabel30.Name = "UltraLabel30"
        Me.UltraLabel30.TabIndex = 2
        Me.UltraLabel30.Text = "week(s) on :"
        '
        'cbNoOfWeeks
        '
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cbNoOfWeeks.DisplayLayout.Appearance = Appearance1
        Me.cbNoOfWeeks.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbNoOfWeeks.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance2.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance2.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance2.BorderColor = System.Drawing.SystemColors.Window
        Me.cbNoOfWeeks.DisplayLayout.GroupByBox.Appearance = Appearance2
        Appearance3.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbNoOfWeeks.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance3
        Me.cbNoOfWeeks.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance4.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance4.BackColor2 = System.Drawing.SystemColors.Control
        Appearance4.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance4.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbNoOfWeeks.DisplayLayout.GroupByBox.PromptAppearance = Appearance4
        Me.cbNoOfWeeks.DisplayLayout.MaxColScrollRegions = 1
        Me.cbNoOfWeeks.DisplayLayout.MaxRowScrollRegions = 1
        Appearance5.BackColor = System.Drawing.SystemColors.Window
        Appearance5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbNoOfWeeks.DisplayLayout.Override.ActiveCellAppearance = Appearance5
        Appearance6.BackColor = System.Drawing.SystemColors.Highlight
        Appearance6.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cbNoOfWeeks.DisplayLayout.Override.ActiveRowAppearance = Appearance6
        Me.cbNoOfWeeks.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cbNoOfWeeks.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance7.BackColor = System.Drawing.SystemColors.Window
        Me.cbNoOfWeeks.DisplayLayout.Override.CardAreaAppearance = Appearance7
        Appearance8.BorderColor = System.Drawing.Color.Silver
        Appearance8.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cbNoOfWeeks.DisplayLayout.Override.CellAppearance = Appearance8
        Me.cbNoOfWeeks.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cbNoOfWeeks.DisplayLayout.Override.CellPadding = 0
        Appearance9.BackColor = System.Drawing.SystemColors.Control
        Appearance9.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance9.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance9.BorderColor = System.Drawing.SystemColors.Window
        Me.cbNoOfWeeks.DisplayLayout.Override.GroupByRowAppearance = Appearance9
        Appearance24.TextHAlignAsString = "Left"
        Me.cbNoOfWeeks.DisplayLayout.Override.HeaderAppearance = Appearance24
        Me.cbNoOfWeeks.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cbNoOfWeeks.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance25.BackColor = System.Drawing.SystemColors.Window
        Appearance25.BorderColor = System.Drawing.Color.Silver
        Me.cbNoOfWeeks.DisplayLayout.Override.RowAppearance = Appearance25
        Me.cbNoOfWeeks.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance26.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cbNoOfWeeks.DisplayLayout.Override.TemplateAddRowAppearance = Appearance26
        Me.cbNoOfWeeks.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cbNoOfWeeks.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cbNoOfWeeks.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cbNoOfWeeks.DropDownStyle = Infragistics.Win.UltraWinGrid.UltraComboStyle.DropDownList
        Me.cbNoOfWeeks.Location = New System.Drawing.Point(63, 53)
        Me.cbNoOfWeeks.Name = "cbNoOfWeeks"
        Me.cbNoOfWeeks.Size = New System.Drawing.Size(42, 22)
        Me.cbNoOfWeeks.TabIndex = 1
        '
        'UltraLabel29
        '
        Me.UltraLabel29.Location = New System.Drawing.Point(18, 57)
        Me.UltraLabel29.Name = "UltraLabel29"
        Me.UltraLabel29.Size = New System.Drawing.Size(44, 23)
        Me.UltraLabel29.TabIndex = 0
        Me.UltraLabel29.Text = "Every"
        '
        'calWeekStart
        '
        Me.calWeekStart.DateButtons.Add(DateButton2)
        Me.calWeekStart.Format = "dddd  , dd/MM/yyyy"
        Me.calWeekStart.Location = New System.Drawing.Point(18, 19)
        Me.calWeekStart.Name = "calWeekStart"
        Me.calWeekStart.NonAutoSizeHeight = 21
        Me.calWeekStart.Size = New System.Drawing.Size(232, 21)
        Me.calWeekStart.TabIndex = 0
        Me.calWeekStart.Value = New Date(2008, 11, 25, 0, 0, 0, 0)
        '
        'UltraTabPageControl10
        '
        Me.UltraTabPageControl10.Controls.Add(Me.gbMonthly)
        Me.UltraTabPageControl10.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl10.Name = "UltraTabPageControl10"
        Me.UltraTabPageControl10.Size = New System.Drawing.Size(290, 168)
        '
        'gbMonthly
        '
        Me.gbMonthly.Controls.Add(Me.cbMonthlyDay3)
        Me.gbMonthly.Controls.Add(Me.cbMonthlyDay2)
        Me.gbMonthly.Controls.Add(Me.UltraLabel36)
        Me.gbMonthly.Controls.Add(Me.cbMonthlyMonth2)
        Me.gbMonthly.Controls.Add(Me.UltraLabel35)
        Me.gbMonthly.Controls.Add(Me.UltraLabel34)
        Me.gbMonthly.Controls.Add(Me.cbMonthlyMonth1)
        Me.gbMonthly.Controls.Add(Me.UltraLabel33)
        Me.gbMonthly.Controls.Add(Me.cbMonthlyDay1)
        Me.gbMonthly.Controls.Add(Me.UltraLabel32)
        Me.gbMonthly.Controls.Add(Me.osMonthType1)
        Me.gbMonthly.Controls.Add(Me.UltraLabel31)
        Me.gbMonthly.Controls.Add(Me.calMonthlyStart)
        Me.gbMonthly.Location = New System.Drawing.Point(3, 3)
        Me.gbMonthly.Name = "gbMonthly"
        Me.gbMonthly.Size = New System.Drawing.Size(286, 162)
        Me.gbMonthly.TabIndex = 6
        Me.gbMonthly.Text = "Monthly:"
        '
        'cbMonthlyDay3
        '
        Appearance10.BackColor = System.Drawing.SystemColors.Window
        Appearance10.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cbMonthlyDay3.DisplayLayout.Appearance = Appearance10
        Me.cbMonthlyDay3.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbMonthlyDay3.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance11.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance11.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance11.BorderColor = System.Drawing.SystemColors.Window
        Me.cbMonthlyDay3.DisplayLayout.GroupByBox.Appearance = Appearance11
        Appearance12.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbMonthlyDay3.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance12
        Me.cbMonthlyDay3.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance13.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance13.BackColor2 = System.Drawing.SystemColors.Control
        Appearance13.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance13.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbMonthlyDay3.DisplayLayout.GroupByBox.PromptAppearance = Appearance13
        Me.cbMonthlyDay3.DisplayLayout.MaxColScrollRegions = 1
        Me.cbMonthlyDay3.DisplayLayout.MaxRowScrollRegions = 1
        Appearance14.BackColor = System.Drawing.SystemColors.Window
        Appearance14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbMonthlyDay3.DisplayLayout.Override.ActiveCellAppearance = Appearance14
        Appearance15.BackColor = System.Drawing.SystemColors.Highlight
        Appearance15.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cbMonthlyDay3.DisplayLayout.Override.ActiveRowAppearance = Appearance15
        Me.cbMonthlyDay3.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cbMonthlyDay3.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance16.BackColor = System.Drawing.SystemColors.Window
        Me.cbMonthlyDay3.DisplayLayout.Override.CardAreaAppearance = Appearance16
        Appearance17.BorderColor = System.Drawing.Color.Silver
        Appearance17.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cbMonthlyDay3.DisplayLayout.Override.CellAppearance = Appearance17
        Me.cbMonthlyDay3.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cbMonthlyDay3.DisplayLayout.Override.CellPadding = 0
        Appearance18.BackColor = System.Drawing.SystemColors.Control
        Appearance18.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance18.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance18.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance18.BorderColor = System.Drawing.SystemColors.Window
        Me.cbMonthlyDay3.DisplayLayout.Override.GroupByRowAppearance = Appearance18
        Appearance19.TextHAlignAsString = "Left"
        Me.cbMonthlyDay3.DisplayLayout.Override.HeaderAppearance = Appearance19
        Me.cbMonthlyDay3.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cbMonthlyDay3.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance20.BackColor = System.Drawing.SystemColors.Window
        Appearance20.BorderColor = System.Drawing.Color.Silver
        Me.cbMonthlyDay3.DisplayLayout.Override.RowAppearance = Appearance20
        Me.cbMonthlyDay3.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance21.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cbMonthlyDay3.DisplayLayout.Override.TemplateAddRowAppearance = Appearance21
        Me.cbMonthlyDay3.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cbMonthlyDay3.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cbMonthlyDay3.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cbMonthlyDay3.Location = New System.Drawing.Point(79, 77)
        Me.cbMonthlyDay3.Name = "cbMonthlyDay3"
        Me.cbMonthlyDay3.Size = New System.Drawing.Size(89, 22)
        Me.cbMonthlyDay3.TabIndex = 13
        Me.cbMonthlyDay3.Text = "Monday"
        '
        'cbMonthlyDay2
        '
        Appearance22.BackColor = System.Drawing.SystemColors.Window
        Appearance22.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cbMonthlyDay2.DisplayLayout.Appearance = Appearance22
        Me.cbMonthlyDay2.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbMonthlyDay2.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance35.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance35.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance35.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance35.BorderColor = System.Drawing.SystemColors.Window
        Me.cbMonthlyDay2.DisplayLayout.GroupByBox.Appearance = Appearance35
        Appearance36.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbMonthlyDay2.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance36
        Me.cbMonthlyDay2.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance37.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance37.BackColor2 = System.Drawing.SystemColors.Control
        Appearance37.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance37.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbMonthlyDay2.DisplayLayout.GroupByBox.PromptAppearance = Appearance37
        Me.cbMonthlyDay2.DisplayLayout.MaxColScrollRegions = 1
        Me.cbMonthlyDay2.DisplayLayout.MaxRowScrollRegions = 1
        Appearance38.BackColor = System.Drawing.SystemColors.Window
        Appearance38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbMonthlyDay2.DisplayLayout.Override.ActiveCellAppearance = Appearance38
        Appearance39.BackColor = System.Drawing.SystemColors.Highlight
        Appearance39.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cbMonthlyDay2.DisplayLayout.Override.ActiveRowAppearance = Appearance39
        Me.cbMonthlyDay2.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cbMonthlyDay2.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance40.BackColor = System.Drawing.SystemColors.Window
        Me.cbMonthlyDay2.DisplayLayout.Override.CardAreaAppearance = Appearance40
        Appearance41.BorderColor = System.Drawing.Color.Silver
        Appearance41.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cbMonthlyDay2.DisplayLayout.Override.CellAppearance = Appearance41
        Me.cbMonthlyDay2.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cbMonthlyDay2.DisplayLayout.Override.CellPadding = 0
        Appearance42.BackColor = System.Drawing.SystemColors.Control
        Appearance42.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance42.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance42.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance42.BorderColor = System.Drawing.SystemColors.Window
        Me.cbMonthlyDay2.DisplayLayout.Override.GroupByRowAppearance = Appearance42
        Appearance43.TextHAlignAsString = "Left"
        Me.cbMonthlyDay2.DisplayLayout.Override.HeaderAppearance = Appearance43
        Me.cbMonthlyDay2.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cbMonthlyDay2.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance44.BackColor = System.Drawing.SystemColors.Window
        Appearance44.BorderColor = System.Drawing.Color.Silver
        Me.cbMonthlyDay2.DisplayLayout.Override.RowAppearance = Appearance44
        Me.cbMonthlyDay2.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance45.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cbMonthlyDay2.DisplayLayout.Override.TemplateAddRowAppearance = Appearance45
        Me.cbMonthlyDay2.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.cbMonthlyDay2.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.cbMonthlyDay2.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.cbMonthlyDay2.Location = New System.Drawing.Point(29, 77)
        Me.cbMonthlyDay2.Name = "cbMonthlyDay2"
        Me.cbMonthlyDay2.Size = New System.Drawing.Size(50, 22)
        Me.cbMonthlyDay2.TabIndex = 12
        Me.cbMonthlyDay2.Text = "1st"
        '
        'UltraLabel36
        '
        Me.UltraLabel36.Location = New System.Drawing.Point(236, 83)
        InitializeScheduleAndDetailsLayout()
        InitializeAssetTypeAndFinancialsLayout()
        InitializeMaintenanceTabLayout()
        InitializeUserDefinedAndTabsLayout()
    End Sub
End Class
