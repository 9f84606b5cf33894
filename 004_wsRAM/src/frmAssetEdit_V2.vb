' Declares the fields behind an asset editing form: Infragistics buttons, labels, combos, text,
' numeric and currency editors, grids, print preview and Excel export components, plus a Windows
' Forms timer. Every control field is declared Friend WithEvents, so any member of this class can
' bind handlers to it with a Handles clause. Assigning a new instance to such a field moves those
' handlers to the new object.
Imports AssetBusinessFramework
Imports AssetBusinessFramework.BusinessLogic
Imports AssetBusinessFramework.CustomEventArgs
Imports Valtatia.Desktop
Imports Microsoft.Win32
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Xml.Serialization
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAssetEdit_V2
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Components added to an IContainer are disposed together when the container itself is
	''' disposed.
	''' </summary>
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' WithEvents fields start as Nothing, so touching one before it is assigned throws
	''' NullReferenceException.
	''' </summary>
	Friend WithEvents btnEmployee As Infragistics.Win.Misc.UltraButton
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
	''' <summary>
	''' UltraCurrencyEditor holds its value as a Decimal, which avoids binary floating-point
	''' rounding on money amounts.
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
	''' A Windows Forms Timer raises Tick on the UI thread, so a Tick handler can update these
	''' controls without Invoke. It raises nothing until Enabled is True or Start is called.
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
	''' Numeric editors, unlike the text editors, restrict input to numbers.
	''' </summary>
	Friend WithEvents txtHours As Infragistics.Win.UltraWinEditors.UltraNumericEditor
	Friend WithEvents txtMileage As Infragistics.Win.UltraWinEditors.UltraNumericEditor
	Friend WithEvents chkCalibration As Infragistics.Win.UltraWinEditors.UltraCheckEditor
	Friend WithEvents UltraTabPageControl14 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
	''' <summary>
	''' Despite its prefix, this field is an UltraGrid control, not a DataSet.
	''' </summary>
	Friend WithEvents dsMaintenance As Infragistics.Win.UltraWinGrid.UltraGrid
	Friend WithEvents cmbSchedule As Infragistics.Win.UltraWinGrid.UltraCombo
	''' <summary>
	''' Exports the rows and columns of an UltraGrid to an Excel workbook.
	''' </summary>
	Friend WithEvents UltraGridExcelExporter1 As Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter
	Friend WithEvents lblSupplier As Infragistics.Win.Misc.UltraLabel

	''' <summary>
	''' Dim at class level in a class means Private, so this field is reachable only inside the
	''' class.
	''' </summary>
	Dim gAssetTypeDescription As String
	''' <summary>
	''' Holds Nothing until a value is assigned.
	''' </summary>
	Private strAssetCodeTemp As String
	''' <summary>
	''' Holds Nothing until bytes are assigned, so code that reads it must check for Nothing first.
	''' </summary>
	Private m_objAssetPicture As Byte()

End Class
