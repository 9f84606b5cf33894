' Declares the controls and a few private fields of a Windows Forms window for editing an asset
' record, built mostly from Infragistics controls. Grid-backed combos pick type, site, location,
' department, region, zone, condition and assignee. Text, numeric, currency and calendar editors
' hold the asset's own values, and grids list attachments and maintenance and transaction history.
' Two tab controls, tabAsset and tcMaintainancePeriod, divide the controls into pages. The
' DesignerGenerated attribute marks the class as Windows Form Designer output, which the designer
' rewrites when the form is edited on its design surface, so hand edits to these declarations can
' be lost.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAssetEdit_V2_Org
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field keeps its Handles-clause handlers attached to whatever instance the
    ''' field holds at the moment. Assigning a new control to the field rewires those handlers, and
    ''' assigning Nothing detaches them, so a control replaced at run time has to be assigned
    ''' through its field. Removing WithEvents from a field stops any handler that names it in a
    ''' Handles clause from compiling. Friend makes every control reachable from anywhere in this
    ''' assembly, so renaming one can break code outside this class.
    ''' </summary>
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    ''' <summary>
    ''' SplitContainer1 is the one standard System.Windows.Forms layout container among these
    ''' fields. Its two panels resize against each other as the splitter moves, so a control docked
    ''' in one panel changes size with it.
    ''' </summary>
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' cbType and the other UltraCombo fields below (cbSite, cbCondition, cmbDeptCode, cbLocation,
    ''' cbAssignedTo, cmbRegion, cmbZone and the cbMonthly combos) each show a dropdown grid of
    ''' rows. Value comes from the selected row's ValueMember column and Text from its DisplayMember
    ''' column, so reading Text and reading Value can give different results.
    ''' </summary>
    Friend WithEvents cbType As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtAdditionalInfo As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents cbSite As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblSerialNumber As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cbCondition As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UltraLabel10 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cmbDeptCode As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UltraLabel9 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cbLocation As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UltraLabel8 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtSerialNo As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents gbTypeInfo As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraLabel12 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblCategory As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblModel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblManufacturer As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblDescription As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents txtAssetNo As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel13 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents tabAsset As Infragistics.Win.UltraWinTabControl.UltraTabControl
    ''' <summary>
    ''' A shared controls page holds controls that its tab control shows on every tab, while each
    ''' UltraTabPageControl holds the controls of a single tab. Moving a control from one kind of
    ''' container to the other changes whether it appears on all tabs or on just one.
    ''' </summary>
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl4 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl5 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents dgAttachment As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents pbAssetPicture As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents UltraTabPageControl6 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents chkMaintainAsset As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents gbSchedule As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents gbHistory As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents dgMaintenanceHistory As Infragistics.Win.UltraWinGrid.UltraGrid
    ''' <summary>
    ''' calWarrantyEnds and calWarrantyBegins are independent UltraCalendarCombo controls. Setting
    ''' one does not move, limit or check the other, so any rule that the warranty end falls on or
    ''' after its begin has to be applied by code that reads both.
    ''' </summary>
    Friend WithEvents calWarrantyEnds As Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
    Friend WithEvents calWarrantyBegins As Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
    Friend WithEvents UltraLabel19 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel18 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtInstructions As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel20 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents gbDate As Infragistics.Win.Misc.UltraGroupBox
    ''' <summary>
    ''' calNextDate is a calendar combo, while txtNextDate, declared further down, is a plain text
    ''' editor. They are separate controls, so a date placed in one does not appear in the other
    ''' unless code copies it across, and text typed into txtNextDate is not checked as a date.
    ''' </summary>
    Friend WithEvents calNextDate As Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
    Friend WithEvents UltraTabPageControl7 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents lblUserDefined1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblUserDefined2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblUserDefined3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtUserDefined3 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtUserDefined2 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtUserDefined1 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents cbMonthlyMonth2 As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UltraLabel35 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel34 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cbMonthlyMonth1 As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UltraLabel33 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cbMonthlyDay1 As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UltraLabel32 As Infragistics.Win.Misc.UltraLabel
    ''' <summary>
    ''' osMonthType1 is an UltraOptionSet, a group of option items of which one at a time is
    ''' checked. Its CheckedIndex is -1 while no item is checked, so code that indexes by it must
    ''' handle that case.
    ''' </summary>
    Friend WithEvents osMonthType1 As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents UltraLabel31 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents calMonthlyStart As Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
    Friend WithEvents gbAnnually As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraLabel42 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents calAnuallyStart As Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
    ''' <summary>
    ''' tcMaintainancePeriod is a second UltraTabControl with its own shared page,
    ''' UltraTabSharedControlsPage2. Its tabs are independent of those of tabAsset, so selecting a
    ''' tab in one does not change the selected tab in the other.
    ''' </summary>
    Friend WithEvents tcMaintainancePeriod As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage2 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    ''' <summary>
    ''' Despite its tab prefix, tabSchedule is declared as a page control, a container for one tab's
    ''' controls, not as a tab control. Code that expects tab-control members such as Tabs or
    ''' SelectedTab on it will not compile.
    ''' </summary>
    Friend WithEvents tabSchedule As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl9 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl10 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl11 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraLabel37 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cbAssignedTo As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents dgTransactionHistory As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtProvider As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtNextDate As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraTabPageControl8 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents gbDepreciate As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents chkDepreciate As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents UltraLabel41 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel40 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel39 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel38 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents gbDepreciationClassInfo As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents lblDepreciationLife As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblDepreciationMethod As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblDepreciationClass As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel48 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel47 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel46 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel45 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel44 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents calDepreciationEndDate As Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
    Friend WithEvents calDepreciationBeginDate As Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
    Friend WithEvents calPurchaseDate As Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
    ''' <summary>
    ''' ceTotalDepreciation, ceCurrentDepreciation, ceBookValue, ceSalvageValue, cePurchaseCost and
    ''' ceCurrentValue are UltraCurrencyEditor controls holding Decimal amounts. Each keeps its own
    ''' value, so an amount shown in one is only current after code writes it there.
    ''' </summary>
    Friend WithEvents ceTotalDepreciation As Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
    Friend WithEvents ceCurrentDepreciation As Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
    Friend WithEvents ceBookValue As Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
    Friend WithEvents ceSalvageValue As Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
    Friend WithEvents cePurchaseCost As Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
    Friend WithEvents txtDepreciationPO As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents btnSite As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnLocation As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnDeptCode As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnAssetType As Infragistics.Win.Misc.UltraButton
    ''' <summary>
    ''' GroupBox1 and GroupBox2 are standard System.Windows.Forms group boxes, unlike the
    ''' UltraGroupBox containers elsewhere in this class. Appearance settings made through
    ''' Infragistics UltraGroupBox properties do not reach them.
    ''' </summary>
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents UltraLabel17 As Infragistics.Win.Misc.UltraLabel
    ''' <summary>
    ''' lstbarAction is an UltraExplorerBar, which shows its items in collapsible groups and raises
    ''' events such as ItemClick when the user clicks an item.
    ''' </summary>
    Friend WithEvents lstbarAction As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents btnEmployee As Infragistics.Win.Misc.UltraButton
    ''' <summary>
    ''' UltraGridPrintDocument1 and UltraGridPrintDocument2 each print the UltraGrid set in their
    ''' Grid property. UltraPrintPreviewDialog1 and UltraPrintPreviewDialog2 each preview the
    ''' document set in their Document property. The numbers in the names do not pair them, so which
    ''' grid a preview shows depends only on those two properties. UltraPrintPreviewControl1 is a
    ''' preview hosted on the form itself rather than in a separate dialog.
    ''' </summary>
    Friend WithEvents UltraPrintPreviewControl1 As Infragistics.Win.Printing.UltraPrintPreviewControl
    Friend WithEvents UltraPrintPreviewDialog1 As Infragistics.Win.Printing.UltraPrintPreviewDialog
    Friend WithEvents UltraGridPrintDocument1 As Infragistics.Win.UltraWinGrid.UltraGridPrintDocument
    Friend WithEvents UltraGridPrintDocument2 As Infragistics.Win.UltraWinGrid.UltraGridPrintDocument
    Friend WithEvents UltraPrintPreviewDialog2 As Infragistics.Win.Printing.UltraPrintPreviewDialog
    Friend WithEvents txtAssetTypeDescription As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblAssignedTo As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnReadTag As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraLabel14 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtPeriod As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents ceCurrentValue As Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
    Friend WithEvents UltraLabel43 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblYearConverions As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtUserDefined10 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel49 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraTabPageControl12 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraGroupBox3 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraLabel51 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel50 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel52 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblResult As Infragistics.Win.Misc.UltraLabel
    ''' <summary>
    ''' This Windows Forms timer raises Tick on the UI thread, and only while the message loop is
    ''' running. A Tick handler may therefore touch controls directly, but slow work inside it
    ''' freezes the whole form and delays the next tick.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents grAsset As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents btnRegion As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmbRegion As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UltraLabel53 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnZone As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmbZone As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UltraLabel54 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnAutoNumber As Infragistics.Win.Misc.UltraButton
    Friend WithEvents txtBarcode As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel55 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraTabPageControl13 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraGroupBox4 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraLabel11 As Infragistics.Win.Misc.UltraLabel
    ''' <summary>
    ''' txtHours and txtMileage are UltraNumericEditor controls, not text editors despite their
    ''' prefix. Their Value is returned as Object, so code must convert it to a number and allow for
    ''' an empty value before doing arithmetic with it.
    ''' </summary>
    Friend WithEvents txtHours As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents txtMileage As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents chkCalibration As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents lblSupplier As Infragistics.Win.Misc.UltraLabel

    ''' <summary>
    ''' These private fields are shared with every other Partial declaration of frmAssetEdit_V2_Org,
    ''' so code in those parts reads and writes them directly.
    ''' </summary>
    Private gAssetTypeDescription As String
    Private strAssetCodeTemp As String
    ''' <summary>
    ''' A String field starts as Nothing, not as an empty string. The VB = and &lt;&gt; operators
    ''' treat Nothing as equal to "", but calling an instance member such as Length or Trim on it
    ''' throws NullReferenceException until a value has been assigned.
    ''' </summary>
    Private m_strRegion As String
    ''' <summary>
    ''' m_strZone, m_strSite and m_strLocation, like m_strRegion, are plain strings and do not
    ''' follow cmbZone, cbSite, cbLocation or cmbRegion. A change of selection in those combos
    ''' reaches these fields only if code copies it across, and each field stays Nothing until it is
    ''' first assigned.
    ''' </summary>
    Private m_strZone As String
    Private m_strSite As String
    Private m_strLocation As String
    ''' <summary>
    ''' Declared without bounds, this array is Nothing until something assigns it. Code reading it
    ''' must check for Nothing before using Length or indexing, and must not treat Nothing and a
    ''' zero-length array as the same state.
    ''' </summary>
    Private m_objAssetPicture() As Byte
End Class
