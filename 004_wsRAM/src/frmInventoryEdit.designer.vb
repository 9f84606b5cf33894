Partial Class frmInventoryEdit
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Private m_strRegion As String = ""
    Private m_strZone As String = ""
    Private m_strSite As String = ""
    Private m_strLocation As String = ""

    Private WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker = New System.ComponentModel.BackgroundWorker

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
