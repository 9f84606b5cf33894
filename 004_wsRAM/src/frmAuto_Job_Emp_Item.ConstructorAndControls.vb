' Part of a form class: the constructor builds the designer controls and keeps the check-in flag,
' and LoadControls walks the control tree depth-first, registering each control through clsxForms
' under the form's name.
Imports ZenlaRixBusinessFramework
Imports System.IO.Ports
Imports System.Management
Imports AopCnst = AssetMgt21.Common.AssetObjectPropertyConstants
Imports ActCnst = AssetMgt21.Common.ActiveReportConstants
Imports AssetMgt21.Common
Imports Microsoft.PointOfService
Imports Valtatia.ExLabel
Imports System.Data.SqlClient
Imports System.Configuration.ConfigurationManager
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing
Imports System.Threading
Imports Infragistics.Win.UltraWinGrid

Partial Public Class frmAuto_Job_Emp_Item
    Inherits System.Windows.Forms.Form

    Private WithEvents dgAssets As Infragistics.Win.UltraWinGrid.UltraGrid
    Private WithEvents dgConsumables As Infragistics.Win.UltraWinGrid.UltraGrid

    Private intMode As Integer = -1


    Private WithEvents scScanner1 As clsOPOS
    Private WithEvents m_tmrCallReceive As New System.Windows.Forms.Timer


    Public Sub New(ByVal blnIsCheckIn As Boolean)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        m_blnIsCheckIn = blnIsCheckIn

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#Region "Scanner"


#End Region

    Private Sub LoadControls(ByVal cnn As SqlConnection, ByVal root As Control)
        Try
            For Each ctrl As Control In root.Controls
                ' Recursing first means a container's descendants are registered before the
                ' container itself.
                LoadControls(cnn, ctrl)
                ' The prefix test is case-sensitive, so "lblName" or "UltraGrid1" pass but
                ' "LBLName" takes the Else branch.
                If (ctrl.Name.StartsWith("lbl") Or ctrl.Name.StartsWith("Lab") Or ctrl.Name.StartsWith("Ult")) Then
                    ' Text-bearing controls are inserted with their current Text only when
                    ' CheckControl returns False for this form and control name.
                    If Not clsxForms.CheckControl(cnn, Me.Name, ctrl.Name) Then
                        clsxForms.Insert(Me.Name, ctrl.Name, "text", ctrl.Text, "All", Nothing, Nothing, Nothing)
                    End If
                Else
                    ' Other controls skip that check and are inserted on every pass, with no text
                    ' and their full type name.
                    clsxForms.Insert(Me.Name, ctrl.Name, Nothing, Nothing, "None", Nothing, Nothing, ctrl.GetType.ToString)
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub


#Region "Declarations"
    Private m_blnHasJob As Boolean = False
    Private m_blnInsert As Boolean = False
#End Region

End Class
