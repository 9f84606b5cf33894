' Declares the controls, state fields and disposal logic of a Windows Forms form as the
' designer-generated half of a partial class. Dispose releases the designer's component container
' and then the base form. The other fields start at their default values until set.
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinExplorerBar
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports Infragistics.Win
Imports Infragistics.Win.Printing
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Valtatia.ExLabel.SDK
Imports ZenlaRixBusinessFramework
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.Common

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAssetView_V2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal (disposing True), and the Nothing
            ' check covers a form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Because this sits in Finally, the base form is disposed even if releasing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls' events, and each field is Nothing
    ''' until it is assigned.
    ''' </summary>
    Friend WithEvents lblReceivedFirstName As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpTemporyAssetReceivedDate As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblTemporyAssetReceivedDate As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpTemporyAssetDescription As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblTemporyAssetDescription As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpTemporyAssetCode As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblTemporyAssetCode As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpTemporyAssetPO As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents lblTemporyAssetPO As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ugcpTemporyAssetID As Infragistics.Win.UltraWinGrid.UltraGridCellProxy
    Friend WithEvents btnTemplateOk As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnTemplateCancel As Infragistics.Win.Misc.UltraButton
    Friend WithEvents DsDispatchBindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblDefaultSite As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents lblSearch As Infragistics.Win.Misc.UltraLabel

    Public boolResetLocationFlag As Boolean

    Dim FormParent As System.Windows.Forms.Form
    Private WithEvents SaveFileDialog As SaveFileDialog
    Private m_intSelectIndex As Integer
    Private m_intCheckedIn As Integer
    Private m_intCheckedOut As Integer

    ''' <summary>
    ''' This connection is not part of the component container, so Dispose above neither closes nor
    ''' disposes it.
    ''' </summary>
    Private m_SqlConnection As SqlConnection
    ''' <summary>
    ''' No timer is created here, so any Handles clause on its events takes effect only once a Timer
    ''' is assigned, and Dispose does not stop it.
    ''' </summary>
    Private WithEvents m_tmrWaring As System.Windows.Forms.Timer

    Private m_intInventoryID As Integer
    Private m_strAdvanceSearch As String
End Class
