' Declares the controls of an inventory item editing form as fields, along with three private
' values kept beside them. Each control is a Friend WithEvents field, so methods of this class can
' attach handlers with Handles clauses, and any code in the same assembly can reach a control
' directly. The controls fall into groups: combos and text boxes for identity and placement,
' display labels for type and depreciation details, tab pages holding attachment, history and
' transaction grids, maintenance schedule inputs, currency editors and stock quantity boxes. Every
' field starts as Nothing, so no code may touch a control before it has been created and assigned.
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Shared
Imports System.Data.SqlClient
Imports Valtatia.Objects
Imports Valtatia.ClientUtils
Imports Infragistics.Win.Printing
Imports System.Security.Cryptography

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmInventoryEdit
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    ''' <summary>
    ''' Splits its area into two panels whose divider the user can drag; controls placed in either
    ''' panel resize with it.
    ''' </summary>
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' The UltraCombo fields (cbType, cbSite, cbCondition, cbDeptCode, cbLocation, cbAssignedTo,
    ''' cmbZone, cmbRegion and the month and day combos) drop down a grid of rows, and code reading
    ''' the picked value must allow for no row being selected.
    ''' </summary>
    Friend WithEvents cbType As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtAdditionalInfo As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents cbSite As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel11 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cbCondition As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UltraLabel10 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cbDeptCode As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UltraLabel9 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cbLocation As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UltraLabel8 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtSerialNo As Infragistics.Win.UltraWinEditors.UltraTextEditor
    ''' <summary>
    ''' gbTypeInfo is a group box, which only frames and groups the controls placed in it and takes
    ''' no input of its own.
    ''' </summary>
    Friend WithEvents gbTypeInfo As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraLabel12 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    ''' <summary>
    ''' lblCategory, lblModel, lblManufacturer and lblDescription are labels, so showing details in
    ''' them means setting their Text; the user cannot edit them.
    ''' </summary>
    Friend WithEvents lblCategory As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblModel As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblManufacturer As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblDescription As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents txtAssetNo As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel13 As Infragistics.Win.Misc.UltraLabel
    ''' <summary>
    ''' tabAsset is an UltraTabControl; each UltraTabPageControl field is the container for one
    ''' page's controls, and UltraTabSharedControlsPage1 holds controls that show on every page of
    ''' its tab control rather than on one.
    ''' </summary>
    Friend WithEvents tabAsset As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl4 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl5 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    ''' <summary>
    ''' dgAttachment, like dgMaintenanceHistory and dgTransactionHistory, is an UltraGrid that
    ''' displays whatever rows are bound to it and raises events for row and cell actions.
    ''' </summary>
    Friend WithEvents dgAttachment As Infragistics.Win.UltraWinGrid.UltraGrid
    ''' <summary>
    ''' pbAssetPicture shows an image and stays blank while it has none.
    ''' </summary>
    Friend WithEvents pbAssetPicture As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents UltraTabPageControl6 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    ''' <summary>
    ''' chkMaintainAsset is a check editor; its Checked state is a Boolean that handlers of its
    ''' change event can read to react to the user.
    ''' </summary>
    Friend WithEvents chkMaintainAsset As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents gbSchedule As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents gbHistory As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents dgMaintenanceHistory As Infragistics.Win.UltraWinGrid.UltraGrid
    ''' <summary>
    ''' The UltraCalendarCombo fields, here and further down for warranty, schedule, purchase and
    ''' depreciation dates, let the user pick a date from a drop-down calendar.
    ''' </summary>
    Friend WithEvents calWarrantyEnds As Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
    Friend WithEvents calWarrantyBegins As Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
    Friend WithEvents UltraLabel19 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel18 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtInstructions As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel20 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents gbDate As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents calNextDate As Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
    Friend WithEvents UltraTabPageControl7 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents lblUserDefined1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblUserDefined2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblUserDefined3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtUserDefined3 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtUserDefined2 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents cbMonthlyMonth2 As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UltraLabel35 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel34 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cbMonthlyMonth1 As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UltraLabel33 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cbMonthlyDay1 As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UltraLabel32 As Infragistics.Win.Misc.UltraLabel
    ''' <summary>
    ''' osMonthType1 is an option set in which at most one item is checked at a time; CheckedIndex
    ''' is -1 while none is chosen.
    ''' </summary>
    Friend WithEvents osMonthType1 As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents UltraLabel31 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents calMonthlyStart As Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
    Friend WithEvents gbAnnually As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraLabel42 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents calAnuallyStart As Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
    ''' <summary>
    ''' tcMaintainancePeriod is a second tab control, separate from tabAsset, and needs its own
    ''' shared controls page (UltraTabSharedControlsPage2); tabSchedule is declared as a page
    ''' control like the numbered ones despite its name.
    ''' </summary>
    Friend WithEvents tcMaintainancePeriod As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage2 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents tabSchedule As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl9 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl10 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl11 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraLabel37 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cbAssignedTo As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents dgTransactionHistory As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtProvider As Infragistics.Win.UltraWinEditors.UltraTextEditor
    ''' <summary>
    ''' txtNextDate is a text editor, unlike the calendar combo calNextDate, so a date held in it is
    ''' a string until parsed.
    ''' </summary>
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
    ''' The UltraCurrencyEditor fields hold Decimal amounts, so sums and differences taken from them
    ''' keep exact cents; 1000.10 minus 200.05 gives exactly 800.05.
    ''' </summary>
    Friend WithEvents ceTotalDepreciation As Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
    Friend WithEvents ceCurrentDepreciation As Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
    Friend WithEvents ceBookValue As Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
    Friend WithEvents ceSalvageValue As Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
    Friend WithEvents cePurchaseCost As Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
    Friend WithEvents txtDepreciationPO As Infragistics.Win.UltraWinEditors.UltraTextEditor
    ''' <summary>
    ''' btnSite, btnLocation, btnDeptCode and btnAssetType are UltraButtons whose Click events are
    ''' reachable through Handles clauses because they are WithEvents fields.
    ''' </summary>
    Friend WithEvents btnSite As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnLocation As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnDeptCode As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnAssetType As Infragistics.Win.Misc.UltraButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents UltraLabel17 As Infragistics.Win.Misc.UltraLabel
    ''' <summary>
    ''' lstbarAction is an explorer bar of groups and items; its handlers tell the clicked item
    ''' apart by that item's key or text.
    ''' </summary>
    Friend WithEvents lstbarAction As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents btnEmployee As Infragistics.Win.Misc.UltraButton
    ''' <summary>
    ''' The preview control and the two preview dialogs show print documents on screen before
    ''' printing.
    ''' </summary>
    Friend WithEvents UltraPrintPreviewControl1 As Infragistics.Win.Printing.UltraPrintPreviewControl
    Friend WithEvents UltraPrintPreviewDialog1 As Infragistics.Win.Printing.UltraPrintPreviewDialog
    ''' <summary>
    ''' Each UltraGridPrintDocument prints the one grid set in its Grid property, so two grids need
    ''' two documents.
    ''' </summary>
    Friend WithEvents UltraGridPrintDocument1 As Infragistics.Win.UltraWinGrid.UltraGridPrintDocument
    Friend WithEvents UltraGridPrintDocument2 As Infragistics.Win.UltraWinGrid.UltraGridPrintDocument
    Friend WithEvents UltraPrintPreviewDialog2 As Infragistics.Win.Printing.UltraPrintPreviewDialog
    Friend WithEvents txtAssetTypeDescription As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblAssignedTo As Infragistics.Win.Misc.UltraLabel
    ''' <summary>
    ''' btnReadTag is another button whose Click event can be handled in this class.
    ''' </summary>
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
    Friend WithEvents txtMileage As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel50 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel52 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblResult As Infragistics.Win.Misc.UltraLabel
    ''' <summary>
    ''' Timer1 is a Windows Forms timer, which raises Tick on the UI thread only while Enabled,
    ''' every Interval milliseconds, so its handler can update controls such as lblResult without
    ''' Invoke.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    ''' <summary>
    ''' The quantity boxes (txtQtyMax, txtQtyMin, txtQtyInStock, txtQtyReOrder, txtQtyPack) are text
    ''' editors, so their numbers arrive as strings and converting them must allow for empty or
    ''' non-numeric input.
    ''' </summary>
    Friend WithEvents txtQtyMax As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel55 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtQtyMin As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel54 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtQtyInStock As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel53 As Infragistics.Win.Misc.UltraLabel
    ''' <summary>
    ''' grAsset is a group box that frames the controls placed inside it.
    ''' </summary>
    Friend WithEvents grAsset As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents txtQtyReOrder As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel56 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtQtyPack As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel57 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtUnit As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel58 As Infragistics.Win.Misc.UltraLabel
    ''' <summary>
    ''' UltraOptionSet1 follows the same one-choice rule as osMonthType1.
    ''' </summary>
    Friend WithEvents UltraOptionSet1 As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents btnZone As Infragistics.Win.Misc.UltraButton
    ''' <summary>
    ''' cmbZone and cmbRegion each sit beside a button (btnZone, btnArea) declared just before them.
    ''' </summary>
    Friend WithEvents cmbZone As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UltraLabel59 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnArea As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmbRegion As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UltraLabel60 As Infragistics.Win.Misc.UltraLabel
    ''' <summary>
    ''' btnAutoNumber is a button whose Click event can be handled in this class.
    ''' </summary>
    Friend WithEvents btnAutoNumber As Infragistics.Win.Misc.UltraButton
    ''' <summary>
    ''' lblSupplier is a display label whose text comes only from code.
    ''' </summary>
    Friend WithEvents lblSupplier As Infragistics.Win.Misc.UltraLabel

    ''' <summary>
    ''' A private string shared by every method of this class; it is Nothing until assigned, so
    ''' comparisons and concatenations with it should allow for that.
    ''' </summary>
    Private gAssetTypeDescription As String
    ''' <summary>
    ''' Another private string, also Nothing until first assigned.
    ''' </summary>
    Private strAssetCodeTemp As String
    ''' <summary>
    ''' A private byte array that is Nothing until filled, so any code reading its Length or
    ''' contents must first check it for Nothing.
    ''' </summary>
    Private m_objAssetPicture As Byte()

End Class
