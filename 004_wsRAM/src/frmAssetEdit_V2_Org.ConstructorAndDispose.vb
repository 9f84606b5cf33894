Imports ZenlaRixBusinessFramework.Lookup
Imports ZenlaRixBusinessFramework
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinToolTip
Imports Infragistics.Win
Imports System.Net.Mail
Imports Infragistics.Win.UltraWinTabControl


' The form's New and Dispose (the global class: its components, m_str* fields and BackgroundWorker1 are declared in its other parts).
Partial Public Class frmAssetEdit_V2_Org
    Inherits System.Windows.Forms.Form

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
