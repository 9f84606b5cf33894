Partial Class frmAssetEdit_V2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DateButton11 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("", -1)
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("", 0)
        Dim Appearance75 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance70 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance60 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance89 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance65 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim DateButton1 As Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton = New Infragistics.Win.UltraWinSchedule.CalendarCombo.DateButton
        Dim Appearance91 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance78 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance67 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance66 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance64 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance63 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance76 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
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
        Me.cmbAssignedTo = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.UltraLabel37 = New Infragistics.Win.Misc.UltraLabel()
        Me.tcMaintainancePeriod = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage2 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.txtNextDate = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.UltraLabel20 = New Infragistics.Win.Misc.UltraLabel()
        Me.gbHistory = New Infragistics.Win.Misc.UltraGroupBox()
        Me.dgMaintenanceHistory = New Infragistics.Win.UltraWinGrid.UltraGrid()
        Me.UltraTabPageControl14 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.cmbSchedule = New Infragistics.Win.UltraWinGrid.UltraCombo()
        Me.dsMaintenance = New Infragistics.Win.UltraWinGrid.UltraGrid()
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
        Me.UltraGridExcelExporter1 = New Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter(Me.components)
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
        CType(Me.cmbAssignedTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tcMaintainancePeriod, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tcMaintainancePeriod.SuspendLayout()
        CType(Me.txtNextDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbHistory.SuspendLayout()
        CType(Me.dgMaintenanceHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl14.SuspendLayout()
        CType(Me.cmbSchedule, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dsMaintenance, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.calNextDate.DateButtons.Add(DateButton11)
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
        Appearance51.BackColor = System.Drawing.SystemColors.Window
        Appearance51.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cbNoOfWeeks.DisplayLayout.Appearance = Appearance51
        UltraGridColumn1.Header.VisiblePosition = 0
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn1})
        Me.cbNoOfWeeks.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.cbNoOfWeeks.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbNoOfWeeks.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance75.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance75.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance75.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance75.BorderColor = System.Drawing.SystemColors.Window
        Me.cbNoOfWeeks.DisplayLayout.GroupByBox.Appearance = Appearance75
        Appearance70.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbNoOfWeeks.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance70
        Me.cbNoOfWeeks.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance60.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance60.BackColor2 = System.Drawing.SystemColors.Control
        Appearance60.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance60.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbNoOfWeeks.DisplayLayout.GroupByBox.PromptAppearance = Appearance60
        Me.cbNoOfWeeks.DisplayLayout.MaxColScrollRegions = 1
        Me.cbNoOfWeeks.DisplayLayout.MaxRowScrollRegions = 1
        Appearance89.BackColor = System.Drawing.SystemColors.Window
        Appearance89.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbNoOfWeeks.DisplayLayout.Override.ActiveCellAppearance = Appearance89
        Appearance46.BackColor = System.Drawing.SystemColors.Highlight
        Appearance46.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cbNoOfWeeks.DisplayLayout.Override.ActiveRowAppearance = Appearance46
        Me.cbNoOfWeeks.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cbNoOfWeeks.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance65.BackColor = System.Drawing.SystemColors.Window
        Me.cbNoOfWeeks.DisplayLayout.Override.CardAreaAppearance = Appearance65
        Appearance44.BorderColor = System.Drawing.Color.Silver
        Appearance44.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cbNoOfWeeks.DisplayLayout.Override.CellAppearance = Appearance44
        Me.cbNoOfWeeks.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cbNoOfWeeks.DisplayLayout.Override.CellPadding = 0
        Appearance55.BackColor = System.Drawing.SystemColors.Control
        Appearance55.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance55.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance55.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance55.BorderColor = System.Drawing.SystemColors.Window
        Me.cbNoOfWeeks.DisplayLayout.Override.GroupByRowAppearance = Appearance55
        Appearance40.TextHAlignAsString = "Left"
        Me.cbNoOfWeeks.DisplayLayout.Override.HeaderAppearance = Appearance40
        Me.cbNoOfWeeks.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cbNoOfWeeks.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance72.BackColor = System.Drawing.SystemColors.Window
        Appearance72.BorderColor = System.Drawing.Color.Silver
        Me.cbNoOfWeeks.DisplayLayout.Override.RowAppearance = Appearance72
        Me.cbNoOfWeeks.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance4.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cbNoOfWeeks.DisplayLayout.Override.TemplateAddRowAppearance = Appearance4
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
        Me.calWeekStart.DateButtons.Add(DateButton1)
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
        Appearance91.BackColor = System.Drawing.SystemColors.Window
        Appearance91.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cbMonthlyDay3.DisplayLayout.Appearance = Appearance91
        Me.cbMonthlyDay3.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbMonthlyDay3.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance6.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance6.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance6.BorderColor = System.Drawing.SystemColors.Window
        Me.cbMonthlyDay3.DisplayLayout.GroupByBox.Appearance = Appearance6
        Appearance1.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbMonthlyDay3.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance1
        Me.cbMonthlyDay3.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance3.BackColor2 = System.Drawing.SystemColors.Control
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance3.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbMonthlyDay3.DisplayLayout.GroupByBox.PromptAppearance = Appearance3
        Me.cbMonthlyDay3.DisplayLayout.MaxColScrollRegions = 1
        Me.cbMonthlyDay3.DisplayLayout.MaxRowScrollRegions = 1
        Appearance2.BackColor = System.Drawing.SystemColors.Window
        Appearance2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbMonthlyDay3.DisplayLayout.Override.ActiveCellAppearance = Appearance2
        Appearance11.BackColor = System.Drawing.SystemColors.Highlight
        Appearance11.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cbMonthlyDay3.DisplayLayout.Override.ActiveRowAppearance = Appearance11
        Me.cbMonthlyDay3.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cbMonthlyDay3.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance12.BackColor = System.Drawing.SystemColors.Window
        Me.cbMonthlyDay3.DisplayLayout.Override.CardAreaAppearance = Appearance12
        Appearance17.BorderColor = System.Drawing.Color.Silver
        Appearance17.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cbMonthlyDay3.DisplayLayout.Override.CellAppearance = Appearance17
        Me.cbMonthlyDay3.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cbMonthlyDay3.DisplayLayout.Override.CellPadding = 0
        Appearance20.BackColor = System.Drawing.SystemColors.Control
        Appearance20.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance20.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance20.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance20.BorderColor = System.Drawing.SystemColors.Window
        Me.cbMonthlyDay3.DisplayLayout.Override.GroupByRowAppearance = Appearance20
        Appearance21.TextHAlignAsString = "Left"
        Me.cbMonthlyDay3.DisplayLayout.Override.HeaderAppearance = Appearance21
        Me.cbMonthlyDay3.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cbMonthlyDay3.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance25.BackColor = System.Drawing.SystemColors.Window
        Appearance25.BorderColor = System.Drawing.Color.Silver
        Me.cbMonthlyDay3.DisplayLayout.Override.RowAppearance = Appearance25
        Me.cbMonthlyDay3.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance78.BackColor = System.Drawing.SystemColors.ControlLight
        Me.cbMonthlyDay3.DisplayLayout.Override.TemplateAddRowAppearance = Appearance78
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
        Appearance32.BackColor = System.Drawing.SystemColors.Window
        Appearance32.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.cbMonthlyDay2.DisplayLayout.Appearance = Appearance32
        Me.cbMonthlyDay2.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.cbMonthlyDay2.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance67.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance67.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance67.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance67.BorderColor = System.Drawing.SystemColors.Window
        Me.cbMonthlyDay2.DisplayLayout.GroupByBox.Appearance = Appearance67
        Appearance66.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbMonthlyDay2.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance66
        Me.cbMonthlyDay2.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance64.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance64.BackColor2 = System.Drawing.SystemColors.Control
        Appearance64.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance64.ForeColor = System.Drawing.SystemColors.GrayText
        Me.cbMonthlyDay2.DisplayLayout.GroupByBox.PromptAppearance = Appearance64
        Me.cbMonthlyDay2.DisplayLayout.MaxColScrollRegions = 1
        Me.cbMonthlyDay2.DisplayLayout.MaxRowScrollRegions = 1
        Appearance36.BackColor = System.Drawing.SystemColors.Window
        Appearance36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbMonthlyDay2.DisplayLayout.Override.ActiveCellAppearance = Appearance36
        Appearance43.BackColor = System.Drawing.SystemColors.Highlight
        Appearance43.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.cbMonthlyDay2.DisplayLayout.Override.ActiveRowAppearance = Appearance43
        Me.cbMonthlyDay2.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.cbMonthlyDay2.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance31.BackColor = System.Drawing.SystemColors.Window
        Me.cbMonthlyDay2.DisplayLayout.Override.CardAreaAppearance = Appearance31
        Appearance52.BorderColor = System.Drawing.Color.Silver
        Appearance52.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.cbMonthlyDay2.DisplayLayout.Override.CellAppearance = Appearance52
        Me.cbMonthlyDay2.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.cbMonthlyDay2.DisplayLayout.Override.CellPadding = 0
        Appearance63.BackColor = System.Drawing.SystemColors.Control
        Appearance63.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance63.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance63.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance63.BorderColor = System.Drawing.SystemColors.Window
        Me.cbMonthlyDay2.DisplayLayout.Override.GroupByRowAppearance = Appearance63
        Appearance76.TextHAlignAsString = "Left"
        Me.cbMonthlyDay2.DisplayLayout.Override.HeaderAppearance = Appearance76
        Me.cbMonthlyDay2.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.cbMonthlyDay2.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        InitializeScheduleAndDetailsLayout()
        InitializeAssetTypeAndFinancialsLayout()
        InitializeMaintenanceTabLayout()
        InitializeUserDefinedAndTabsLayout()
        InitializePrintPreviewLayout()
    End Sub

End Class
