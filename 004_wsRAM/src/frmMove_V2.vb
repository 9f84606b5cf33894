' Windows Forms designer half of a form class, declaring the form's controls: grids, dropdown
' combos, buttons, text editors, labels, a tab control, split containers and a tree view. The
' controls are fields declared WithEvents, so Handles clauses can bind event handlers to them.
' Dispose releases the designer's component container before the base form cleans up its window
' and child controls.
Imports ZenlaRixBusinessFramework
Imports Infragistics.Win.UltraWinGrid
Imports System.ComponentModel
Imports System.Collections.Generic
Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMove_V2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is still disposed even if disposing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from the finalizer, so managed components are
            ' left alone. The container is Nothing if no container-tracked components were
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Dispose releases the window handle and disposes the child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because the field is WithEvents, assigning a new grid to it moves any Handles-bound handlers
    ''' from the old instance to the new one.
    ''' </summary>
    Friend WithEvents dg As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents gbComplete As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents txtNotes As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblToLocation As Infragistics.Win.Misc.UltraLabel
    ''' <summary>
    ''' UltraCombo is a dropdown backed by a grid, so it can show several columns of its bound data
    ''' per row.
    ''' </summary>
    Friend WithEvents cbSiteTo As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents cbLocationTo As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents btnLocationTo As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnSiteTo As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnSelect As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnClear As Infragistics.Win.Misc.UltraButton
    Friend WithEvents gbFilter As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents btnSearch As Infragistics.Win.Misc.UltraButton
    Friend WithEvents txtAsset As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents UltraExplorerBar1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents btnReadTag As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnClearSearch As Infragistics.Win.Misc.UltraButton
    Friend WithEvents tabControl As Infragistics.Win.UltraWinTabControl.UltraTabControl
    ''' <summary>
    ''' Controls on a shared controls page are visible on every tab of the tab control, not just
    ''' one.
    ''' </summary>
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl6 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents UltraTabPageControl9 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents dgConsumables As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents txtQty As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblQty As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel10 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel11 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnZoneTo As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmbZoneTo As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents btnRegionTo As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmbRegionTo As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents tvLocationMenu As System.Windows.Forms.TreeView
    Friend WithEvents txtDescription As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel

    ''' <summary>
    ''' Unlike the designer fields above, this field is not WithEvents and is never assigned here,
    ''' so it stays Nothing until set.
    ''' </summary>
    Private FormParent As Form

End Class
