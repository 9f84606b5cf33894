' Declares the controls of a Windows Forms form, built mostly from Infragistics editors:
' grid-backed combos, text, numeric, currency and calendar editors, two grids, a tab control with
' its pages, an explorer bar, print preview parts and a timer. Every control field is Friend
' WithEvents, so any code in the same assembly can reach it, and a handler that names a field with
' Handles stays attached only while that field holds the control. After the controls come six
' private String fields and one Byte() field. Nothing here gives them a value; they hold whatever
' the rest of the class assigns.
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.FormattedLinkLabel
Imports Infragistics.Win

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAssetEdit_Calvevik
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Handlers declared with Handles are attached through the setter of a WithEvents field.
    ''' Assigning a different control to one of these fields moves those handlers to the new
    ''' control, and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    ''' <summary>
    ''' A SplitContainer has two panels with a movable splitter between them, and the Dock and
    ''' Anchor settings of the controls in each panel decide how those controls react when the
    ''' splitter moves.
    ''' </summary>
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' An UltraCombo lists rows from its data source in a dropdown grid: its Value comes from the
    ''' ValueMember column and its Text from the DisplayMember column, so code that reads a
    ''' selection must pick the one it needs.
    ''' </summary>
    Friend WithEvents cbType As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtAdditionalInfo As Infragistics.Win.UltraWinEditors.UltraTextEditor
    ''' <summary>
    ''' cbSite has the same Value and Text rule as cbType, and so do cbCondition, cmbDeptCode,
    ''' cbLocation, cmbRegion and cmbZone, which share the UltraCombo type despite their mixed
    ''' prefixes.
    ''' </summary>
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
    ''' <summary>
    ''' Controls inside a group box are its children, so hiding or disabling gbTypeInfo hides or
    ''' disables every control placed in it.
    ''' </summary>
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
    ''' <summary>
    ''' Only the selected tab's page is visible, but controls on the other pages still exist and
    ''' keep their values, so code can read or set them while their tab is hidden.
    ''' </summary>
    Friend WithEvents tabAsset As Infragistics.Win.UltraWinTabControl.UltraTabControl
    ''' <summary>
    ''' Controls placed on a shared controls page are shown on every tab of its tab control, not on
    ''' just one page.
    ''' </summary>
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    ''' <summary>
    ''' Each page control is the container for one tab's controls; moving a control to another page
    ''' control moves it to another tab.
    ''' </summary>
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl3 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl4 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl5 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    ''' <summary>
    ''' An UltraGrid builds its bands and columns from the data source it is bound to, so column
    ''' keys used in code must match that source's field names or the lookup fails at run time.
    ''' </summary>
    Friend WithEvents dgAttachment As Infragistics.Win.UltraWinGrid.UltraGrid
    ''' <summary>
    ''' An UltraPictureBox displays an Image; raw bytes such as a Byte() must first be decoded into
    ''' an Image, for example through a MemoryStream, before it can show them.
    ''' </summary>
    Friend WithEvents pbAssetPicture As Infragistics.Win.UltraWinEditors.UltraPictureBox
    Friend WithEvents UltraTabPageControl6 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    ''' <summary>
    ''' CheckedChanged fires when code sets Checked as well as when the user clicks, so a handler
    ''' for it also runs while values are loaded into the form.
    ''' </summary>
    Friend WithEvents chkMaintainAsset As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents gbSchedule As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents gbHistory As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents dgMaintenanceHistory As Infragistics.Win.UltraWinGrid.UltraGrid
    ''' <summary>
    ''' An UltraCalendarCombo's Value property is typed Object rather than Date, so reading it as a
    ''' date needs a conversion that copes with a value that is not a date.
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
    Friend WithEvents txtUserDefined1 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel48 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel47 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel46 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel45 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel44 As Infragistics.Win.Misc.UltraLabel
    ''' <summary>
    ''' These three calendar combos, like calWarrantyBegins and calWarrantyEnds, return their dates
    ''' through the same Object-typed Value.
    ''' </summary>
    Friend WithEvents calDepreciationEndDate As Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
    Friend WithEvents calDepreciationBeginDate As Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
    Friend WithEvents calPurchaseDate As Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
    ''' <summary>
    ''' A currency editor takes and shows an amount through a currency input mask;
    ''' ceCurrentDepreciation, ceBookValue, ceSalvageValue, cePurchaseCost and ceCurrentValue behave
    ''' the same way.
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
    ''' GroupBox2 and GroupBox1 are standard Windows Forms group boxes, not UltraGroupBox, so
    ''' Infragistics appearance settings do not apply to them.
    ''' </summary>
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents UltraLabel17 As Infragistics.Win.Misc.UltraLabel
    ''' <summary>
    ''' An UltraExplorerBar shows groups of items and raises ItemClick when one is clicked, so
    ''' actions chosen from it reach the form through that event, not through separate buttons.
    ''' </summary>
    Friend WithEvents lstbarAction As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents btnEmployee As Infragistics.Win.Misc.UltraButton
    ''' <summary>
    ''' This preview control shows pages inside the form itself, while the two preview dialogs below
    ''' open their pages in a window of their own.
    ''' </summary>
    Friend WithEvents UltraPrintPreviewControl1 As Infragistics.Win.Printing.UltraPrintPreviewControl
    Friend WithEvents UltraPrintPreviewDialog1 As Infragistics.Win.Printing.UltraPrintPreviewDialog
    ''' <summary>
    ''' Each UltraGridPrintDocument prints one grid and holds its own page and printer settings, so
    ''' the two documents can be set up and printed independently.
    ''' </summary>
    Friend WithEvents UltraGridPrintDocument1 As Infragistics.Win.UltraWinGrid.UltraGridPrintDocument
    Friend WithEvents UltraGridPrintDocument2 As Infragistics.Win.UltraWinGrid.UltraGridPrintDocument
    Friend WithEvents UltraPrintPreviewDialog2 As Infragistics.Win.Printing.UltraPrintPreviewDialog
    Friend WithEvents txtAssetTypeDescription As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblAssignedTo As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnReadTag As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraLabel14 As Infragistics.Win.Misc.UltraLabel
    ''' <summary>
    ''' txtPeriod is a text editor, so any numeric use of its contents needs parsing and must handle
    ''' text that is empty or not a number.
    ''' </summary>
    Friend WithEvents txtPeriod As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents ceCurrentValue As Infragistics.Win.UltraWinEditors.UltraCurrencyEditor
    Friend WithEvents UltraLabel43 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblYearConverions As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtUserDefined10 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel49 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraTabPageControl12 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraLabel50 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel52 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblResult As Infragistics.Win.Misc.UltraLabel
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread through the message loop. Its handler may
    ''' touch controls directly, but a slow handler freezes the form, and no tick arrives while the
    ''' UI thread is busy.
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
    ''' txtHours is a numeric editor, not a text editor, so code reads a number without parsing, and
    ''' its MinValue and MaxValue limit what can be entered.
    ''' </summary>
    Friend WithEvents txtHours As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UltraGroupBox5 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraLabel29 As Infragistics.Win.Misc.UltraLabel
    ''' <summary>
    ''' calWeekStart, calMonthlyStart and calBiAnnuallyStart use the same Object-typed Value as the
    ''' other calendar combos.
    ''' </summary>
    Friend WithEvents calWeekStart As Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
    Friend WithEvents UltraGroupBox6 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraLabel30 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents calMonthlyStart As Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
    Friend WithEvents UltraGroupBox3 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraLabel31 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents calBiAnnuallyStart As Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
    Friend WithEvents lblSupplier As Infragistics.Win.Misc.UltraLabel
    ''' <summary>
    ''' Class-level Dim fields are Private: any part of this partial class can reach them, but other
    ''' types cannot. String fields start as Nothing, not "". VB's = operator treats Nothing and ""
    ''' as equal, but calling .Trim() or .Length on an unassigned one throws NullReferenceException.
    ''' </summary>
    Dim gAssetTypeDescription As String
    Dim strAssetCodeTemp As String
    ''' <summary>
    ''' Region, zone, site and location each have both a combo on the form and one of these strings.
    ''' A field does not track a control by itself, so each string holds only what code last stored
    ''' in it and can differ from the combo's current selection.
    ''' </summary>
    Dim m_strRegion As String
    Dim m_strZone As String
    Dim m_strSite As String
    Dim m_strLocation As String
    ''' <summary>
    ''' Starts as Nothing, not as a zero-length array, so reading Length or indexing it before it is
    ''' assigned throws NullReferenceException.
    ''' </summary>
    Dim m_objAssetPicture As Byte()
End Class
