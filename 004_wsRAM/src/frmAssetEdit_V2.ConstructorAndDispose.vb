' Builds the frmAssetEdit_V2 form's designer controls on construction and, on disposal, releases
' the designer component container before the base form cleans up.
#Region "Imports..."

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Shared
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Collections.Generic
Imports System.Data.OleDb

#End Region

Partial Public Class frmAssetEdit_V2
    Inherits System.Windows.Forms.Form

#Region "Declarations..."

    'Required by the Windows Form Designer

    Private m_strRegion As String = ""
    Private m_strZone As String = ""
    Private m_strSite As String = ""
    Private m_strLocation As String = ""
    ''' <summary>
    ''' WithEvents lets form methods subscribe to this worker's events through Handles clauses.
    ''' </summary>
    Private WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose, when components exist.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, the base cleanup still runs if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
