' Declares the controls and private state of a Windows Forms form built from Infragistics and
' standard WinForms controls, and overrides Dispose to release the designer's component container.
' The controls and fields are only declared here. They start as Nothing, and the Booleans start as
' False, until other code assigns them.
Imports ZenlaRixBusinessFramework.clsDeclaration
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTabControl
Imports System.Data.SqlClient
Imports ZenlaRixBusinessFramework
Imports System.Data.SqlServerCe

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAuto_Job_Emp_Item
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base Dispose still runs if disposing the component
        ' container throws, so the form's handle and child controls are still released.
        Try
            ' Managed components are disposed only when disposing is True, meaning the call came
            ' from Dispose rather than a finalizer; components stays Nothing if no component ever
            ' needed the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs last so the base form tears down after this form's own resources are gone.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared Friend WithEvents, so Handles clauses in other parts of this
    ''' partial class can bind to its events, and code in the same assembly can reach it.
    ''' </summary>
    Friend WithEvents UltraGroupBox2 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents gbFilter As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents btnEnter As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnKeyboard As Infragistics.Win.Misc.UltraButton
    Friend WithEvents txtAsset As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents gbContact As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents btnAssignedTo As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cbCheckedOutTo As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents osCheckedOutTo As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents calDateDue As Infragistics.Win.UltraWinSchedule.UltraCalendarCombo
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtNotes As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCheckOut As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btncheckIn As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblOption As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Assets As System.Windows.Forms.TabPage
    Friend WithEvents Consumables As System.Windows.Forms.TabPage
    Friend WithEvents btnViewAssetCheckedOut As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnChangeSite As Infragistics.Win.Misc.UltraButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSite As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnLogOff As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnAudit As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnSearch As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnEnableKeyboard As Infragistics.Win.Misc.UltraButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblIPAddress As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblComputerName As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblSQLServer As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblDBName As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnClose As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraGroupBox1 As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents btnJobs As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmbJobs As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblJobDescription As Infragistics.Win.Misc.UltraLabel

    ''' <summary>
    ''' Has no initializer, so it holds Nothing, not an empty string, until assigned.
    ''' </summary>
    Private m_strSearchAssetNo As String
    Private strSearchConsumables As String
    ''' <summary>
    ''' Because it is WithEvents, handlers bound with Handles attach when an instance is assigned
    ''' and detach when it is replaced or set to Nothing.
    ''' </summary>
    Friend WithEvents scScanner2 As clsOPOS
    ''' <summary>
    ''' Starts as False until code in this class sets it.
    ''' </summary>
    Private blnIsCheckedOut As Boolean

    Private m_blnExoEnable As Boolean
    ''' <summary>
    ''' Starts as Nothing, so any code that uses it before assignment has no connection string to
    ''' work with.
    ''' </summary>
    Private m_strExoConnectionString As String

    ''' <summary>
    ''' Like the other Boolean fields, this starts as False.
    ''' </summary>
    Private m_blnIsCheckIn As Boolean

End Class
