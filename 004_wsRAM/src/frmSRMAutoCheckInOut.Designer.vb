<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSRMAutoCheckInOut
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblOption = New Infragistics.Win.Misc.UltraLabel()
        Me.btnCheckOut = New System.Windows.Forms.Button()
        Me.btnCheckIn = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.pnlScreen = New System.Windows.Forms.Panel()
        Me.bgwSync = New System.ComponentModel.BackgroundWorker()
        Me.SuspendLayout()
        '
        'lblOption
        '
        Me.lblOption.Location = New System.Drawing.Point(12, 12)
        Me.lblOption.Name = "lblOption"
        Me.lblOption.Size = New System.Drawing.Size(1116, 40)
        Me.lblOption.TabIndex = 0
        Me.lblOption.Text = "Select Check Out or Check In"
        Me.lblOption.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold)
        '
        'btnCheckOut
        '
        Me.btnCheckOut.Location = New System.Drawing.Point(12, 60)
        Me.btnCheckOut.Name = "btnCheckOut"
        Me.btnCheckOut.Size = New System.Drawing.Size(150, 100)
        Me.btnCheckOut.TabIndex = 1
        Me.btnCheckOut.Text = "Check Out"
        '
        'btnCheckIn
        '
        Me.btnCheckIn.Location = New System.Drawing.Point(168, 60)
        Me.btnCheckIn.Name = "btnCheckIn"
        Me.btnCheckIn.Size = New System.Drawing.Size(150, 100)
        Me.btnCheckIn.TabIndex = 2
        Me.btnCheckIn.Text = "Check In"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(338, 60)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(150, 100)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "Close"
        '
        'pnlScreen
        '
        Me.pnlScreen.Location = New System.Drawing.Point(4, 170)
        Me.pnlScreen.Name = "pnlScreen"
        Me.pnlScreen.Size = New System.Drawing.Size(1132, 659)
        Me.pnlScreen.TabIndex = 4
        '
        'bgwSync
        '
        Me.bgwSync.WorkerReportsProgress = True
        '
        'frmSRMAutoCheckInOut
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 833)
        Me.Controls.Add(Me.pnlScreen)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnCheckIn)
        Me.Controls.Add(Me.btnCheckOut)
        Me.Controls.Add(Me.lblOption)
        Me.Name = "frmSRMAutoCheckInOut"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Check In / Check Out"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblOption As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents btnCheckOut As System.Windows.Forms.Button
    Friend WithEvents btnCheckIn As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents pnlScreen As System.Windows.Forms.Panel
    Friend WithEvents bgwSync As System.ComponentModel.BackgroundWorker
End Class
