Imports Infragistics.Win.UltraWinTabControl
Partial Class frmAssetEdit_V2_Org
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim CalendarCombo1_DateButton1 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim UltraGridBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("", 0)
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim CalendarCombo1_DateButton2 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton()
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Me.tabSchedule = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.gbDate = New Infragistics.Win.Misc.UltraGroupBox()
        Me.calNextDate = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo()
        Me.UltraTabPageControl9 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.gbWeekly = New Infragistics.Win.Misc.UltraGroupBox()
        Me.chkWeeklyFri = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkWeeklySat = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkWeeklyWed = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkWeeklyTue = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkWeeklyThu = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkWeeklyMon = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkWeeklySun = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.UltraLabel30 = New Infragistics.Win.Misc.UltraLabel()
        Me.cbNoOfWeeks = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.UltraLabel29 = New Infragistics.Win.Misc.UltraLabel()
        Me.calWeekStart = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo()
        Me.UltraTabPageControl10 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.gbMonthly = New Infragistics.Win.Misc.UltraGroupBox()
        Me.cbMonthlyDay3 = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cbMonthlyDay2 = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.UltraLabel36 = New Infragistics.Win.Misc.UltraLabel()
        Me.cbMonthlyMonth2 = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.UltraLabel35 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel34 = New Infragistics.Win.Misc.UltraLabel()
        Me.cbMonthlyMonth1 = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.UltraLabel33 = New Infragistics.Win.Misc.UltraLabel()
        Me.cbMonthlyDay1 = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.UltraLabel32 = New Infragistics.Win.Misc.UltraLabel()
        Me.osMonthType1 = New Infragistics.Win.UltraWinEditors.UltraOptionSet()
        Me.UltraLabel31 = New Infragistics.Win.Misc.UltraLabel()
        Me.calMonthlyStart = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo()
        Me.UltraTabPageControl11 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.gbAnnually = New Infragistics.Win.Misc.UltraGroupBox()
        Me.UltraLabel42 = New Infragistics.Win.Misc.UltraLabel()
        Me.calAnuallyStart = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo()
        Me.UltraTabPageControl12 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraGroupBox3 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.txtMileage = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.UltraLabel51 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraTabPageControl13 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraGroupBox4 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.txtHours = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.UltraLabel11 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.btnZone = New Infragistics.Win.Misc.UltraButton()
        Me.cmbZone = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.UltraLabel54 = New Infragistics.Win.Misc.UltraLabel()
        Me.btnRegion = New Infragistics.Win.Misc.UltraButton()
        Me.cmbRegion = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.UltraLabel53 = New Infragistics.Win.Misc.UltraLabel()
        Me.grAsset = New Infragistics.Win.Misc.UltraGroupBox()
        Me.txtSerialNo = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblSerialNumber = New Infragistics.Win.Misc.UltraLabel()
        Me.txtUserDefined10 = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.UltraLabel52 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel49 = New Infragistics.Win.Misc.UltraLabel()
        Me.btnSite = New Infragistics.Win.Misc.UltraButton()
        Me.btnDeptCode = New Infragistics.Win.Misc.UltraButton()
        Me.btnAssetType = New Infragistics.Win.Misc.UltraButton()
        Me.btnLocation = New Infragistics.Win.Misc.UltraButton()
        Me.gbTypeInfo = New Infragistics.Win.Misc.UltraGroupBox()
        Me.lblSupplier = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel50 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblCategory = New Infragistics.Win.Misc.UltraLabel()
        Me.lblModel = New Infragistics.Win.Misc.UltraLabel()
        Me.lblManufacturer = New Infragistics.Win.Misc.UltraLabel()
        Me.lblDescription = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel12 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel()
        Me.txtAdditionalInfo = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel()
        Me.cbSite = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.UltraLabel8 = New Infragistics.Win.Misc.UltraLabel()
        Me.cbCondition = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.cbLocation = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.UltraLabel10 = New Infragistics.Win.Misc.UltraLabel()
        Me.cmbDeptCode = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.UltraLabel9 = New Infragistics.Win.Misc.UltraLabel()
        Me.cbType = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraTabPageControl8 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.gbDepreciate = New Infragistics.Win.Misc.UltraGroupBox()
        Me.lblYearConverions = New Infragistics.Win.Misc.UltraLabel()
        Me.ceCurrentValue = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor()
        Me.UltraLabel43 = New Infragistics.Win.Misc.UltraLabel()
        Me.txtPeriod = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.UltraLabel14 = New Infragistics.Win.Misc.UltraLabel()
        Me.calDepreciationEndDate = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo()
        Me.chkDepreciate = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.calDepreciationBeginDate = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo()
        Me.calPurchaseDate = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo()
        Me.ceTotalDepreciation = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor()
        Me.ceCurrentDepreciation = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor()
        Me.ceBookValue = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor()
        Me.ceSalvageValue = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor()
        Me.cePurchaseCost = New Infragistics.Win.UltraWinEditors.UltraCurrencyEditor()
        Me.txtDepreciationPO = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.gbDepreciationClassInfo = New Infragistics.Win.Misc.UltraGroupBox()
        Me.lblDepreciationLife = New Infragistics.Win.Misc.UltraLabel()
        Me.lblDepreciationMethod = New Infragistics.Win.Misc.UltraLabel()
        Me.lblDepreciationClass = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel48 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel47 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel46 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel45 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel44 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel41 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel40 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel39 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel38 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.dgAttachment = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.pbAssetPicture = New Infragistics.Win.UltraWinEditors.UltraPictureBox()
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkCalibration = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkMaintainAsset = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.UltraLabel17 = New Infragistics.Win.Misc.UltraLabel()
        Me.txtInstructions = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtProvider = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.UltraLabel19 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel18 = New Infragistics.Win.Misc.UltraLabel()
        Me.calWarrantyEnds = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo()
        Me.calWarrantyBegins = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo()
        Me.gbSchedule = New Infragistics.Win.Misc.UltraGroupBox()
        Me.lblAssignedTo = New Infragistics.Win.Misc.UltraLabel()
        Me.btnEmployee = New Infragistics.Win.Misc.UltraButton()
        Me.cbAssignedTo = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.UltraLabel37 = New Infragistics.Win.Misc.UltraLabel()
        Me.tcMaintainancePeriod = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage2 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.txtNextDate = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.UltraLabel20 = New Infragistics.Win.Misc.UltraLabel()
        Me.gbHistory = New Infragistics.Win.Misc.UltraGroupBox()
        Me.dgMaintenanceHistory = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.UltraTabPageControl5 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.dgTransactionHistory = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.UltraTabPageControl7 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.UltraGroupBox9 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.calUserDefined13 = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo()
        Me.calUserDefined15 = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo()
        Me.calUserDefined14 = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo()
        Me.calUserDefined12 = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo()
        Me.calUserDefined11 = New Infragistics.Win.UltraWinSchedule.UltraCalendarCombo()
        Me.lblUserDefined14 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblUserDefined15 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblUserDefined11 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblUserDefined12 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblUserDefined13 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraGroupBox8 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.txtUserDefined9 = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblUserDefined9 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblUserDefined6 = New Infragistics.Win.Misc.UltraLabel()
        Me.txtUserDefined8 = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblUserDefined7 = New Infragistics.Win.Misc.UltraLabel()
        Me.txtUserDefined7 = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblUserDefined8 = New Infragistics.Win.Misc.UltraLabel()
        Me.txtUserDefined6 = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.UltraGroupBox7 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.txtUserDefined5 = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtUserDefined4 = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblUserDefined4 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblUserDefined5 = New Infragistics.Win.Misc.UltraLabel()
        Me.lblUserDefined1 = New Infragistics.Win.Misc.UltraLabel()
        Me.txtUserDefined3 = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblUserDefined2 = New Infragistics.Win.Misc.UltraLabel()
        Me.txtUserDefined2 = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblUserDefined3 = New Infragistics.Win.Misc.UltraLabel()
        Me.txtUserDefined1 = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.UltraTabPageControl6 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.lblResult = New Infragistics.Win.Misc.UltraLabel()
        Me.txtAssetTypeDescription = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.tabAsset = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.UltraGroupBox2 = New Infragistics.Win.Misc.UltraGroupBox()
        Me.txtBarcode = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.UltraLabel55 = New Infragistics.Win.Misc.UltraLabel()
        Me.btnAutoNumber = New Infragistics.Win.Misc.UltraButton()
        Me.btnReadTag = New Infragistics.Win.Misc.UltraButton()
        Me.txtAssetNo = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.UltraLabel13 = New Infragistics.Win.Misc.UltraLabel()
        Me.lstbarAction = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.UltraPrintPreviewControl1 = New Infragistics.Win.Printing.UltraPrintPreviewControl()
        Me.UltraTextEditor1 = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.UltraTextEditor2 = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.UltraLabel15 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel16 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel21 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraTextEditor3 = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.UltraLabel22 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraTextEditor4 = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.UltraLabel23 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraTextEditor5 = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.UltraLabel24 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel25 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel26 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel27 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel28 = New Infragistics.Win.Misc.UltraLabel()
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
        CType(Me.chkCalibration, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.tabSchedule.Size = New System.Drawing.Size(293, 168)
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
        Me.calNextDate.DateButtons.Add(CalendarCombo1_DateButton1)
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
        Me.UltraTabPageControl9.Size = New System.Drawing.Size(293, 168)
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
        Me.gbWeekly.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbWeekly.Location = New System.Drawing.Point(0, 0)
        Me.gbWeekly.Name = "gbWeekly"
        Me.gbWeekly.Size = New System.Drawing.Size(293, 168)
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
        Me.UltraLabel30.Size = New System.Drawing.Size(100, 23)
        Me.UltraLabel30.TabIndex = 2
        Me.UltraLabel30.Text = "week(s) on :"
        '
        'cbNoOfWeeks
        '
        Appearance18.BackColor = System.Drawing.SystemColors.Window
        Appearance18.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cbNoOfWeeks.DisplayLayout.Appearance = Appearance18
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridBand2.Columns.AddRange(New Object() {UltraGridColumn1})
        Me.cbNoOfWeeks.DisplayLayout.BandsSerializer.Add(UltraGridBand2)
        Me.cbNoOfWeeks.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbNoOfWeeks.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance25.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance25.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance25.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance25.BorderColor = System.Drawing.SystemColors.Window
        Me.cbNoOfWeeks.DisplayLayout.GroupByBox.Appearance = Appearance25
        Appearance21.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbNoOfWeeks.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance21
        Me.cbNoOfWeeks.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance1.BackColor2 = System.Drawing.SystemColors.Control
        Appearance1.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance1.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbNoOfWeeks.DisplayLayout.GroupByBox.PromptAppearance = Appearance1
        Me.cbNoOfWeeks.DisplayLayout.MaxColScrollRegions = 1
        Me.cbNoOfWeeks.DisplayLayout.MaxRowScrollRegions = 1
        Appearance9.BackColor = System.Drawing.SystemColors.Window
        Appearance9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbNoOfWeeks.DisplayLayout.Override.ActiveCellAppearance = Appearance9
        Appearance17.BackColor = System.Drawing.SystemColors.Highlight
        Appearance17.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cbNoOfWeeks.DisplayLayout.Override.ActiveRowAppearance = Appearance17
        Me.cbNoOfWeeks.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cbNoOfWeeks.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance2.BackColor = System.Drawing.SystemColors.Window
        Me.cbNoOfWeeks.DisplayLayout.Override.CardAreaAppearance = Appearance2
        Appearance5.BorderColor = System.Drawing.Color.Silver
        Appearance5.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cbNoOfWeeks.DisplayLayout.Override.CellAppearance = Appearance5
        Me.cbNoOfWeeks.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        Me.cbNoOfWeeks.DisplayLayout.Override.CellPadding = 0
        Appearance3.BackColor = System.Drawing.SystemColors.Control
        Appearance3.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance3.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance3.BorderColor = System.Drawing.SystemColors.Window
        Me.cbNoOfWeeks.DisplayLayout.Override.GroupByRowAppearance = Appearance3
        Appearance4.TextHAlignAsString = "Left"
        Me.cbNoOfWeeks.DisplayLayout.Override.HeaderAppearance = Appearance4
        Me.cbNoOfWeeks.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cbNoOfWeeks.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance10.BackColor = System.Drawing.SystemColors.Window
        Appearance10.BorderColor = System.Drawing.Color.Silver
        Me.cbNoOfWeeks.DisplayLayout.Override.RowAppearance = Appearance10
        Me.cbNoOfWeeks.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance11.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cbNoOfWeeks.DisplayLayout.Override.TemplateAddRowAppearance = Appearance11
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
        Me.calWeekStart.DateButtons.Add(CalendarCombo1_DateButton2)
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
        Me.UltraTabPageControl10.Size = New System.Drawing.Size(293, 168)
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
        Me.gbMonthly.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbMonthly.Location = New System.Drawing.Point(0, 0)
        Me.gbMonthly.Name = "gbMonthly"
        Me.gbMonthly.Size = New System.Drawing.Size(293, 168)
        Me.gbMonthly.TabIndex = 6
        Me.gbMonthly.Text = "Monthly:"
        '
        'cbMonthlyDay3
        '
        Appearance28.BackColor = System.Drawing.SystemColors.Window
        Appearance28.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cbMonthlyDay3.DisplayLayout.Appearance = Appearance28
        Me.cbMonthlyDay3.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbMonthlyDay3.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance20.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance20.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance20.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance20.BorderColor = System.Drawing.SystemColors.Window
        Me.cbMonthlyDay3.DisplayLayout.GroupByBox.Appearance = Appearance20
        Appearance26.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbMonthlyDay3.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance26
        Me.cbMonthlyDay3.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance27.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance27.BackColor2 = System.Drawing.SystemColors.Control
        Appearance27.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance27.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbMonthlyDay3.DisplayLayout.GroupByBox.PromptAppearance = Appearance27
        Me.cbMonthlyDay3.DisplayLayout.MaxColScrollRegions = 1
        Me.cbMonthlyDay3.DisplayLayout.MaxRowScrollRegions = 1
        Appearance23.BackColor = System.Drawing.SystemColors.Window
        Appearance23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbMonthlyDay3.DisplayLayout.Override.ActiveCellAppearance = Appearance23
        Appearance24.BackColor = System.Drawing.SystemColors.Highlight
        Appearance24.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cbMonthlyDay3.DisplayLayout.Override.ActiveRowAppearance = Appearance24
        Me.cbMonthlyDay3.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cbMonthlyDay3.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance19.BackColor = System.Drawing.SystemColors.Window
        Me.cbMonthlyDay3.DisplayLayout.Override.CardAreaAppearance = Appearance19
        Appearance7.BorderColor = System.Drawing.Color.Silver
        Appearance7.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cbMonthlyDay3.DisplayLayout.Override.CellAppearance = Appearance7
        Me.cbMonthlyDay3.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        Me.cbMonthlyDay3.DisplayLayout.Override.CellPadding = 0
        Appearance6.BackColor = System.Drawing.SystemColors.Control
        Appearance6.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance6.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance6.BorderColor = System.Drawing.SystemColors.Window
        Me.cbMonthlyDay3.DisplayLayout.Override.GroupByRowAppearance = Appearance6
        Appearance14.TextHAlignAsString = "Left"
        Me.cbMonthlyDay3.DisplayLayout.Override.HeaderAppearance = Appearance14
        Me.cbMonthlyDay3.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cbMonthlyDay3.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance15.BackColor = System.Drawing.SystemColors.Window
        Appearance15.BorderColor = System.Drawing.Color.Silver
        Me.cbMonthlyDay3.DisplayLayout.Override.RowAppearance = Appearance15
        Me.cbMonthlyDay3.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance16.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cbMonthlyDay3.DisplayLayout.Override.TemplateAddRowAppearance = Appearance16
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
        Appearance8.BackColor = System.Drawing.SystemColors.Window
        Appearance8.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cbMonthlyDay2.DisplayLayout.Appearance = Appearance8
        Me.cbMonthlyDay2.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbMonthlyDay2.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance12.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance12.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance12.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance12.BorderColor = System.Drawing.SystemColors.Window
        Me.cbMonthlyDay2.DisplayLayout.GroupByBox.Appearance = Appearance12
        Appearance13.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbMonthlyDay2.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance13
        Me.cbMonthlyDay2.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance29.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance29.BackColor2 = System.Drawing.SystemColors.Control
        Appearance29.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance29.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbMonthlyDay2.DisplayLayout.GroupByBox.PromptAppearance = Appearance29
        Me.cbMonthlyDay2.DisplayLayout.MaxColScrollRegions = 1
        Me.cbMonthlyDay2.DisplayLayout.MaxRowScrollRegions = 1
        Appearance30.BackColor = System.Drawing.SystemColors.Window
        Appearance30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbMonthlyDay2.DisplayLayout.Override.ActiveCellAppearance = Appearance30
        Appearance31.BackColor = System.Drawing.SystemColors.Highlight
        Appearance31.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cbMonthlyDay2.DisplayLayout.Override.ActiveRowAppearance = Appearance31
        Me.cbMonthlyDay2.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cbMonthlyDay2.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance32.BackColor = System.Drawing.SystemColors.Window
        Me.cbMonthlyDay2.DisplayLayout.Override.CardAreaAppearance = Appearance32
        Appearance33.BorderColor = System.Drawing.Color.Silver
        Appearance33.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cbMonthlyDay2.DisplayLayout.Override.CellAppearance = Appearance33
        Me.cbMonthlyDay2.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.CellSelect
        Me.cbMonthlyDay2.DisplayLayout.Override.CellPadding = 0
        Appearance34.BackColor = System.Drawing.SystemColors.Control
        Appearance34.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance34.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance34.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance34.BorderColor = System.Drawing.SystemColors.Window
        Me.cbMonthlyDay2.DisplayLayout.Override.GroupByRowAppearance = Appearance34
        Appearance22.TextHAlignAsString = "Left"
        Me.cbMonthlyDay2.DisplayLayout.Override.HeaderAppearance = Appearance22
        Me.cbMonthlyDay2.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cbMonthlyDay2.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance35.BackColor = System.Drawing.SystemColors.Window
        Appearance35.BorderColor = System.Drawing.Color.Silver
        Me.cbMonthlyDay2.DisplayLayout.Override.RowAppearance = Appearance35
        Me.cbMonthlyDay2.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        InitializeScheduleAndDetailsLayout()
        InitializeAssetTypeAndFinancialsLayout()
        InitializeMaintenanceTabLayout()
        InitializeUserDefinedAndTabsLayout()
    End Sub

End Class
