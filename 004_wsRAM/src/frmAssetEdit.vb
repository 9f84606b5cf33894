' Declares one part of a Windows Forms form: the Infragistics and Windows Forms controls it hosts,
' plus three private working fields. Each control is a Friend WithEvents field, so handler methods
' in other parts of this partial class can attach to its events with Handles clauses, and other
' code in the same assembly can reach it.
Partial Public Class frmAssetEdit
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents UltraPrintPreviewDialog1 As Infragistics.Win.Printing.UltraPrintPreviewDialog
    Friend WithEvents UltraGridPrintDocument1 As Infragistics.Win.UltraWinGrid.UltraGridPrintDocument
    Friend WithEvents UltraGridPrintDocument2 As Infragistics.Win.UltraWinGrid.UltraGridPrintDocument
    Friend WithEvents UltraPrintPreviewDialog2 As Infragistics.Win.Printing.UltraPrintPreviewDialog
    Friend WithEvents txtAssetTypeDescription As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblAssignedTo As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnReadTag As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraLabel14 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtPeriod As Infragistics.Win.UltraWinEditors.UltraTextEditor
    ''' <summary>
    ''' The currency editor holds a numeric value rather than free text, so code that reads it gets
    ''' a number back without parsing.
    ''' </summary>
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
    ''' This is the Windows Forms timer, so its Tick events are raised on the UI thread and may
    ''' update these controls directly.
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
    ''' Hours and mileage use numeric editors, unlike the text editors around them, so their values
    ''' come back as numbers.
    ''' </summary>
    Friend WithEvents txtHours As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents txtMileage As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents lblSupplier As Infragistics.Win.Misc.UltraLabel

    ''' <summary>
    ''' Dim at class level makes these fields private to the form, and the strings start as Nothing
    ''' until they are first assigned.
    ''' </summary>
    Dim gAssetTypeDescription As String
    Dim strAssetCodeTemp As String
    ''' <summary>
    ''' The array is declared without bounds, so it stays Nothing until assigned, and reading its
    ''' Length before then throws.
    ''' </summary>
    Dim m_objAssetPicture() As Byte

End Class
