' Holds the designer-side declarations of the audit form. It declares the grids, buttons, text
' editors, location tree view, tab pages, and the print-preview and Excel-export components the
' form hosts, along with a reset flag, a parent-form reference and four location-level IDs. Being
' Partial, it merges with any other frmAudit_V2 declarations into a single Form subclass. Disposal
' releases the components container first, then lets the base Form tear down its own resources.
Imports Utilities
Imports Infragistics
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports System.Collections.Generic
Imports AssetManagement
Imports ChilkatDotNet2
Imports System.ComponentModel
Imports Valtatia.BusinessFramework

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAudit_V2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field is WithEvents, so a method in the class whose Handles clause names the
    ''' field is bound to that field's events, and the binding follows the field whenever it is
    ''' reassigned. These lines only declare the fields, so they stay Nothing until code in the
    ''' class assigns instances.
    ''' </summary>
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents txtAsset As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents dgEnteredItems As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnEnter As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnNewAudit As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnSelect As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnClear As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraExplorerBar1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents grpNavList As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents btnGridStart1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnGridFinalRecord1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents txtGridLocation1 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents btnGridNext1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnGridPrevious1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraGroupBox4 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents btnGridStart2 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnGridFinalRecord2 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents txtGridLocation2 As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents btnGridNext2 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnGridPrevious2 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraPrintPreviewDialog1 As Infragistics.Win.Printing.UltraPrintPreviewDialog
    Friend WithEvents UltraGridPrintDocument1 As Infragistics.Win.UltraWinGrid.UltraGridPrintDocument
    Friend WithEvents btnReadTag As Infragistics.Win.Misc.UltraButton
    Friend WithEvents grpDiscrepancy As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents tabControl As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl6 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents dg As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UltraTabPageControl9 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents dgInventory As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents dgExport As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents UltraGridExcelExporter1 As Infragistics.Win.UltraWinGrid.ExcelExport.UltraGridExcelExporter
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents tvLocationMenu As System.Windows.Forms.TreeView
    Friend WithEvents txtDescription As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblInstruction As Infragistics.Win.Misc.UltraLabel

#Region " Member Variables "
    ''' <summary>
    ''' Being Public, code outside the form can read or set this flag, and like any Boolean field it
    ''' starts as False.
    ''' </summary>
    Public boolResetLocationFlag As Boolean
    ''' <summary>
    ''' Dim at class level declares a Private field, so only this class sees the parent reference,
    ''' and it starts as Nothing.
    ''' </summary>
    Dim FormParent As System.Windows.Forms.Form
#End Region


    ''' <summary>
    ''' These four IDs are private and start at 0 until code in the class assigns them.
    ''' </summary>
    Private m_intRegionID As Integer
    Private m_intZoneID As Integer
    Private m_intSiteID As Integer
    Private m_intLocationID As Integer

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally ensures the base Dispose still runs if disposing the container throws.
        Try
            ' The container is disposed only on an explicit Dispose call (disposing is True), not
            ' on the finalizer path, where managed objects may already be gone. The Nothing check
            ' covers a form that never created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form call releases the window handle and the child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
