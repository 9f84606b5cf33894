' Designer half of the check-out form, which disposes the designer's component container and
' declares the zone and region button and combo controls plus a private field for a parent form.
Imports System.ComponentModel
Imports Infragistics.Win.UltraWinGrid
Imports InTheHand.Net.Bluetooth
Imports InTheHand.Net.Sockets
Imports System.Net.Sockets

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCheckOut
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Owned components are released only on an explicit Dispose, never from the finalizer,
            ' and only if the container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers in the class bind to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents btnZone As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmbZone As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents btnRegion As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmbRegion As Infragistics.Win.UltraWinGrid.UltraCombo

    ''' <summary>
    ''' Dim at class level declares a private field; nothing here assigns it.
    ''' </summary>
    Dim FormParent As Form
End Class
