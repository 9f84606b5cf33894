Imports ZenlaRixBusinessFramework.Lookup
Imports ZenlaRixBusinessFramework
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinToolTip
Imports Infragistics.Win
Imports System.Net.Mail
Imports Infragistics.Win.UltraWinTabControl
Imports FensaFen.ucProfileGridFilter
Imports FensaFen.ucAssetImportControl


Namespace FensaFen
Partial Public Class frmAssetEdit_V2_Org
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private m_strRegion As String = ""
    Private m_strZone As String = ""
    Private m_strSite As String = ""
    Private m_strLocation As String = ""
    Private WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Skip this on the finalizer path (disposing False), where other managed objects must
            ' not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so the base form still releases its handle and controls even if disposing
            ' the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
